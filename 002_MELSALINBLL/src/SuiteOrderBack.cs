/*
 * Manages records linked to SuiteOrder rows through OrderID. Storage goes through a factory-made
 * data-access object, while the class builds the SQL where clauses itself. Each new ID is the
 * parent order ID plus a sequence number, found by counting the order's existing rows and then
 * probing for a free key. Several list overloads limit results to a shop through a subquery on
 * SuiteOrder, optionally keeping only orders with WhetherOver = 0. The array overload of
 * GetViewList turns a thirteen-slot search form into conditions joined by And.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Globalization;
using System.Text;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
namespace MELSALIN.BLL
{

    public class SuiteOrderBack
    {
        /// <summary>
        /// Every member below delegates to this factory-made implementation.
        /// </summary>
        private readonly ISuiteOrderBack dal = DataAccess.CreateSuiteOrderBack();
        public SuiteOrderBack()
		{}
        /// <summary>
        /// 转义SQL字符串中的单引号
        /// </summary>
        private static string EscapeSql(string value)
        {
            // Doubles each single quote so the value can be embedded in a quoted literal; null
            // passes through unchanged.
            return value == null ? null : value.Replace("'", "''");
        }
        /// <summary>
        /// 获取最大ID
        /// </summary>
        /// <returns></returns>
        public string GetMaxID(string OrderID)
        {
            // Replaces the first two characters of the order ID with "TD" and appends the index.
            // For example, order "SO123" with one existing record gives "TD1232". An order ID
            // shorter than two characters makes Substring throw.
            return "TD" + OrderID.Substring(2) + GetMaxIndex(OrderID.Trim()).ToString();
            
        }
        /// <summary>
        /// 获取最大Index
        /// </summary>
        /// <returns></returns>
        public int GetMaxIndex(string OrderID)
        {
            // Starts at the order's row count plus one, then steps up while that key already
            // exists. When earlier rows have been deleted and leave gaps, the count can point at a
            // key still in use; stepping up skips past it.
            int index = dal.GetDataSet("OrderID='" + EscapeSql(OrderID) + "'").Tables[0].Rows.Count + 1;
            while (dal.Exists("TD" + OrderID.Substring(2) + index.ToString()))
            {
                index++;
            }
            return index;
        }


		/// <summary>
		/// 是否存在记录
		/// </summary>
		public bool Exists(string ServiceID)
		{
			return dal.Exists(ServiceID);
		}
		/// <summary>
		/// 增加记录
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderBack model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 修改记录
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderBack model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除记录
		/// </summary>
		public void Delete(string ServiceID)
		{
			dal.Delete(ServiceID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderBack GetModel(string ServiceID)
		{
			return dal.GetModel(ServiceID);
		}
        /// <summary>
        /// 获得第一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteOrderBack GetFirstModel(string OrderID,bool WhetherOrderID)
        {
            // Always passes true, so OrderID is matched exactly as an order ID. Returns the first
            // match, or null when there is none.
            IList<MELSALIN.Model.SuiteOrderBack> il = GetList(OrderID, true);
            if (il.Count > 0)
            {
                return il[0];
            }
            return null;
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
			return dal.GetDataSet("");
		}
        /// <summary>
        /// 获得记录列表(MdlUser)
        /// </summary>
        public System.Data.DataSet GetDataSet(MELSALIN.Model.Users MdlUser,bool NotOverOrder)
        {
            string strWhere;
            if (NotOverOrder)
            {
                // The subquery keeps records whose parent order belongs to the user's shop. When
                // NotOverOrder is set, it also requires WhetherOver = 0.
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}' And WhetherOver = 0)", EscapeSql(MdlUser.ShopID));
            }
            else
            {
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}')", EscapeSql(MdlUser.ShopID));
            }
            return dal.GetDataSet(strWhere);
        }
		/// <summary>
		/// 获得记录列表
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrderBack> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得一定日期区间的列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderBack> GetList(string shopID, DateTime SmallDate, DateTime LargeDate)
        {
            string strWhere ;
            // Both bounds are date-only strings and are inclusive.
            strWhere = string.Format("BackDate >= '{0}' And BackDate <= '{1}'", SmallDate.ToString("yyyy-MM-dd"), LargeDate.ToString("yyyy-MM-dd"));
            Shop ShopBll = new Shop();

            // A head shop sees records from every shop within the range.
            bool WhetherHead = ShopBll.GetModel(shopID).WhetherHead;
            //如果改门店不是总店话，只能看到自己的订单退单
            if (!WhetherHead)
            {
                // Any other shop sees only its own orders that still have WhetherOver = 0.
                strWhere += string.Format("And OrderID In (Select OrderID From SuiteOrder where shopID = '{0}' And WhetherOver = 0)", EscapeSql(shopID));
            }
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得记录列表(MdlUser)(根据是否完毕是否显示)
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderBack> GetList(MELSALIN.Model.Users MdlUser, bool NotOverOrder)
        {
            string strWhere;
            if (NotOverOrder)
            {
                // Uses the same shop scoping as the DataSet overload above, but returns model
                // objects.
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}' And WhetherOver = 0)", EscapeSql(MdlUser.ShopID));
            }
            else
            {
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}')", EscapeSql(MdlUser.ShopID));
            }
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得一个订单退单列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderBack> GetList(string OrderID, bool WhetherOrderID) 
        {
            string WhereID;
            if (WhetherOrderID)
            {
                // When WhetherOrderID is true, the argument is an order ID that is escaped and
                // matched exactly.
                WhereID = string.Format("OrderID = '{0}'", EscapeSql(OrderID));
            }
            else
            {
                // When WhetherOrderID is false, the argument is used verbatim as a complete where
                // clause.
                WhereID =OrderID;
            }
            return dal.GetList(WhereID);
        }
		/// <summary>
		/// 获得所有记录
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrderBack> GetAllList()
		{
			// Because the only argument is a string, this call binds to GetList(string) with an
			// empty filter.
			return GetList("");
		}
        /// <summary>
        /// 获得记录列表
        /// </summary>
        public System.Data.DataSet GetViewDataSet(string strWhere)
        {
            return dal.GetViewDataSet(strWhere);
        }
		/// <summary>
		/// 获得记录列表
		/// </summary>
		public IList<ViewSuiteOrderBack> GetViewList(string strWhere)
		{
			return dal.GetViewList(strWhere);
		}
        /// <summary>
        /// 获得记录列表
        /// </summary>
        public IList<ViewSuiteOrderBack> GetViewList(string[] strFindWhere)
        {
            // Expects at least 13 slots in this fixed order; a shorter array throws
            // IndexOutOfRangeException. An empty slot skips its condition.
            string strBackOrderID = strFindWhere[0];
            string strBackNameSel = strFindWhere[1];
            string strFindShopID = strFindWhere[2];
            string strFindUserName = strFindWhere[3];
            string strFindCustomerID = strFindWhere[4];
            string strWhetherInside = strFindWhere[5];
            string strCustomerName1 = strFindWhere[6];
            string strCustomerName2 = strFindWhere[7];
            string strSuiteName = strFindWhere[8];
            string strSmallMoney = strFindWhere[9];
            string strLargeMoney = strFindWhere[10];
            string strSmallDate = strFindWhere[11];
            string strLargeDate = strFindWhere[12];

            StringBuilder strWhere = new StringBuilder();
            // The 1=1 seed lets every later condition start with And.
            strWhere.Append("1=1");
            if (strBackOrderID != "")
            {
                strWhere.Append(string.Format(" And OrderID ='{0}'", EscapeSql(strBackOrderID)));
            }
            // At most one reason label can match. Any other value, including an empty one, adds no
            // reason filter.
            if (strBackNameSel == "服务态度不满意")
            {
                strWhere.Append(string.Format(" And (WhetherService = 1)"));
            }
            if (strBackNameSel == "照片效果不满意")
            {
                strWhere.Append(string.Format(" And (WhetherShoot = 1)"));
            }
            if (strBackNameSel == "服装效果不满意")
            {
                strWhere.Append(string.Format(" And (WhetherToilet = 1)"));
            }
            if (strBackNameSel == "后期制作不满意")
            {
                strWhere.Append(string.Format(" And (WhetherEvening = 1)"));
            }
            if (strBackNameSel == "其它原因")
            {
                strWhere.Append(string.Format(" And (WhetherOther = 1)"));
            }

            if (strFindShopID != "")
            {
                strWhere.Append(string.Format(" And (ShopID = '{0}')", EscapeSql(strFindShopID)));
            }
            if (strFindUserName != "")
            {
                strWhere.Append(string.Format(" And (OrderMan ='{0}')", EscapeSql(strFindUserName)));
            }
            if (strFindCustomerID != "")
            {
                strWhere.Append(string.Format(" And (CustomerID ='{0}')", EscapeSql(strFindCustomerID)));
            }
            // The value 是 selects insiders and 否 selects non-insiders; any other value keeps both.
            if (strWhetherInside == "是")
            {
                strWhere.Append(string.Format(" And (WhetherInsider = 1)"));
            }
            if (strWhetherInside == "否")
            {
                strWhere.Append(string.Format(" And (WhetherInsider = 0)"));
            }
            if (strCustomerName1 != "")
            {
                // Matches a substring. Only quotes are escaped, so % or _ typed by the user still
                // act as wildcards.
                strWhere.Append(string.Format(" And (CustomerName1 like '%{0}%')", EscapeSql(strCustomerName1)));
            }
            if (strCustomerName2 != "")
            {
                strWhere.Append(string.Format(" And (CustomerName2 like '%{0}%')", EscapeSql(strCustomerName2)));
            }
            if (strSuiteName != "")
            {
                strWhere.Append(string.Format(" And (SuiteName = '{0}')", EscapeSql(strSuiteName)));
            }
            if (strSmallMoney != "")
            {
                // Parsed with the current culture and written back with the invariant culture, so
                // the SQL always uses a dot as the decimal separator. Text that cannot be parsed
                // throws FormatException.
                strWhere.Append(string.Format(" And BackMoney >= {0}", decimal.Parse(strSmallMoney).ToString(CultureInfo.InvariantCulture)));
            }
            if (strLargeMoney != "")
            {
                strWhere.Append(string.Format(" And BackMoney <= {0}", decimal.Parse(strLargeMoney).ToString(CultureInfo.InvariantCulture)));
            }
            if (strSmallDate != "")
            {
                // Date bounds are inserted as quoted text exactly as typed, apart from quote
                // escaping.
                strWhere.Append(string.Format(" And BackDate >= '{0}'", EscapeSql(strSmallDate)));
            }
            if (strLargeDate != "")
            {
                strWhere.Append(string.Format(" And BackDate <= '{0}'", EscapeSql(strLargeDate)));
            }

            // The filter runs against the view, not the base table, so view-only columns such as
            // CustomerName1 and SuiteName are available.
            return dal.GetViewList(strWhere.ToString());
        }
    }
}
