/*
 * Business-layer access to customer records. Each public method forwards its arguments unchanged
 * to one shared data-access object and returns that object's result, with no checks, caching or
 * conversion of its own.
 */
using System.Data;
using MELSALIN.Common;
using MELSALIN.Model;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 客户
	/// </summary>
	public class Customer
	{
		/// <summary>
		/// Every method delegates to this single data-access object. It is built along with this
		/// object and kept for its lifetime.
		/// </summary>
		private readonly MELSALIN.DAL.Customer dal=new MELSALIN.DAL.Customer();
		public Customer()
		{}
		#region  BasicMethod
        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxId()
        {
            return dal.GetMaxId();
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string CustomerID)
        {
            return dal.Exists(CustomerID);
        }

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool ExistsName(string CustomerName)
        {
            return dal.ExistsName(CustomerName);
        }


        /// <summary>
        /// 获取客户编号
        /// </summary>
        public string GetCustomerID(string CustomerName)
        {
            return dal.GetCustomerID(CustomerName);
        }
		/// <summary>
		/// 增加一条数据
		/// </summary>
        public string Add(MELSALIN.Model.Customer model)
		{
           return dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.Customer model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string CustomerID)
		{  
			dal.Delete(CustomerID);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.Customer GetModel(string CustomerID)
		{
			return dal.GetModel(CustomerID);
		}


		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}

        /// <summary>
        /// 获取客户的应收金额
        /// </summary>
        public decimal GetShouldReceipt(string CustomerName)
        {
            // The data layer works out the amount from the customer name, not the ID.
            return dal.GetShouldReceipt(CustomerName);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllList()
        {
            // This runs the same query as GetList with an empty filter string, so no caller-side
            // condition is added.
            return dal.GetList("");
        }


		/// <summary>
		/// 分页获取数据列表
		/// </summary>
		public DataSet GetList(int PageSize,int PageIndex,string strWhere)
		{			
			// Page size, page index and filter are passed through without any checks here; range
			// handling, if any, is left to the data layer.
			return dal.GetList(PageSize,PageIndex,strWhere);
		}
        #endregion  BasicMethod
	}
}
