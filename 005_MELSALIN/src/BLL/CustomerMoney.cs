/*
 * Business-logic wrapper for customer money records that hands almost every call straight to one
 * data-access object and returns its result unchanged. No checks, caching or conversion happen at
 * this level. Validation and the SQL itself live in the data layer. GetAllList is the one method
 * that supplies its own argument, an empty condition string, instead of passing the caller's value
 * through.
 */
using System.Data;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.DAL;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 业务逻辑类CustomerMoney 的摘要说明。
	/// </summary>
	public class CustomerMoney
	{
		/// <summary>
		/// The only state this class keeps: one data-access instance created with each business
		/// object and used by every method.
		/// </summary>
		private readonly MELSALIN.DAL.CustomerMoney dal=new MELSALIN.DAL.CustomerMoney();
		public CustomerMoney()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string OrderID)
		{
			return dal.Exists(OrderID);
        }

        /// <summary>
        /// 获取最大编号
        /// </summary>
        public string GetMaxID()
        {
            return dal.GetMaxId();
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.CustomerMoney model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.CustomerMoney model)
		{
			dal.Update(model);
		}
         
		/// <summary>
		/// 删除一条数据
		/// </summary>
        public void Delete(string ID)
		{    
			// Delete is keyed by an ID argument, while Exists and GetModel take an OrderID, so
			// callers must pass the key the data layer expects for each call.
			dal.Delete(ID);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.CustomerMoney GetModel(string OrderID)
		{
			
			return dal.GetModel(OrderID);      
        }
        /// <summary>
        /// 得到订单的出库信息
        /// </summary>
        /// <returns></returns>
        public MELSALIN.Model.CustomerMoney GetShouldReceiptModel(string ParentOrderID, bool WhetherBack)
        {
            return dal.GetShouldReceiptModel(ParentOrderID, WhetherBack);
        }

        /// <summary>
        /// 得到订单的第一笔收款信息
        /// </summary>
        /// <returns></returns>
        public MELSALIN.Model.CustomerMoney GetFirstReceiptModel(string ParentOrderID, bool WhetherBack)
        {
            return dal.GetFirstReceiptModel(ParentOrderID, WhetherBack);
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList(string strWhere)
		{
			// strWhere reaches the data layer as given, so the caller writes the whole condition
			// text.
			return dal.GetList(strWhere);
		}

        /// <summary>
        /// 获得所有数据
        /// </summary>
        public DataSet GetAllList()
        {
            // Reuses the filtered query with an empty condition string instead of a separate
            // data-layer method.
            return dal.GetList("");
        }

        //得到谁收款了
        public DataSet GetReceiptMoneyManList()
        {
            return dal.GetReceiptMoneyManList();
        }

        //得到截止某日，总的应收款
        public decimal GetEndDateShouldReceipt(string EndDate, string strProvideID)
        {
            return dal.GetEndDateShouldReceipt(EndDate,strProvideID);
        }

        /// <summary>
        /// 获得若干数据列表
        /// </summary>
        /// <param name="PageSize">每页大小</param>
        /// <param name="PageIndex">页数</param>
        /// <param name="strWhere">查询条件</param>
        public DataSet GetList(int PageSize, int PageIndex, string strWhere)
        {
            // Page size, page index and condition are passed through unchecked, so their range
            // rules are whatever the data layer applies.
            return dal.GetList(PageSize, PageIndex, strWhere);
        }

		#endregion  BasicMethod
	}
}
