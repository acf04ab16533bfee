/*
 * Forwards settlement records between callers and the data layer from
 * DataAccess.CreateFinanceSettle. Ordinary reads and writes are pass-through, and per-shop lists
 * escape the user's ShopID into a ShopID = '...' filter. The two settlement methods pass the shop
 * and account name to the data layer unchanged. The balance arithmetic and the record that Settle
 * creates are therefore decided there, not in this class. GetMaxID retries the server's date-time
 * string until it is not an existing key.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.DALFactory;
using MELSALIN.IDAL;
using MELSALIN.Common;
using System.Collections;
using System.Data.SqlClient;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 财务结算
    /// </summary>
    public class FinanceSettle
    {
        /// <summary>
        /// One data-access instance per object; all methods share it.
        /// </summary>
        private readonly IFinanceSettle dal = DataAccess.CreateFinanceSettle();
        public FinanceSettle()
        { }
        #region  BasicMethod

        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter para = new ServerParameter();
            string strid = "";
            // Repeats the server call while Exists finds the candidate, and returns the first
            // unused one.
            do
            {
                strid = para.GetServerDateTimeString();
            }
            while (dal.Exists(strid));
            return strid;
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
        public void Add(MELSALIN.Model.FinanceSettle model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.FinanceSettle model)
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
        public MELSALIN.Model.FinanceSettle GetModel(string ID)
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
        /// 获得数据列表(按门店)
        /// </summary>
        /// <param name="MdlUser"></param>
        /// <returns></returns>
        public System.Data.DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {
            // Only the user's ShopID reaches the filter: shop A01 gives ShopID = 'A01'.
            return dal.GetDataSet(String.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceSettle> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }


        /// <summary>
        /// 获得数据列表(按门店)
        /// </summary>
        public IList<MELSALIN.Model.FinanceSettle> GetList(MELSALIN.Model.Users MdlUser)
        {
            // Same shop filter as the DataSet overload, returned as models.
            return dal.GetList(String.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public IList<MELSALIN.Model.FinanceSettle> GetAllList()
        {
            // Routes through GetList(string) with an empty filter.
            return GetList("");
        }



        /// <summary>
        ///     结算一个门店帐户，产生一条结算数据
        ///     返回:上期余额
        /// </summary>
        /// <param name="ShopID">门店ID</param>
        /// <param name="AccountName">帐户名</param>
        /// <returns></returns>
        public decimal Settle(string ShopID, string AccountName)
        {
            // The returned decimal and the stored settlement row both come from the data layer;
            // ShopID and AccountName are passed as given, with no checks here.
            return dal.Settle(ShopID, AccountName);
        }
       
        /// <summary>
        /// 得到上次结算结余的对象实体
        /// </summary>
        /// <param name="ShopID"></param>
        /// <param name="AccountName"></param>
        /// <returns></returns>
        public MELSALIN.Model.FinanceSettle GetNewlyModel(string ShopID, string AccountName)
        {
            // Takes the same shop and account pair that Settle takes, so its result can be read
            // alongside a settlement; which record counts as the latest is decided by the data
            // layer.
            return dal.GetNewlyModel(ShopID, AccountName);
        }

        
        #endregion  BasicMethod
    }
}
