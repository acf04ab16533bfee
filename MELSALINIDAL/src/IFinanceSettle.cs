// 补齐：MELSALIN.IDAL.IFinanceSettle（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.FinanceSettle 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// FinanceSettle 数据访问接口
    /// </summary>
    public interface IFinanceSettle
    {
        /// <summary>
        /// An ID string keys Exists, Delete and GetModel, and Add and Update take the whole
        /// FinanceSettle model.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.FinanceSettle model);
        void Update(MELSALIN.Model.FinanceSettle model);
        void Delete(string ID);
        MELSALIN.Model.FinanceSettle GetModel(string ID);
        /// <summary>
        /// Settle and GetNewlyModel are keyed by the pair ShopID and AccountName; one returns a
        /// decimal, the other a single FinanceSettle model, not a list.
        /// </summary>
        decimal Settle(string ShopID,string AccountName);
        MELSALIN.Model.FinanceSettle GetNewlyModel(string ShopID, string AccountName);
        /// <summary>
        /// GetDataSet and GetList take strWhere and return a DataSet or FinanceSettle models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.FinanceSettle> GetList(string strWhere);
    }
}
