/*
 * Business logic for payment-type records. Each operation goes to a data-access object made by
 * DataAccess. This layer adds only timestamp-based key generation and a filter by the current
 * user's shop. Callers can pass a raw condition string, a user, or nothing for the full set.
 */
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 付款类型档案
	/// </summary>
	public class FinanceMoneyPayType
	{
		/// <summary>
		/// Created once for each BLL instance through the data-access factory.
		/// </summary>
		private readonly MELSALIN.IDAL.IFinanceMoneyPayType dal=MELSALIN.DALFactory.DataAccess.CreateFinanceMoneyPayType();
		public FinanceMoneyPayType()
		{}
        /// <summary>
        /// Requests server date-time strings until one is not already stored, then returns it as
        /// the new key.
        /// </summary>
        public string GetMaxID()
        {
            MELSALIN.Common.ServerParameter sp = new MELSALIN.Common.ServerParameter();
            string strMaxID = "";

            do
            {
                strMaxID = sp.GetServerDateTimeString();
            } while (dal.Exists(strMaxID));

            return strMaxID;
        }

        /// <summary>
        /// The argument is handed to dal.Exists as the key to test, whatever its parameter name.
        /// </summary>
        public bool Exists(string AreaID)
        {
            return dal.Exists(AreaID);
        }
        public void Add(MELSALIN.Model.FinanceMoneyPayType model)
        {
            dal.Add(model);
        }
        public void Update(MELSALIN.Model.FinanceMoneyPayType model)
        {
            dal.Update(model);
        }
        public void Delete(string TypeID)
        {
            dal.Delete(TypeID);
        }
        public MELSALIN.Model.FinanceMoneyPayType GetModel(string TypeID)
        {
            
            return dal.GetModel(TypeID);
        }
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {

            // The user's ShopID is escaped by SqlText.Escape and quoted, so only rows of that shop
            // come back.
            return dal.GetDataSet(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }


        public DataSet GetAllDataSet()
        {
            // Empty condition means every row.
            return dal.GetDataSet("");
        }
		/// <summary>
		/// 获得记录列表
		/// </summary>
        public IList<MELSALIN.Model.FinanceMoneyPayType> GetList(string strWhere)
		{
            IList<MELSALIN.Model.FinanceMoneyPayType> list = dal.GetList(strWhere);
            return list;
		}

        public IList<MELSALIN.Model.FinanceMoneyPayType> GetList(MELSALIN.Model.Users MdlUser)
        {

            IList<MELSALIN.Model.FinanceMoneyPayType> list = dal.GetList(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
            return list;
        }

        public IList<MELSALIN.Model.FinanceMoneyPayType> GetAllList()
        {
            return GetList("");
        }
	}
}
