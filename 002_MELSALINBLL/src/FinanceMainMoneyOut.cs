/*
 * Main money-out records tied to orders are handled by forwarding to one IFinanceMainMoneyOut data
 * object, made once per instance. GetMaxID and GetMaxIndex build a per-order ID from the order ID
 * plus a running count of that order's records, stepping past numbers already in use. The other
 * overloads build ShopID, settle-flag and MoneyDate conditions for dal.GetList and dal.GetDataSet.
 * Settle, GetThisMoney and GetAllBackService forward a shop ID unchanged.
 */
using System.Collections.Generic;
using System;
using System.Data;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
using System.Data.SqlClient;
using System.Collections;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 业务层
    /// </summary>
    public class FinanceMainMoneyOut
    {
        #region 构造函数
        private readonly IFinanceMainMoneyOut dal = DataAccess.CreateFinanceMainMoneyOut();
        public FinanceMainMoneyOut()
        { }
        #endregion  成员方法

        #region 具体方法


        /// <summary>
        /// 获取最大ID
        /// </summary>
        /// <returns></returns>
        public string GetMaxID(string OrderID)
        {
            // Replaces the first two characters of the order ID with TF and appends the index
            // without padding. For example, order 'TXA101' with two existing records and no clash
            // gives 'TFA1013'. An order ID shorter than two characters makes Substring throw
            // ArgumentOutOfRangeException.
            return "TF" + OrderID.Substring(2) + GetMaxIndex(OrderID).ToString();
        }

        /// <summary>
        /// Next index is the current row count for the order plus 1, so the first record gets 1;
        /// after a deletion an index whose ID is still in use is skipped.
        /// </summary>
        public int GetMaxIndex(string OrderID)
        {
            // Loads the order's whole data set, but only its row count is used.
            DataSet MyDataSet = dal.GetDataSet("OrderID='" + SqlText.Quote(OrderID) + "'");
            int index = MyDataSet.Tables[0].Rows.Count + 1;
            // Each candidate is built the same way as in GetMaxID, so the loop tests exactly the
            // ID that will be returned.
            while (dal.Exists("TF" + OrderID.Substring(2) + index.ToString()))
                index++;
            return index;
        }

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string FinanceID)
        {
            return dal.Exists(FinanceID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.FinanceMainMoneyOut model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.FinanceMainMoneyOut model)
        {
            dal.Update(model);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string FinanceID)
        {
            dal.Delete(FinanceID);
        }
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.FinanceMainMoneyOut GetModel(string FinanceID)
        {
            return dal.GetModel(FinanceID);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }

        public DataSet GetAllBackService(string ShopID)
        {
            // The shop ID is handed to the data layer's GetAllBackService, and its data set is
            // returned as is.
            return dal.GetAllBackService(ShopID);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(Model.Users MdlUser)
        {
            string strWhere = "";
            strWhere = string.Format("ShopID = '{0}'", SqlText.Quote(MdlUser.ShopID));
            // Only the user's ShopID, quoted through SqlText.Quote, limits the rows.
            return dal.GetDataSet(strWhere);
        }
      
        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceMainMoneyOut> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        public IList<MELSALIN.Model.FinanceMainMoneyOut> GetList(string ShopID, bool WhetherSettle)
        {
            // The flag is written as a bare 1 or 0, so false selects rows with 'WhetherSettle =
            // 0'.
            string strWhere = string.Format("ShopID = '{0}' and WhetherSettle = {1}", SqlText.Quote(ShopID), WhetherSettle ? "1" : "0");
            return dal.GetList(strWhere);
        }
        public IList<MELSALIN.Model.FinanceMainMoneyOut> GetList(string ShopID, DateTime MoneyDate)
        {
            // Equality on the yyyy-MM-dd text keeps rows for that one day; the time part of
            // MoneyDate is not passed.
            string strWhere = string.Format("ShopID = '{0}' and MoneyDate = '{1}'", SqlText.Quote(ShopID), MoneyDate.ToString("yyyy-MM-dd"));
            return dal.GetList(strWhere);
        }
        public IList<MELSALIN.Model.FinanceMainMoneyOut> GetList(string ShopID, DateTime SmallMoneyDate, DateTime LargeMoneyDate)
        {
            // Both bounds are inclusive day strings, and time of day is dropped from each. A start
            // after the end selects nothing.
            string strWhere = string.Format("ShopID = '{0}' and MoneyDate >= '{1}' and MoneyDate <= '{2}'", SqlText.Quote(ShopID)
                , SmallMoneyDate.ToString("yyyy-MM-dd"), LargeMoneyDate.ToString("yyyy-MM-dd"));
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceMainMoneyOut> GetList(Model.Users MdlUser)
        {
            string strWhere = "";
            strWhere = string.Format("ShopID = '{0}'", SqlText.Quote(MdlUser.ShopID));
            return dal.GetList(strWhere);
        }

        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceMainMoneyOut> GetAllList()
        {
            // The empty literal resolves to GetList(string), so an empty condition goes to the
            // data layer.
            return GetList("");
        }

        /// <summary>
        /// 结算
        /// </summary>
        public decimal Settle(string ShopID)
        {
            // Returns the decimal computed by the data layer for this shop, unchanged.
            return dal.Settle(ShopID);
        }
        public decimal GetThisMoney(string ShopID)
        {
            return dal.GetThisMoney(ShopID);
        }
        #endregion
    }
}
