/*
 * Business logic for goods taken against package orders. It makes pickup IDs from the order ID
 * plus a running index, and builds SQL conditions by order, by the shop's orders (optionally only
 * orders with WhetherOver = 0), or from an array of search fields for the ViewSuiteTake view.
 * String values go into conditions through SqlSafe, which doubles single quotes.
 */
using System;
using System.Text;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 套餐消费单取货明细
    /// </summary>
    public class SuiteOrderTakeGood
    {
        /// <summary>
        /// Data-access object from the factory; it is used for both the pickup table and the view
        /// query.
        /// </summary>
        private readonly MELSALIN.IDAL.ISuiteOrderTakeGood dal = DataAccess.CreateSuiteOrderTakeGood();
        public SuiteOrderTakeGood()
        { }
        /// <summary>
        /// OrderID must have at least two characters or Substring throws. The result is "QZ", then
        /// the order ID without its first two characters, then the index from GetMaxIndex.
        /// </summary>
        public string GetMaxID(string OrderID)
        {
            string strMaxID = "";

            // For example, order AB123 with two pickups already stored, and QZ1233 unused, yields
            // QZ1233.
            strMaxID = "QZ" + OrderID.Substring(2) + this.GetMaxIndex(OrderID.Trim()).ToString();

            return strMaxID;
        }

        public int GetMaxIndex(string OrderID)
        {
            // Starts from one more than the number of pickup rows already stored for this order.
            int index = dal.GetDataSet("OrderID='" + SqlSafe(OrderID) + "'").Tables[0].Rows.Count + 1;
            // Increments the index past any ID already taken. For example, if QZ1233 exists, the
            // loop tries QZ1234 next.
            while (dal.Exists("QZ" + OrderID.Substring(2) + index.ToString()))
                index++;
            return index;
        }

        public bool Exists(string ServiceID)
        {
            return dal.Exists(ServiceID);
        }
        public void Add(MELSALIN.Model.SuiteOrderTakeGood model)
        {
            dal.Add(model);
        }
        public void Update(MELSALIN.Model.SuiteOrderTakeGood model)
        {
            dal.Update(model);
        }
        public void Delete(string ServiceID)
        {
            dal.Delete(ServiceID);
        }
        public MELSALIN.Model.SuiteOrderTakeGood GetModel(string ServiceID)
        {

            return dal.GetModel(ServiceID);
        }

        /// <summary>
        /// Looks up the pickups whose OrderID equals the argument and returns the first, or null
        /// when there are none.
        /// </summary>
        public MELSALIN.Model.SuiteOrderTakeGood GetFirstModel(string OrderID, Boolean WhetherOrderID)
        {
            IList<MELSALIN.Model.SuiteOrderTakeGood> list = GetList(OrderID, true);
            if (list.Count > 0)
                return list[0];
            return null;
        }

        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }

        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }

        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser, bool NotOverOrder)
        {
            string strWhere;
            // The subquery limits rows to orders of the user's shop. With NotOverOrder it also
            // requires WhetherOver = 0 on the SuiteOrder row.
            if (NotOverOrder)
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}' And WhetherOver = 0)", SqlSafe(MdlUser.ShopID));
            else
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}')", SqlSafe(MdlUser.ShopID));
            return dal.GetDataSet(strWhere);
        }


        /// <summary>
        /// 获得记录列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderTakeGood> GetList(string strWhere)
        {
            IList<MELSALIN.Model.SuiteOrderTakeGood> list = dal.GetList(strWhere);
            return list;
        }

        public IList<MELSALIN.Model.SuiteOrderTakeGood> GetList(MELSALIN.Model.Users MdlUser, bool NotOverOrder)
        {
            string strWhere;
            // Same shop and WhetherOver condition as the DataSet overload, returning typed models
            // instead.
            if (NotOverOrder)
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}' And WhetherOver = 0)", SqlSafe(MdlUser.ShopID));
            else
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}')", SqlSafe(MdlUser.ShopID));

            IList<MELSALIN.Model.SuiteOrderTakeGood> list = dal.GetList(strWhere);
            return list;
        }

        /// <summary>
        /// 服务单号查询,OrderID为where条件
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderTakeGood> GetList(string OrderID, Boolean WhetherOrderID)
        {
            string strWhere ;
            // True treats the argument as an order ID for an equality match. False passes it on as
            // a complete condition string.
            if (WhetherOrderID)
                strWhere = string.Format("OrderID = '{0}'", SqlSafe(OrderID));
            else
                strWhere = OrderID;

            IList<MELSALIN.Model.SuiteOrderTakeGood> list = dal.GetList(strWhere);
            return list;
        }

        /// <summary>
        /// Returns the first pickup's TakeDate as yyyy-MM-dd, or an empty string when the order has
        /// no pickups.
        /// </summary>
        public String GetTakeDate(String OrderID)
        {
            IList<MELSALIN.Model.SuiteOrderTakeGood> list = this.GetList(OrderID, true);
            if (list.Count > 0)
                return list[0].TakeDate.ToString("yyyy-MM-dd");
            return "";
        }

        /// <summary>
        /// Doubles single quotes, so a value such as it's is written as it''s inside the SQL
        /// literal; null stays null.
        /// </summary>
        private static string SqlSafe(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }

        /// <summary>
        /// The array must hold at least eleven entries, read by position from order ID through the
        /// upper take-date bound. An empty string at a position leaves that field out of the
        /// filter.
        /// </summary>
        public IList<MELSALIN.Model.ViewSuiteTake> GetViewList(String[] strFindWhere)
        {
            string OrderID = strFindWhere[0],
                ServiceID = strFindWhere[1],
                ShopID = strFindWhere[2],
                OrderMan = strFindWhere[3],
                CustomerID = strFindWhere[4],
                WhetherInsider = strFindWhere[5],
                CustomerName1 = strFindWhere[6],
                CustomerName2 = strFindWhere[7],
                SuiteName = strFindWhere[8],
                TakeDateMin = strFindWhere[9],
                TakeDateMax = strFindWhere[10];

            StringBuilder s = new StringBuilder();
            // Every query starts with WhetherBack = 0, so each optional condition can simply be
            // appended with And.
            s.Append("WhetherBack = 0");
            if (OrderID != "")
                s.Append(String.Format(" And OrderID ='{0}'", SqlSafe(OrderID)));
            if (ServiceID != "")
                s.Append(String.Format(" And ServiceID ='{0}'", SqlSafe(ServiceID)));
            if (ShopID != "")
                s.Append(String.Format(" And (ShopID = '{0}')", SqlSafe(ShopID)));
            if (OrderMan != "")
                s.Append(String.Format(" And (OrderMan ='{0}')", SqlSafe(OrderMan)));
            if (CustomerID != "")
                s.Append(String.Format(" And (CustomerID ='{0}')", SqlSafe(CustomerID)));
            // WhetherInsider is compared with two fixed strings. The first adds WhetherInsider =
            // 1, the second adds 0, and any other value leaves membership unfiltered.
            if (WhetherInsider == "\u662f")
                s.Append(String.Format(" And (WhetherInsider = 1)"));
            if (WhetherInsider == "\u5426")
                s.Append(String.Format(" And (WhetherInsider = 0)"));

            // The two name fields are substring matches through LIKE with % on both sides; the
            // other fields need an exact match.
            if (CustomerName1 != "")
                s.Append(String.Format(" And (CustomerName1 like '%{0}%')", SqlSafe(CustomerName1)));
            if (CustomerName2 != "")
                s.Append(String.Format(" And (CustomerName2 like '%{0}%')", SqlSafe(CustomerName2)));
            if (SuiteName != "")
                s.Append(String.Format(" And (SuiteName = '{0}')", SqlSafe(SuiteName)));
            // Both take-date bounds are inclusive and inserted as text, so their format must be
            // one the database can compare with TakeDate.
            if (TakeDateMin != "")
                s.Append(String.Format(" And TakeDate >= '{0}'", SqlSafe(TakeDateMin)));
            if (TakeDateMax != "")
                s.Append(String.Format(" And TakeDate <= '{0}'", SqlSafe(TakeDateMax)));

            IList<MELSALIN.Model.ViewSuiteTake> list = dal.GetViewList(s.ToString());
            return list;
        }

        public IList<MELSALIN.Model.SuiteOrderTakeGood> GetAllList()
        {
            return GetList("");
        }
    }
}
