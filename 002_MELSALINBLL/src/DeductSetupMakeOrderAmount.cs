/*
 * Business logic for commission and checkout-score setup records. Each method hands its work to a
 * data-access object that DataAccess creates once for each instance. The class adds only key
 * generation and a filter by the user's shop. GetMaxID returns a key that Exists did not find at
 * the moment it checked.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 业绩提成设置/结账分值设置
    /// </summary>
    public class DeductSetupMakeOrderAmount
    {
        /// <summary>
        /// Data-access object made by the factory when the class is constructed; every public
        /// method below works through it.
        /// </summary>
        private readonly MELSALIN.IDAL.IDeductSetupMakeOrderAmount dal = DataAccess.CreateDeductSetupMakeOrderAmount();
        public DeductSetupMakeOrderAmount()
        { }
        /// <summary>
        /// Asks the server for its current date-time string and asks again until dal.Exists reports
        /// that value unused. A timestamp already taken as a DeductID therefore makes the loop wait
        /// for the next server value.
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

        public bool Exists(string DeductID)
        {
            return dal.Exists(DeductID);
        }
        public void Add(MELSALIN.Model.DeductSetupMakeOrderAmount model)
        {
            dal.Add(model);
        }
        public void Update(MELSALIN.Model.DeductSetupMakeOrderAmount model)
        {
            dal.Update(model);
        }
        public void Delete(string ShopID)
        {
            dal.Delete(ShopID);
        }
        public MELSALIN.Model.DeductSetupMakeOrderAmount GetModel(string DeductID)
        {

            return dal.GetModel(DeductID);
        }
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }

        public DataSet GetAllDataSet()
        {
            // An empty condition string is passed through to mean no filter.
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得记录列表
        /// </summary>
        public IList<MELSALIN.Model.DeductSetupMakeOrderAmount> GetList(string strWhere)
        {
            IList<MELSALIN.Model.DeductSetupMakeOrderAmount> list = dal.GetList(strWhere);
            return list;
        }

        public IList<MELSALIN.Model.DeductSetupMakeOrderAmount> GetList(MELSALIN.Model.Users MdlUsers)
        {
            // Restricts rows to the logged-in user's shop. The shop ID is run through
            // SqlText.Escape before it goes inside the quoted literal.
            IList<MELSALIN.Model.DeductSetupMakeOrderAmount> list = dal.GetList(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUsers.ShopID)));
            return list;
        }


        public IList<MELSALIN.Model.DeductSetupMakeOrderAmount> GetAllList()
        {
            return GetList("");
        }
    }
}
