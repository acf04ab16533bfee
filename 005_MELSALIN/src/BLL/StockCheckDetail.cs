/*
 * Business layer for stock-check detail lines. New IDs are made from the database server's time,
 * retried until unused. Lists are read by order ID through a quoted condition.
 */
using System;
using System.Collections.Generic;
using MELSALIN.Common;
namespace MELSALIN.BLL
{
	/// <summary>
    /// 盘点单明细管理
	/// </summary>
	public class StockCheckDetail
	{
        private readonly MELSALIN.DAL.StockCheckDetail dal = new MELSALIN.DAL.StockCheckDetail();
		public StockCheckDetail()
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
                // The server time string is used as the ID, and a new one is fetched while that ID
                // already exists, so two calls in the same millisecond do not share one ID.
                MyString = Global.GetServerDateTimeString();
            } while (dal.Exists(MyString));
            return MyString;
        }

        /// <summary>
        /// 按盘点单ID获得明细列表
        /// </summary>
        public IList<MELSALIN.Model.StockCheckDetail> GetList(string OrderID)
        {
            // Single quotes are doubled, so O'1 becomes O''1 inside the condition; a null OrderID
            // gives OrderID=''.
            return dal.GetList(" OrderID='" + (OrderID == null ? null : OrderID.Replace("'", "''")) + "'");
        }
		#endregion  BasicMethod
	}
}
