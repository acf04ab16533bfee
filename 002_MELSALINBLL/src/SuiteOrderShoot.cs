/*
 * Handles photo-shoot service records for suite orders, forwarding storage work to a data-access
 * object from the DataAccess factory. An ID is "PZ", the order ID without its first two
 * characters, and a per-order index. GetMaxIndex finds that index by counting the order's rows
 * plus one, then stepping past IDs already stored. Order-scoped helpers read the first listed
 * record for its shoot date or its Inf4 value. The shop-scoped queries use a sub-select on
 * SuiteOrder. GetViewList turns a fifteen-entry search array into a where-clause for the view
 * list.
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
	/// 拍照
	/// </summary>
    public class SuiteOrderShoot
	{
		/// <summary>
		/// One data-access object per instance from the factory; GetMaxIndex and all queries share
		/// it.
		/// </summary>
		private readonly ISuiteOrderShoot dal = DataAccess.CreateSuiteOrderShoot();
		public SuiteOrderShoot()
		{}
		#region  增加
        #region  附加方法
        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxID(string OrderID)
        {
            // Substring(2) throws when OrderID has fewer than two characters. For OrderID CD50
            // with one existing shoot, the index is 2 and the ID is PZ502, if that ID is free.
            return "PZ" + OrderID.Substring(2) + GetMaxIndex(OrderID.Trim()).ToString();
        }
        /// <summary>
        /// 返回Index列表
        /// </summary>
        public int GetMaxIndex(string OrderID)
        {
            // The next index is the number of existing rows for this order plus one, so the first
            // shoot for an order gets 1; an index whose ID is still in use is skipped.
            int index = dal.GetDataSet("OrderID='" + SqlText.Escape(OrderID) + "'").Tables[0].Rows.Count + 1;
            // Candidates use the same PZ prefix and Substring(2) as GetMaxID. If PZ502 is already
            // stored, index moves to 3 and PZ503 is tested.
            while (dal.Exists("PZ" + OrderID.Substring(2) + index.ToString()))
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
		public void Add(MELSALIN.Model.SuiteOrderShoot model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderShoot model)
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
		public MELSALIN.Model.SuiteOrderShoot GetModel(string ServiceID)
		{
			return dal.GetModel(ServiceID);
		}
        /// <summary>
        /// 得到一个对象实体（使用条件）
        /// </summary>
        public MELSALIN.Model.SuiteOrderShoot GetFirstModel(string OrderID, bool WhetherOrderID)
        {
            // Fetches the order's shoots by exact OrderID match.
            IList<MELSALIN.Model.SuiteOrderShoot> Mdls = GetList(OrderID, true);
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
            // Shop scope comes from SuiteOrder via the sub-select; the true branch keeps only
            // orders whose WhetherOver is 0.
            if (NotOverOrder)
            {
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}' And WhetherOver = 0)", SqlText.Escape(MdlUser.ShopID));
            }
            else
            {
                strWhere = string.Format("OrderID In (Select OrderID From SuiteOrder where shopID = '{0}')", SqlText.Escape(MdlUser.ShopID));
            }
            return dal.GetDataSet(strWhere);
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrderShoot> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得数据列表（使用门市部）
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderShoot> GetList(MELSALIN.Model.Users MdlUser, bool NotOverOrder)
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
        public IList<MELSALIN.Model.SuiteOrderShoot> GetList(string OrderID, bool WhetherOrderID)
        {
            string strWhere;
            if (WhetherOrderID)
            {
                strWhere = string.Format("OrderID = '{0}'", SqlText.Escape(OrderID));
            }
            else
            {
                // A false flag means the argument is already a where-clause and is used as
                // written, so an empty string applies no filter.
                strWhere = OrderID;
            }
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得拍照日期
        /// </summary>
        public string GetShootDate(string OrderID)
        {
            IList<MELSALIN.Model.SuiteOrderShoot> MdlSuiteOrderShoots = GetList(OrderID, true);
            // Takes the first listed shoot's ShootDate as yyyy-MM-dd, or an empty string when the
            // order has no shoot.
            return MdlSuiteOrderShoots.Count > 0 ? MdlSuiteOrderShoots[0].ShootDate.ToString("yyyy-MM-dd") : "";
        }
        /// <summary>
        /// 获得上传网址
        /// </summary>
        public string GetUpWebAddress(string OrderID)
        {
            IList<MELSALIN.Model.SuiteOrderShoot> MdlSuiteOrderShoots = GetList(OrderID, true);
            // Returns the first listed shoot's Inf4 field, or an empty string when the order has
            // none.
            return MdlSuiteOrderShoots.Count > 0 ? MdlSuiteOrderShoots[0].Inf4 : "";
        }

        /// <summary>
        /// 获得视图列表（使用查询条件）
        /// </summary>
        public IList<MELSALIN.Model.ViewSuiteShoot> GetViewList(string[] strFindWhere)
        {
            // Positions 0 to 14 are fixed, and an array shorter than fifteen throws
            // IndexOutOfRangeException. Entries 4 and 5 map to ShootMan and ToiletMan, and entry 7
            // is the insider flag.
            string FindOrderID = strFindWhere[0];
            string FindServiceID = strFindWhere[1];
            string FindShopID = strFindWhere[2];
            string FindOrderMan = strFindWhere[3];
            string FindShooter = strFindWhere[4];
            string FindToiletman = strFindWhere[5];
            string FindCustomerID = strFindWhere[6];
            string FindWhetherInsider = strFindWhere[7];
            string FindCustomerName1 = strFindWhere[8];
            string FindCustomerName2 = strFindWhere[9];
            string FindSuiteName = strFindWhere[10];
            string FindShootShouldMoneyMin = strFindWhere[11];
            string FindShootShouldMoneyMax = strFindWhere[12];
            string FindShootDateMin = strFindWhere[13];
            string FindShootDateMax = strFindWhere[14];
            System.Text.StringBuilder strWhere = new System.Text.StringBuilder();

            #region   builder
            // Every search starts from WhetherBack = 0, and each non-empty entry appends an And
            // condition.
            strWhere.Append("WhetherBack = 0");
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
            // Entry 4 filters ShootMan by exact match with single quotes doubled.
            if (FindShooter != "")
            {
                strWhere.Append(string.Format(" And (ShootMan ='{0}')", SqlText.Escape(FindShooter)));
            }
            // Entry 5 filters ToiletMan by exact match with single quotes doubled.
            if (FindToiletman != "")
            {
                strWhere.Append(string.Format(" And (ToiletMan ='{0}')", SqlText.Escape(FindToiletman)));
            }
            if (FindCustomerID != "")
            {
                strWhere.Append(string.Format(" And (CustomerID ='{0}')", SqlText.Escape(FindCustomerID)));
            }
            // 是 adds WhetherInsider = 1 and 否 adds WhetherInsider = 0; any other value adds
            // nothing.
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
                // Substring match: an entry Wu yields like '%Wu%'.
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
            if (FindShootShouldMoneyMin != "")
            {
                // SqlText.Number parses the bound as a decimal, throwing on non-numeric text. It
                // writes the value unquoted in invariant form, and both money bounds are
                // inclusive.
                strWhere.Append(string.Format(" And ShootShouldMoney >= {0}", SqlText.Number(FindShootShouldMoneyMin)));
            }
            if (FindShootShouldMoneyMax != "")
            {
                strWhere.Append(string.Format(" And ShootShouldMoney <= {0}", SqlText.Number(FindShootShouldMoneyMax)));
            }
            if (FindShootDateMin != "")
            {
                // Date bounds are compared as quoted text after Escape, with no parsing here, and
                // both are inclusive.
                strWhere.Append(string.Format(" And ShootDate >= '{0}'", SqlText.Escape(FindShootDateMin)));
            }
            if (FindShootDateMax != "")
            {
                strWhere.Append(string.Format(" And ShootDate <= '{0}'", SqlText.Escape(FindShootDateMax)));
            }
            #endregion

            // Runs the clause against the view list rather than the SuiteOrderShoot list that
            // GetList returns.
            return dal.GetViewList(strWhere.ToString());
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderShoot> GetAllList()
        {
            // GetList(string) with an empty clause, so no condition is added here.
            return GetList("");
        }
		#endregion
	}
}
