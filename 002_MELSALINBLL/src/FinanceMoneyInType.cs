/*
 * Business layer for other-income types. Its methods forward to an IFinanceMoneyInType data object
 * from DataAccess, and it adds generation of unused keys and per-shop filters. The Users overloads
 * restrict rows to the user's ShopID after passing it through SqlText.Escape, and the empty-string
 * overloads request all rows.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 经营_其他入账类型 三层业务逻辑接口
	/// </summary>
    public class FinanceMoneyInType
	{
		/// <summary>
		/// Created once per instance by the factory and used by every method.
		/// </summary>
		private readonly IFinanceMoneyInType dal = MELSALIN.DALFactory.DataAccess.CreateFinanceMoneyInType();
		public FinanceMoneyInType ()
		{}
        /// <summary>
        /// 取最大编码
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter ServerParameterObject = new ServerParameter();
            string strMaxID = "";
            do
            {
                // Keeps requesting server date-time strings until dal.Exists reports one unused;
                // that value becomes the new key.
                strMaxID = ServerParameterObject.GetServerDateTimeString();
            } while (dal.Exists(strMaxID));
            return strMaxID;
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string AreaID)
		{
			// The argument is passed to dal.Exists unchanged as the key to test.
			return dal.Exists(AreaID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.FinanceMoneyInType model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.FinanceMoneyInType model)
		{
			dal.Update(model);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string TypeID)
		{
			dal.Delete(TypeID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.FinanceMoneyInType GetModel(string TypeID)
		{
			return dal.GetModel(TypeID);
		}
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			return dal.GetDataSet(strWhere);
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {
            // Only rows whose ShopID equals the user's shop are returned.
            return dal.GetDataSet(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
        public IList<MELSALIN.Model.FinanceMoneyInType> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceMoneyInType> GetList(MELSALIN.Model.Users MdlUser)
        {
            return dal.GetList(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceMoneyInType> GetAllList()
        {
            // Delegates to GetList with an empty where clause, meaning all rows.
            return GetList("");
        }
	}
}
