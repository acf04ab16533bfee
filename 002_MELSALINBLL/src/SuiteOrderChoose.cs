/*
 * Handles photo-choosing service records for suite orders through a data-access object from the
 * DataAccess factory. IDs are built per order rather than from server time. GetMaxID combines
 * "XP", the order ID after its first two characters and the next free index from GetMaxIndex.
 * GetMaxIndex counts existing rows for the order, then steps past any ID already stored. List
 * queries can be scoped by order ID or by the user's shop through a sub-select on SuiteOrder,
 * optionally limited to orders with WhetherOver = 0. GetViewList builds a filter from a
 * fixed-position array of search fields.
 */
using System;
using System.Collections.Generic;
using System.Data;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 后期服务-选片
	/// </summary>
    public class SuiteOrderChoose
	{
		/// <summary>
		/// One factory-made data-access object per instance; all queries and the ID checks in
		/// GetMaxIndex go through it.
		/// </summary>
		private readonly ISuiteOrderChoose dal = DataAccess.CreateSuiteOrderChoose();
		public SuiteOrderChoose()
		{}
		#region  增加
        #region  附加方法
        ///<summary>
        ///得到最大ID
        /// </summary>
        public string GetMaxID(string OrderID)
        {
            // Substring(2) drops the first two characters and throws if OrderID is shorter than
            // two. The index comes from the trimmed order ID. For example, OrderID AB77 with two
            // existing rows and XP773 free gives XP773.
            return "XP" + OrderID.Substring(2) + GetMaxIndex(OrderID.Trim()).ToString();
        }
        /// <summary>
        /// 返回Index列表
        /// </summary>
        public int GetMaxIndex(string OrderID)
        {
            // The next index is the number of existing rows for this order plus one, so the first
            // record for an order gets 1; an index whose ID is still in use is skipped.
            int index = dal.GetDataSet("OrderID='" + SqlText.Escape(OrderID) + "'").Tables[0].Rows.Count + 1;
            // Each candidate is tested with the same prefix and Substring(2) pattern as GetMaxID.
            // With two rows and XP773 already stored, index goes from 3 to 4 and the result is
            // XP774.
            while (dal.Exists("XP" + OrderID.Substring(2) + index.ToString()))
                index++;
            return index;
        }
        #endregion

		#endregion
		#region  成员方法
		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ServiceID)
		{
			return dal.Exists(ServiceID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderChoose model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderChoose model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
			dal.Delete(ServiceID);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderChoose GetModel(string ServiceID)
		{
			return dal.GetModel(ServiceID);
		}
        /// <summary>
        /// 得到一个对象实体（使用条件）
        /// </summary>
        public MELSALIN.Model.SuiteOrderChoose GetFirstModel(string OrderID, bool WhetherOrderID)
        {
            // Lists the order's records by exact OrderID match.
            IList<MELSALIN.Model.SuiteOrderChoose> Mdls = GetList(OrderID, true);
            // The first record as listed by the data layer, or null when the order has none.
            return Mdls.Count > 0 ? Mdls[0] : null;
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			return dal.GetDataSet(strWhere);
		}
        /// <summary>
        /// 获得所有显示字段的数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据列表(使用条件)
        /// </summary>
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser, bool NotOverOrder)
        {
            string strWhere;
            // Both branches select rows whose order belongs to the user's shop in SuiteOrder. The
            // true branch also requires WhetherOver = 0 on that order.
            if (NotOverOrder)
            {
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}' And WhetherOver = 0)", SqlText.Escape(MdlUser.ShopID));
            }
            else
            {
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}')", SqlText.Escape(MdlUser.ShopID));
            }
            // The finished clause goes to the data layer as a single where-condition with the
            // sub-select inside it.
            return dal.GetDataSet(strWhere);
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrderChoose> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得数据列表（使用门市部）
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderChoose> GetList(MELSALIN.Model.Users MdlUser, bool NotOverOrder)
        {
            string strWhere;
            if (NotOverOrder)
            {
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}' And WhetherOver = 0)", SqlText.Escape(MdlUser.ShopID));
            }
            else
            {
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}')", SqlText.Escape(MdlUser.ShopID));
            }
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表（使用订单）
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderChoose> GetList(string OrderID, bool WhetherOrderID)
        {
            string strWhere;
            if (WhetherOrderID)
            {
                strWhere = string.Format("OrderID = '{0}'", SqlText.Escape(OrderID));
            }
            else
            {
                // When the flag is false, the argument is taken as a complete where-clause; an
                // empty string therefore adds no filter.
                strWhere = OrderID;
            }
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得选片日期
        /// </summary>
        public string GetChooseDate(string OrderID)
        {
            IList<MELSALIN.Model.SuiteOrderChoose> MdlSuiteOrderChooses = GetList(OrderID, true);
            // Uses the first listed record's ChooseDate formatted as yyyy-MM-dd. An order with no
            // records yields an empty string.
            return MdlSuiteOrderChooses.Count > 0 ? MdlSuiteOrderChooses[0].ChooseDate.ToString("yyyy-MM-dd") : "";
        }
        /// <summary>
        /// Reads fourteen search fields by fixed position, 0 to 13. A shorter array throws
        /// IndexOutOfRangeException. An empty entry leaves its condition out, and every clause
        /// starts from WhetherBack = 0 and appends with And.
        /// </summary>
        public IList<MELSALIN.Model.ViewSuiteChoose> GetViewList(string[] strFindWhere)
        {
            string FindOrderID = strFindWhere[0];
            string FindServiceID = strFindWhere[1];
            string FindShopID = strFindWhere[2];
            string FindOrderMan = strFindWhere[3];
            string FindChooseMan = strFindWhere[4];
            string FindCustomerID = strFindWhere[5];
            string FindWhetherInsider = strFindWhere[6];
            string FindCustomerName1 = strFindWhere[7];
            string FindCustomerName2 = strFindWhere[8];
            string FindSuiteName = strFindWhere[9];
            string FindChooseShouldMoneyMin = strFindWhere[10];
            string FindChooseShouldMoneyMax = strFindWhere[11];
            string FindShootDateMin = strFindWhere[12];
            string FindShootDateMax = strFindWhere[13];
            System.Text.StringBuilder strWhere = new System.Text.StringBuilder();

            #region   builder
            strWhere.Append("WhetherBack = 0");
            // Each text filter is appended only when its entry is not the empty string, and its
            // value is escaped by doubling single quotes.
            if (FindOrderID != "")
            {
                strWhere.Append(string.Format(" And OrderID ='{0}'", SqlText.Escape(FindOrderID)));
            }
            if (FindServiceID != "")
            {
                strWhere.Append(string.Format(" And ServiceID ='{0}'", SqlText.Escape(FindServiceID)));
            }
            if (FindShopID != "")
            {
                strWhere.Append(string.Format(" And (ShopID = '{0}')", SqlText.Escape(FindShopID)));
            }
            if (FindOrderMan != "")
            {
                strWhere.Append(string.Format(" And (OrderMan ='{0}')", SqlText.Escape(FindOrderMan)));
            }
            if (FindChooseMan != "")
            {
                strWhere.Append(string.Format(" And (ChooseMan ='{0}')", SqlText.Escape(FindChooseMan)));
            }
            if (FindCustomerID != "")
            {
                strWhere.Append(string.Format(" And (CustomerID ='{0}')", SqlText.Escape(FindCustomerID)));
            }
            // The insider entry adds WhetherInsider = 1 for 是 and WhetherInsider = 0 for 否. Any
            // other value, including empty, adds no insider condition.
            if (FindWhetherInsider == "是")
            {
                strWhere.Append(string.Format(" And (WhetherInsider = 1)"));
            }
            if (FindWhetherInsider == "否")
            {
                strWhere.Append(string.Format(" And (WhetherInsider = 0)"));
            }
            if (FindCustomerName1 != "")
            {
                // Name filters are substring matches: an entry of Li becomes like '%Li%'.
                strWhere.Append(string.Format(" And (CustomerName1 like '%{0}%')", SqlText.Escape(FindCustomerName1)));
            }
            if (FindCustomerName2 != "")
            {
                strWhere.Append(string.Format(" And (CustomerName2 like '%{0}%')", SqlText.Escape(FindCustomerName2)));
            }
            if (FindSuiteName != "")
            {
                strWhere.Append(string.Format(" And (SuiteName = '{0}')", SqlText.Escape(FindSuiteName)));
            }
            if (FindChooseShouldMoneyMin != "")
            {
                // Money bounds are unquoted numbers. SqlText.Number throws on non-numeric text,
                // and both bounds are inclusive.
                strWhere.Append(string.Format(" And ChooseShouldMoney >= {0}", SqlText.Number(FindChooseShouldMoneyMin)));
            }
            if (FindChooseShouldMoneyMax != "")
            {
                strWhere.Append(string.Format(" And ChooseShouldMoney <= {0}", SqlText.Number(FindChooseShouldMoneyMax)));
            }
            if (FindShootDateMin != "")
            {
                // Entries 12 and 13 bound ChooseDate inclusively and are compared as quoted text,
                // passed through Escape without date parsing.
                strWhere.Append(string.Format(" And ChooseDate >= '{0}'", SqlText.Escape(FindShootDateMin)));
            }
            if (FindShootDateMax != "")
            {
                strWhere.Append(string.Format(" And ChooseDate <= '{0}'", SqlText.Escape(FindShootDateMax)));
            }
            #endregion

            // The built clause is run against the view list, not the SuiteOrderChoose table list
            // used by GetList.
            return dal.GetViewList(strWhere.ToString());
        }

        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderChoose> GetAllList()
        {
            // Calls GetList(string) with an empty clause.
            return GetList("");
        }
		#endregion
	}
}
