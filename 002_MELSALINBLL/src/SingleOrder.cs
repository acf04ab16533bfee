/*
 * Business logic for single-item orders: id generation, CRUD pass-throughs to a data-access object
 * from the DataAccess factory, and several list filters built as SQL condition strings. Ids are DX
 * plus the shop, the leading eight characters of the server date-time string and a two-digit
 * counter, checked against Exists until one is free. The filters for one user's shop differ in how
 * they read the completion flag. A search method turns a fixed eleven-slot string array into an
 * AND-joined condition.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using MELSALIN.Model;
using System.Data;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 单项订单
    /// </summary>
    public class SingleOrder
    {
        private readonly MELSALIN.IDAL.ISingleOrder dal = DataAccess.CreateSingleOrder();
        public SingleOrder()
        { }
        #region  BasicMethod
        /// <summary>
        /// 获得订单号
        /// </summary>
        /// <returns></returns>
        public string GetMaxID(string ShopID)
        {
            ServerParameter mdlsp = new ServerParameter();
            // Only the first eight characters of the server string are kept, so all ids for a shop
            // that share those characters compete for the same 100 counter values.
            string tem_orderid = mdlsp.GetServerDateTimeString().Substring(0, 8);
            int i = 0;
            string tem_orderid2 = "";
            do
            {
                // The id is DX + shop + date + a two-digit sequence. Right keeps only the last two
                // digits, so 100 gives 00, the last sequence tried.
                if (i >= 100)
                {
                    throw new InvalidOperationException("当日订单号已用完");
                }
                // Incrementing before building the id makes the first suffix tried 01: i=1 gives
                // 001, and Right keeps 01.
                i = i + 1;
                // ToUpper applies to the whole string, so a lowercase shop code comes out in
                // capitals, and Exists is then checked on that upper-cased form.
                tem_orderid2 = string.Format("DX{0}{1}{2}",
                ShopID, tem_orderid,
                Microsoft.VisualBasic.Strings.Right("00" + i.ToString(), 2)
                ).ToUpper();

            } while (dal.Exists(tem_orderid2));
            return tem_orderid2;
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
        public void Add(MELSALIN.Model.SingleOrder model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SingleOrder model)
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
        public MELSALIN.Model.SingleOrder GetModel(string OrderID)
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
        /// 获得所有数据
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据库信息
        /// </summary>
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser, bool NotOverOrder)
        {
            // True for NotOverOrder selects WhetherOver = 0; false selects only finished orders,
            // with WhetherOver = 1.
            string strWhere = string.Format("ShopID = '{0}' And WhetherOver = {1}",
                SqlText(MdlUser.ShopID), (NotOverOrder ? "0" : "1"));
            return dal.GetDataSet(strWhere);
        }
        #endregion  BasicMethod
        /// <summary>
        /// 【WinForm】获得单项订单记录 NotOverOrder：没有完成 WhetherOweMoney：是否包含欠款
        /// </summary>
        public IList<MELSALIN.Model.SingleOrder> GetList(MELSALIN.Model.Users MdlUser, bool NotOverOrder, bool WhetherOweMoney)
        {
            string strWhere = "";
            // The balance is SumShouldMoney minus SumFactMoney. With 500 due and 300 paid it is
            // 200, which matches > 0 when WhetherOweMoney is true and is left out when it is
            // false.
            strWhere = string.Format("ShopID = '{0}' And WhetherOver = {1} And (SumShouldMoney-SumFactMoney) {2}",
                SqlText(MdlUser.ShopID), (NotOverOrder ? "0" : "1"), (WhetherOweMoney ? "> 0" : "<= 0"));
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SingleOrder> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SingleOrder> GetList(MELSALIN.Model.Users MdlUser,bool NotOverOrder)
        {
            string strWhere;
            // Unlike the DataSet overload, false here adds no WhetherOver filter and returns every
            // order of the shop, finished or not.
            if (NotOverOrder)
            {
                strWhere = string.Format("ShopID = '{0}' And WhetherOver = 0",
                    SqlText(MdlUser.ShopID));
            }
            else
            {
                strWhere = string.Format("ShopID = '{0}'",
                    SqlText(MdlUser.ShopID));
            }
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 根据查询条件获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SingleOrder> GetList(string[] strFindWhere)
        {
            // The array must hold at least eleven entries in this fixed order, or indexing throws.
            // Each value is quote-escaped before use.
            string tem_orderid = SqlText(strFindWhere[0]);//订单编号
            string tem_OverType = SqlText(strFindWhere[1]);//是否完成
            string tem_OweMoney = SqlText(strFindWhere[2]);//是否欠款
            string tem_ShopID = SqlText(strFindWhere[3]);//门店编号
            string tem_OrderMan = SqlText(strFindWhere[4]);//业务员编号
            string tem_CustomerID = SqlText(strFindWhere[5]);//客户编号
            string tem_WhetherInsider = SqlText(strFindWhere[6]);//是否是内部员工
            string tem_CustomerName = SqlText(strFindWhere[7]);//客户姓名1
            string tem_CustomerName2 = SqlText(strFindWhere[8]);//客户姓名2
            string tem_FromDate = SqlText(strFindWhere[9]);//起始日期
            string tem_ToDate = SqlText(strFindWhere[10]);//截至日期
            System.Text.StringBuilder tem_stb = new System.Text.StringBuilder();

            // Starting with 1=1 lets every optional clause be appended with a leading And, and
            // keeps the condition valid when no filter is set.
            tem_stb.Append("1=1");

            if (tem_orderid != "")
            {
                tem_stb.Append(string.Format(" And OrderID ='{0}'", tem_orderid));
            }

            //完成类型
            if (tem_OverType == "已完成")
            {
                tem_stb.Append(string.Format(" And (WhetherOver = 1)"));
            }
            // Only the two exact status texts add a WhetherOver clause; any other value, empty
            // included, leaves completion unfiltered.
            if (tem_OverType == "未完成")
            {
                tem_stb.Append(string.Format(" And (WhetherOver = 0)"));
            }
            // Only 是 adds the owing clause. Any other value shows owing and settled orders alike,
            // and there is no clause for settled-only.
            if (tem_OweMoney == "是")
            {
                tem_stb.Append(" And ((SumShouldMoney - SumFactMoney) > 0)");
            }

            //门店编号
            if (tem_ShopID != "")
            {
                tem_stb.Append(string.Format(" And (ShopID = '{0}')", tem_ShopID));
            }
            //业务员
            if (tem_OrderMan != "")
            {
                tem_stb.Append(string.Format(" And (OrderMan ='{0}')", tem_OrderMan));
            }
            //客户编号
            if (tem_CustomerID != "")
            {
                tem_stb.Append(string.Format(" And (CustomerID ='{0}')", tem_CustomerID));
            }

            // 是 and 否 map to WhetherInsider 1 and 0; any other value skips the clause.
            if (tem_WhetherInsider == "是")
            {
                tem_stb.Append(string.Format(" And (WhetherInsider = 1)"));
            }
            if (tem_WhetherInsider == "否")
            {
                tem_stb.Append(string.Format(" And (WhetherInsider = 0)"));
            }
            if (tem_CustomerName != "")
            {
                // The % on both sides makes this a substring match, so an entry of ab matches any
                // CustomerName1 that contains ab.
                tem_stb.Append(string.Format(" And (CustomerName1 like '%{0}%')", tem_CustomerName));
            }
            if (tem_CustomerName2 != "")
            {
                tem_stb.Append(string.Format(" And (CustomerName2 like '%{0}%')", tem_CustomerName2));
            }
            if (tem_FromDate != "")
            {
                // Both date bounds are inclusive and are sent as given, so their text must be a
                // date the database accepts.
                tem_stb.Append(string.Format(" And BookingDate >= '{0}'", tem_FromDate));
            }
            if (tem_ToDate != "")
            {
                tem_stb.Append(string.Format(" And BookingDate <= '{0}'", tem_ToDate));
            }
            return dal.GetList(tem_stb.ToString());

        }
        /// <summary>
        /// 转义查询条件中的单引号
        /// </summary>
        private static string SqlText(string value)
        {
            // A value with a quote, such as a'b, becomes a''b; null passes through as null.
            return value == null ? null : value.Replace("'", "''");
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.SingleOrder> GetAllList()
        {
            // Empty condition, the same one GetAllDataSet uses.
            return this.GetList("");
        }
    }
}
