/*
 * Business-layer wrapper for inbound stock-order detail rows. Each method forwards to one
 * MELSALIN.DAL.StockWareInDetail instance. The only logic added here is ID generation and wrapping
 * an order ID into a filter. Callers use GetMaxId to get an unused detail ID before calling Add.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;
using MELSALIN.Common;
using MELSALIN.DBUtility;//Please add references
namespace MELSALIN.BLL
{
	/// <summary>
    /// 入库单明细管理
	/// </summary>
	public class StockWareInDetail
	{
        /// <summary>
        /// Every method here delegates to this data-access object, so it holds all database access
        /// for the class.
        /// </summary>
        private readonly MELSALIN.DAL.StockWareInDetail dal = new MELSALIN.DAL.StockWareInDetail();
		public StockWareInDetail()
		{}
		#region  BasicMethod
        /// <summary>
        /// 得到一个新的明细ID
        /// </summary>
        public string GetMaxId()
        {
            string MyString = "";
            // Reads the server date-time string again until dal.Exists reports no row with that
            // ID; a collision is handled by trying the next value read.
            do
            {
                MyString = Global.GetServerDateTimeString();
            } while (dal.Exists(MyString));
            return MyString;
        }
        /// <summary>
		/// 是否存在该记录
		/// </summary>
        public bool Exists(string ID)
		{
			return dal.Exists(ID);
		}

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.StockWareInDetail model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.StockWareInDetail model)
        {
            dal.Update(model);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {
            dal.Delete(ID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.StockWareInDetail GetModel(string ID)
        {
            return dal.GetModel(ID);
        }

        #region  ExtensionMethod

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
        public DataSet GetAllDataSet()
        {
            // Passes an empty filter, the same form GetAllList uses for its full list.
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 按入库单ID获得明细列表
        /// </summary>
        public IList<MELSALIN.Model.StockWareInDetail> GetList(string strWhere)
        {
            // The argument is an order ID, not a WHERE clause. It is wrapped as OrderID='…' with
            // each single quote doubled, so "A'1" becomes OrderID='A''1'. A null argument
            // concatenates as empty, giving OrderID=''.
            return dal.GetList(" OrderID='" + (strWhere == null ? null : strWhere.Replace("'", "''")) + "'");
        }
        /// <summary>
        /// 获得报表
        /// </summary>
        public DataSet GetStockWareInDetailReport(DateTime SmallDate, DateTime LargeDate)
        {
            return dal.GetStockWareInDetailReport(SmallDate, LargeDate);
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.StockWareInDetail> GetAllList()
        {
            return dal.GetList("");
        }
        #endregion  ExtensionMethod
		#endregion  BasicMethod
	}
}
