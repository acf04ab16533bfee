// 补齐：MELSALIN.IDAL.IFinanceCommonMoneyOut（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.FinanceCommonMoneyOut 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// FinanceCommonMoneyOut 数据访问接口
    /// </summary>
    public interface IFinanceCommonMoneyOut
    {
        /// <summary>
        /// An ID string keys Exists, Delete and GetModel. Delete is void, so its outcome is not
        /// returned.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.FinanceCommonMoneyOut model);
        void Update(MELSALIN.Model.FinanceCommonMoneyOut model);
        void Delete(string ID);
        /// <summary>
        /// Settle and GetThisMoney each turn one ShopID into a single decimal, matching the pair on
        /// the money-in interface.
        /// </summary>
        decimal Settle(string ShopID);
        decimal GetThisMoney(string ShopID);
        MELSALIN.Model.FinanceCommonMoneyOut GetModel(string ID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// GetDataSetMoneyOutType takes only a ShopID, while the general GetDataSet and GetList
        /// take a strWhere string.
        /// </summary>
        DataSet GetDataSetMoneyOutType(string ShopID);
        IList<MELSALIN.Model.FinanceCommonMoneyOut> GetList(string strWhere);
    }
}
