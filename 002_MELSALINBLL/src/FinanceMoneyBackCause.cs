/*
 * Forwards refund-reason records between callers and the data layer from
 * DataAccess.CreateFinanceMoneyBackCause. Apart from pass-through calls, it only builds per-shop
 * filters: the user's ShopID is escaped and placed in a ShopID = '...' clause for both the DataSet
 * and list forms. New keys come from GetMaxID, which retries the server's date-time string until
 * it is not an existing record key; Add assigns no key itself.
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
    /// 财务退款原因表
    /// </summary>
    public class FinanceMoneyBackCause
    {
        /// <summary>
        /// Single data-access instance shared by every method of this object.
        /// </summary>
        private readonly IFinanceMoneyBackCause dal = DataAccess.CreateFinanceMoneyBackCause();
        public FinanceMoneyBackCause()
        { }
        #region  BasicMethod



        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter para = new ServerParameter();
            string strid = "";
            // Each pass fetches a fresh string from the server and stops at the first one Exists
            // reports as absent.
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
        public bool Exists(string AreaID)
        {
            return dal.Exists(AreaID);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.FinanceMoneyBackCause model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.FinanceMoneyBackCause model)
        {
            dal.Update(model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string CauseID)
        {
            dal.Delete(CauseID);
        }



        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.FinanceMoneyBackCause GetModel(string CauseID)
        {
            return dal.GetModel(CauseID);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }

        /// <summary>
        /// 获得数据列表(按门店号)
        /// </summary>
        /// <param name="MdlUser"></param>
        /// <returns></returns>
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {
            // Uses only ShopID from the user; for shop A01 the filter is ShopID = 'A01'.
            return dal.GetDataSet(String.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public DataSet GetAllDataSet()
        {
            // An empty filter is passed on unchanged; GetAllList uses the same value.
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceMoneyBackCause> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }


        /// <summary>
        /// 获得数据列表(按门店号)
        /// </summary>
        /// <param name="MdlUser"></param>
        /// <returns></returns>
        public IList<MELSALIN.Model.FinanceMoneyBackCause> GetList(MELSALIN.Model.Users MdlUser)
        {
            // Same filter as the DataSet overload above, returned as typed models instead of a
            // DataSet.
            return dal.GetList(String.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public IList<MELSALIN.Model.FinanceMoneyBackCause> GetAllList()
        {
            // Calls this class's GetList(string) with an empty filter.
            return GetList("");
        }


       

        #endregion  BasicMethod
    }
}
