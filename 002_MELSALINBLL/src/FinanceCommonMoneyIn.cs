/*
 * Business logic for incoming payments with trading partners. Lookups are built as SQL condition
 * strings over ShopID, settlement flag and MoneyDate, then passed to a data-access object from
 * DataAccess. Keys come from the server's date-time string. Settlement and the current amount are
 * computed entirely in the data layer, and this class returns their decimal results unchanged.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 往来收入
    /// </summary>
    public class FinanceCommonMoneyIn
    {
        /// <summary>
        /// One data-access instance for each business object, created when the field is
        /// initialised.
        /// </summary>
        private readonly MELSALIN.IDAL.IFinanceCommonMoneyIn dal = MELSALIN.DALFactory.DataAccess.CreateFinanceCommonMoneyIn();
        public FinanceCommonMoneyIn()
        { }
        /// <summary>
        /// Repeats the server timestamp request until dal.Exists returns false, so the result is
        /// not already used as an ID.
        /// </summary>
        public string GetMaxID()
        {
            MELSALIN.Common.ServerParameter sp = new MELSALIN.Common.ServerParameter();
            string strMaxID = "";

            do
            {
                strMaxID = sp.GetServerDateTimeString();
            } while (dal.Exists(strMaxID));

            return strMaxID;
        }

        public bool Exists(string ID)
        {
            return dal.Exists(ID);
        }
        public void Add(MELSALIN.Model.FinanceCommonMoneyIn model)
        {
            dal.Add(model);
        }
        public void Update(MELSALIN.Model.FinanceCommonMoneyIn model)
        {
            dal.Update(model);
        }
        public void Delete(string ID)
        {
            dal.Delete(ID);
        }
        public MELSALIN.Model.FinanceCommonMoneyIn GetModel(string ID)
        {

            return dal.GetModel(ID);
        }
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {

            // Same shop filter that GetList(Users) applies, but it returns a DataSet instead of
            // typed models.
            return dal.GetDataSet(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }
        public DataSet GetDataSetMoneyInType(string ShopID)
        {
            return dal.GetDataSetMoneyInType(ShopID);
        }
        public IList<MELSALIN.Model.FinanceCommonMoneyIn> GetList(string ShopID, bool WhetherSettle)
        {
            // The boolean becomes the literal 1 or 0. For example, shop S1 with true gives the
            // condition ShopID = 'S1' and WhetherSettle = 1.
            string strWhere = string.Format("ShopID = '{0}' and WhetherSettle = {1}", SqlText.Escape(ShopID), WhetherSettle ? "1" : "0");
            return dal.GetList(strWhere);
        }

        public IList<MELSALIN.Model.FinanceCommonMoneyIn> GetList(string ShopID, DateTime MoneyDate)
        {
            // Only the date part is kept (yyyy-MM-dd), so this matches rows whose stored MoneyDate
            // equals that day as the database compares it.
            string strWhere = string.Format("ShopID = '{0}' and MoneyDate = '{1}'", SqlText.Escape(ShopID), MoneyDate.ToString("yyyy-MM-dd"));
            return dal.GetList(strWhere);
        }

        public IList<MELSALIN.Model.FinanceCommonMoneyIn> GetList(string ShopID, DateTime SmallMoneyDate, DateTime LargeMoneyDate)
        {
            // Both bounds are inclusive and reduced to yyyy-MM-dd. Passing the same day twice
            // gives the same condition as the single-date overload.
            string strWhere = string.Format("ShopID = '{0}' and MoneyDate >= '{1}' and MoneyDate <= '{2}'", SqlText.Escape(ShopID), SmallMoneyDate.ToString("yyyy-MM-dd"), LargeMoneyDate.ToString("yyyy-MM-dd"));
            return dal.GetList(strWhere);
        }

        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得记录列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceCommonMoneyIn> GetList(string strWhere)
        {
            IList<MELSALIN.Model.FinanceCommonMoneyIn> list = dal.GetList(strWhere);
            return list;
        }

        public IList<MELSALIN.Model.FinanceCommonMoneyIn> GetList(MELSALIN.Model.Users MdlUser)
        {

            IList<MELSALIN.Model.FinanceCommonMoneyIn> list = dal.GetList(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
            return list;
        }

        public IList<MELSALIN.Model.FinanceCommonMoneyIn> GetAllList()
        {
            return GetList("");
        }

        /// <summary>
        /// Returns the decimal that dal.Settle computes for the shop; this layer does no checks or
        /// arithmetic of its own.
        /// </summary>
        public decimal Settle(string ShopID)
        {
            return dal.Settle(ShopID);
        }

        /// <summary>
        /// Gives back the data layer's figure for the shop unchanged.
        /// </summary>
        public decimal GetThisMoney(string ShopID)
        {
            return dal.GetThisMoney(ShopID);
        }
    }
}
