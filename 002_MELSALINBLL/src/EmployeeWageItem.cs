/*
 * Business-layer wrapper for wage item records that forwards each call to a factory-made
 * data-access object. It adds ID generation from the server clock and a filter for the items a
 * given user may see. Where clauses are raw SQL fragments that are passed straight through to the
 * data layer.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 工资条目
	/// </summary>
	public class EmployeeWageItem
	{
		/// <summary>
		/// Every member below delegates to this factory-made implementation.
		/// </summary>
		private readonly IEmployeeWageItem dal=DataAccess.CreateEmployeeWageItem();
		public EmployeeWageItem()
		{}
        /// <summary>
        /// 转义SQL字符串中的单引号
        /// </summary>
        private static string EscapeSql(string value)
        {
            // Doubles each single quote so the value can be embedded in a quoted SQL literal; null
            // passes through unchanged.
            return value == null ? null : value.Replace("'", "''");
        }
        /// <summary>
        /// 获取最大的ID
        /// </summary>
        /// <returns></returns>
        public string GetMaxID()
        {
            ServerParameter ServerParameterBll = new ServerParameter();
            string strGetMaxID;
            do
            {
                // Asks the server for a new timestamp string until one is found that no wage item
                // uses as its ID. The loop therefore ends once the server clock moves past any
                // value already taken.
                strGetMaxID = ServerParameterBll.GetServerDateTimeString();
            } while (dal.Exists(strGetMaxID));
            return strGetMaxID;
        }

		/// <summary>
		/// 是否存在记录
		/// </summary>
		public bool Exists(string WageItemID)
		{
			return dal.Exists(WageItemID);
		}
		/// <summary>
		/// 增加记录
		/// </summary>
		public void Add(MELSALIN.Model.EmployeeWageItem model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 修改记录
		/// </summary>
		public void Update(MELSALIN.Model.EmployeeWageItem model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除记录
		/// </summary>
		public void Delete(string WageItemID)
		{
			dal.Delete(WageItemID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.EmployeeWageItem GetModel(string WageItemID)
		{
			return dal.GetModel(WageItemID);
		}
		/// <summary>
		/// 获得记录列表
		/// </summary>
		public System.Data.DataSet GetDataSet(string strWhere)
		{
			return dal.GetDataSet(strWhere);
		}
		/// <summary>
		/// 获得所有记录
		/// </summary>
		public System.Data.DataSet GetAllDataSet()
		{
			// An empty filter means no condition, so every row comes back.
			return dal.GetDataSet("");
		}
		/// <summary>
		/// 获得记录列表
		/// </summary>
		public IList<MELSALIN.Model.EmployeeWageItem> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}

        /// <summary>
        /// 获取可编辑的明细项目列表
        /// </summary>
        public IList<MELSALIN.Model.EmployeeWageItem> GetList(MELSALIN.Model.Users MdlUsers)
        {
            // Because of the OR, any item with WhetherAllowDelete = 0 is returned whatever its
            // shop. Beyond those, the user gets every item that belongs to their own shop.
            return dal.GetList(string.Format("WhetherAllowDelete = 0 Or ShopID = '{0}'", EscapeSql(MdlUsers.ShopID)));
        }
		/// <summary>
		/// 获得所有记录
		/// </summary>
		public IList<MELSALIN.Model.EmployeeWageItem> GetAllList()
		{
			// Calls the string overload with an empty filter.
			return GetList("");
		}
	}
}
