/*
 * Suite orders are handled by forwarding to one ISuiteOrder data object, made once per instance.
 * GetMaxID makes a per-shop order number by trying two-digit counters upward until the data layer
 * reports one unused. The query overloads turn a user's shop, a finished flag, an amount-owed test
 * or a fourteen-field search form into SQL condition text. They quote text through SqlText.Quote
 * and parse money bounds as invariant decimals, then pass the text to dal.GetList or
 * dal.GetDataSet.
 */
using System.Collections.Generic;
using System;
using System.Text;
using System.Data;
using System.Globalization;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
using Microsoft.VisualBasic;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 业务层
    /// </summary>
    public class SuiteOrder
    { 
        #region 构造函数
        private readonly ISuiteOrder dal=DataAccess.CreateSuiteOrder();
        public SuiteOrder()
        { }
        #endregion  成员方法

        #region 具体方法


        /// <summary>
        /// 获取最大编号
        /// </summary>
        /// <returns></returns>
        public string GetMaxID(string ShopID)
        {
            ServerParameter MyServerParameter = new ServerParameter();
           
            // Only the first eight characters of the server date-time string are kept, so the
            // counter restarts whenever that prefix changes.
            string MyRq = MyServerParameter.GetServerDateTimeString().Substring(0, 8);
            int MyIndex=0;
            string MyNewID = "";
            do
            {
                // Counting starts again at 01 on every call, so the lowest free number is taken,
                // including gaps left by deleted orders.
                MyIndex += 1;
                // Example: shop "A1", day part "20240105", index 3 gives "TXA12024010503".
                // Strings.Right keeps two digits, so no index above 99 is tried.
                if (MyIndex > 99)
                    throw new InvalidOperationException("No free order number left for this shop today.");
                // ToUpper applies to the whole ID, shop ID included, so shop 'a1' produces the
                // same IDs as 'A1'.
                MyNewID = string.Format("TX{0}{1}{2}",ShopID,MyRq,Strings.Right("00" + MyIndex.ToString(),2)).ToUpper();
            }while(dal.Exists(MyNewID));
            return MyNewID;
        }

        
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string OrderID)
        {
            return dal.Exists(OrderID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SuiteOrder model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteOrder model)
        {
            dal.Update(model);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string OrderID)
        {
            dal.Delete(OrderID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteOrder GetModel(string OrderID)
        {
            return dal.GetModel(OrderID);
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
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        public DataSet GetDataSet(Model.Users MdlUser, bool NotOverOrder)
        {
            string strWhere;
            // With NotOverOrder true, only orders with WhetherOver = 0 are kept. With false, no
            // WhetherOver test is added, so the shop's finished orders are included too.
            if (NotOverOrder)
                strWhere = string.Format("ShopID = '{0}' And WhetherOver = 0", SqlText.Quote(MdlUser.ShopID));
            else
                strWhere = string.Format("ShopID = '{0}'", SqlText.Quote(MdlUser.ShopID));
            return dal.GetDataSet(strWhere);
        }

        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrder> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        public IList<Model.SuiteOrder> GetList(Model.Users MdlUser, bool NotOverOrder)
        {
            string strWhere;
            // Builds the same condition as the GetDataSet overload above, but returns model
            // objects.
            if (NotOverOrder)
                strWhere = string.Format("ShopID = '{0}' And WhetherOver = 0", SqlText.Quote(MdlUser.ShopID));
            else
                strWhere = string.Format("ShopID = '{0}'", SqlText.Quote(MdlUser.ShopID));
            return dal.GetList(strWhere);
        }
        public IList<Model.SuiteOrder> GetList(Model.Users MdlUser, bool NotOverOrder, bool WhetherOweMoney)
        {
            string strWhere ="";
            // Unlike the two-argument overload, NotOverOrder false here selects only finished
            // orders (WhetherOver = 1). Money owed is SumShouldMoney minus SumFactMoney: 1000 due
            // and 800 paid leaves 200, which counts as owing, while exactly 0 counts as not owing.
            strWhere = string.Format("ShopID = '{0}' And WhetherOver = {1} And (SumShouldMoney-SumFactMoney) {2}" 
                , SqlText.Quote(MdlUser.ShopID), (NotOverOrder ? "0" : "1"), (WhetherOweMoney ? "> 0" : "<= 0"));
            return dal.GetList(strWhere);
        }
        public IList<Model.SuiteOrder> GetListNoShootRemind(Model.Users MdlUser)
        {
            string strWhere = "";
            // Keeps the shop's orders that have no SuiteOrderShoot row and no Remind row with
            // RemindTypeID 0 and OrderTypeID 0. The shop ID is trimmed before quoting, which the
            // other overloads here do not do.
            strWhere = string.Format("ShopID = '{0}' And OrderID Not In(Select OrderID From SuiteOrderShoot) And OrderID Not In(Select OrderID From Remind Where RemindTypeID = 0 And OrderTypeID = 0)"
                , SqlText.Quote(MdlUser.ShopID.Trim()));
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 按查询条件获得数据实体列表
        /// </summary>
        /// <returns></returns>
        public IList<Model.SuiteOrder> GetList(string[] strFindWhere)
        {
            // The search array is positional and needs at least fourteen entries, indexes 0 to 13
            // in the order read here. An empty string leaves that field out of the condition.
            string MyOrderID = strFindWhere[0];
            string MyOrderState = strFindWhere[1];
            string MyWhetherOwnerMoney = strFindWhere[2];
            string MyShopID = strFindWhere[3];
            string MyOrderMan = strFindWhere[4];
            string MyCustomerID = strFindWhere[5];
            string MyWhetherInsider = strFindWhere[6];
            string MyCustomerName1 = strFindWhere[7];
            string MyCustomerName2 = strFindWhere[8];
            string MySuiteName = strFindWhere[9];
            string MySmallSuiteMoney = strFindWhere[10];
            string MyLargeSuiteMoney = strFindWhere[11];
            string MySmallBookDate = strFindWhere[12];
            string MyLargeBookDate = strFindWhere[13];
            System.Text.StringBuilder MyStrFindWhere = new System.Text.StringBuilder();
            // The leading 1=1 lets each clause start with And and matches every order when no
            // field is filled.
            MyStrFindWhere.Append("1=1");
            if (MyOrderID != "")
            {
                MyStrFindWhere.Append(string.Format(" And OrderID ='{0}'", SqlText.Quote(MyOrderID)));
            }
            // Order state is matched against three fixed texts; any other value, empty included,
            // adds no state filter. Orders with WhetherBack = 1 are kept out of 已完成, but 未完成 tests
            // only WhetherOver = 0.
            if (MyOrderState == "退单")
            {
                MyStrFindWhere.Append(string.Format(" And (WhetherBack = 1)"));
            }
            if (MyOrderState == "已完成")
            {
                MyStrFindWhere.Append(string.Format(" And (WhetherOver = 1 And WhetherBack = 0)"));
            }
            if (MyOrderState == "未完成")
            {
                MyStrFindWhere.Append(string.Format(" And (WhetherOver = 0)"));
            }
            // Only the exact text 是 adds the owing test. Any other value keeps orders both with
            // and without debt.
            if (MyWhetherOwnerMoney == "是")
            {
                MyStrFindWhere.Append(" And ((SumShouldMoney - SumFactMoney) > 0)");
            }
            if (MyShopID != "")
            {
                MyStrFindWhere.Append(string.Format(" And (ShopID = '{0}')", SqlText.Quote(MyShopID)));
            }
            if (MyOrderMan != "")
            {
                MyStrFindWhere.Append(string.Format(" And (OrderMan ='{0}')", SqlText.Quote(MyOrderMan)));
            }
            if (MyCustomerID != "")
            {
                MyStrFindWhere.Append(string.Format(" And (CustomerID ='{0}')", SqlText.Quote(MyCustomerID)));
            }
            // 是 and 否 select members and non-members; any other value applies no member filter.
            if (MyWhetherInsider == "是")
            {
                MyStrFindWhere.Append(string.Format(" And (WhetherInsider = 1)"));
            }
            if (MyWhetherInsider == "否")
            {
                MyStrFindWhere.Append(string.Format(" And (WhetherInsider = 0)"));
            }
            if (MyCustomerName1 != "")
            {
                // Customer names match as substrings, while suite name, order man, customer ID and
                // shop must match exactly.
                MyStrFindWhere.Append(string.Format(" And (CustomerName1 like '%{0}%')", SqlText.Quote(MyCustomerName1)));
            }
            if (MyCustomerName2 != "")
            {
                MyStrFindWhere.Append(string.Format(" And (CustomerName2 like '%{0}%')", SqlText.Quote(MyCustomerName2)));
            }
            if (MySuiteName != "")
            {
                MyStrFindWhere.Append(string.Format(" And (SuiteName = '{0}')", SqlText.Quote(MySuiteName)));
            }
            if (MySmallSuiteMoney != "")
            {
                // The bound is parsed with the invariant culture and written back unquoted, so
                // '1,200.50' becomes 'SuiteMoney >= 1200.50'. Non-numeric text throws
                // FormatException before any query runs.
                MyStrFindWhere.Append(string.Format(" And SuiteMoney >= {0}", decimal.Parse(MySmallSuiteMoney, NumberStyles.Number, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)));
            }
            if (MyLargeSuiteMoney != "")
            {
                MyStrFindWhere.Append(string.Format(" And SuiteMoney <= {0}", decimal.Parse(MyLargeSuiteMoney, NumberStyles.Number, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)));
            }
            if (MySmallBookDate != "")
            {
                // Booking-date bounds are inclusive and sent as typed text inside quotes, so
                // either bound can be used alone.
                MyStrFindWhere.Append(string.Format(" And BookingDate >= '{0}'", SqlText.Quote(MySmallBookDate)));
            }
            if (MyLargeBookDate != "")
            {
                MyStrFindWhere.Append(string.Format(" And BookingDate <= '{0}'", SqlText.Quote(MyLargeBookDate)));
            }
            return dal.GetList(MyStrFindWhere.ToString());
        }

        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrder> GetAllList()
        {
            // The empty literal selects GetList(string), not the array search, and sends an empty
            // condition.
            return GetList("");
        }
        #endregion
    }
}
