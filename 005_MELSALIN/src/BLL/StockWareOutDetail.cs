/*
 * Business layer for stock-out detail lines. New IDs come from the server time, retried until
 * unused. Lists are read by order ID through a quoted condition. The date-range report is passed
 * through unchanged.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
namespace MELSALIN.BLL
{
	/// <summary>
    /// 出库单明细管理
	/// </summary>
	public class StockWareOutDetail
	{
        private readonly MELSALIN.DAL.StockWareOutDetail dal = new MELSALIN.DAL.StockWareOutDetail();
		public StockWareOutDetail()
		{}
		#region  BasicMethod
        /// <summary>
        /// 得到一个新的明细ID
        /// </summary>
        public string GetMaxId()
        {
            string MyString = "";
            do
            {
                // Fetches the server time again while the ID exists, so detail lines added within
                // one millisecond still get distinct IDs.
                MyString = Global.GetServerDateTimeString();
            } while (dal.Exists(MyString));
            return MyString;
        }

        /// <summary>
        /// 按出库单ID获得明细列表
        /// </summary>
        public IList<MELSALIN.Model.StockWareOutDetail> GetList(string OrderID)
        {
            // Doubling single quotes keeps the order number inside the quotes; null gives
            // OrderID=''.
            return dal.GetList(" OrderID='" + (OrderID == null ? null : OrderID.Replace("'", "''")) + "'");
        }
        /// <summary>
        /// 获得报表
        /// </summary>
        public DataSet GetStockWareOutDetailReport(DateTime SmallDate, DateTime LargeDate)
        {
            // Both dates go to the data layer as given; no range check is made here.
            return dal.GetStockWareOutDetailReport(SmallDate, LargeDate);
        }
		#endregion  BasicMethod
	}
}
