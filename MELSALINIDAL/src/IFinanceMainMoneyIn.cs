// 补齐：MELSALIN.IDAL.IFinanceMainMoneyIn（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.FinanceMainMoneyIn 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// FinanceMainMoneyIn 数据访问接口
    /// </summary>
    public interface IFinanceMainMoneyIn
    {
        /// <summary>
        /// FinanceID is the key for Exists, Delete and GetModel; Add and Update carry it inside the
        /// FinanceMainMoneyIn model.
        /// </summary>
        bool Exists(string FinanceID);
        void Add(MELSALIN.Model.FinanceMainMoneyIn model);
        void Update(MELSALIN.Model.FinanceMainMoneyIn model);
        void Delete(string FinanceID);
        /// <summary>
        /// Settle and GetThisMoney both reduce one ShopID to a single decimal, with no other
        /// argument to narrow it.
        /// </summary>
        decimal Settle(string ShopID);
        decimal GetThisMoney(string ShopID);
        MELSALIN.Model.FinanceMainMoneyIn GetModel(string FinanceID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// GetAllNotFinishService is scoped by ShopID only and returns a DataSet, unlike
        /// GetDataSet, which takes a strWhere string.
        /// </summary>
        DataSet GetAllNotFinishService(string ShopID);
        IList<MELSALIN.Model.FinanceMainMoneyIn> GetList(string strWhere);
    }
}
