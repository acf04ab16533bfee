/*
 * Common money-out records are handled by forwarding each call to one IFinanceCommonMoneyOut data
 * object, made once per instance. The query overloads turn a shop ID, a settle flag or a single
 * day into condition text for dal.GetList or dal.GetDataSet. Settle, GetThisMoney and
 * GetDataSetMoneyOutType hand the shop ID straight to the data layer and return its results
 * unchanged. New IDs are server date-time strings, requested again while a record with that ID
 * exists.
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
    public class FinanceCommonMoneyOut
    {
        #region 构造函数
        private readonly IFinanceCommonMoneyOut dal = DataAccess.CreateFinanceCommonMoneyOut();
        public FinanceCommonMoneyOut()
        { }
        #endregion  成员方法

        #region 具体方法


        /// <summary>
        /// 获取最大~ID
        /// </summary>
        /// <returns></returns>
        public string GetMaxID()
        {
            ServerParameter MyServerParameter = new ServerParameter();
            string MyNewID = "";
            do
            {
                // Repeats only while a record already has the current server time string as its
                // ID, so the value returned was free when checked.
                MyNewID = MyServerParameter.GetServerDateTimeString();
            } while (dal.Exists(MyNewID));
            return MyNewID;
        }

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            return dal.Exists(ID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.FinanceCommonMoneyOut model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.FinanceCommonMoneyOut model)
        {
            dal.Update(model);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {
            dal.Delete(ID);
        }
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.FinanceCommonMoneyOut GetModel(string ID)
        {
            return dal.GetModel(ID);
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
        public DataSet GetDataSet(Model.Users MdlUser)
        {
            // Only the user's ShopID is used. It is passed through SqlText.Quote and placed inside
            // single quotes.
            return dal.GetDataSet(string.Format("ShopID = '{0}'", SqlText.Quote(MdlUser.ShopID)));
        }
        public DataSet GetDataSetMoneyOutType(string ShopID)
        {
            // The shop ID goes to the data layer as a plain argument, not as condition text.
            return dal.GetDataSetMoneyOutType(ShopID);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceCommonMoneyOut> GetList(string ShopID, bool WhetherSettle)
        {
            // The bool becomes a bare 1 or 0, so true gives 'WhetherSettle = 1'. Only ShopID is
            // quoted.
            string strWhere = string.Format("ShopID = '{0}' and WhetherSettle = {1}", SqlText.Quote(ShopID), WhetherSettle ? "1" : "0");
            return dal.GetList(strWhere);
        }
        public IList<MELSALIN.Model.FinanceCommonMoneyOut> GetList(string ShopID, DateTime MoneyDate)
        {
            // Matches a single day: MoneyDate is compared for equality with the yyyy-MM-dd text of
            // the given date, with its time of day dropped.
            string strWhere = string.Format("ShopID = '{0}' and MoneyDate = '{1}'", SqlText.Quote(ShopID), MoneyDate.ToString("yyyy-MM-dd"));
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceCommonMoneyOut> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }

        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceCommonMoneyOut> GetList(Model.Users MdlUser)
        {
            return dal.GetList(string.Format("ShopID = '{0}'", SqlText.Quote(MdlUser.ShopID)));
        }
        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceCommonMoneyOut> GetAllList()
        {
            // The empty literal selects GetList(string), sending an empty condition just as
            // GetAllDataSet does.
            return GetList("");
        }

        /// <summary>
        /// 结算
        /// </summary>
        public decimal Settle(string ShopID)
        {
            // Returns the decimal the data layer computes for the shop. No amount or record check
            // is made in this layer.
            return dal.Settle(ShopID);
        }
        public decimal GetThisMoney(string ShopID)
        {
            // Forwards the shop ID and returns the data layer's decimal as is.
            return dal.GetThisMoney(ShopID);
        }
        #endregion
    }
}
