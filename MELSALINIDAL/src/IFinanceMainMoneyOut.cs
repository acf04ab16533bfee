// 补齐：MELSALIN.IDAL.IFinanceMainMoneyOut（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.FinanceMainMoneyOut 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// FinanceMainMoneyOut 数据访问接口
    /// </summary>
    public interface IFinanceMainMoneyOut
    {
        /// <summary>
        /// Exists, Delete and GetModel key on FinanceID. Delete returns nothing, so a caller can
        /// check Exists when it needs confirmation.
        /// </summary>
        bool Exists(string FinanceID);
        void Add(MELSALIN.Model.FinanceMainMoneyOut model);
        void Update(MELSALIN.Model.FinanceMainMoneyOut model);
        void Delete(string FinanceID);
        /// <summary>
        /// Settle and GetThisMoney each take only a ShopID and return one decimal, the same shape
        /// as on the other finance interfaces.
        /// </summary>
        decimal Settle(string ShopID);
        decimal GetThisMoney(string ShopID);
        MELSALIN.Model.FinanceMainMoneyOut GetModel(string FinanceID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// GetAllBackService returns a DataSet for one ShopID, while GetDataSet and GetList take a
        /// strWhere string instead.
        /// </summary>
        DataSet GetAllBackService(string ShopID);
        IList<MELSALIN.Model.FinanceMainMoneyOut> GetList(string strWhere);
    }
}
