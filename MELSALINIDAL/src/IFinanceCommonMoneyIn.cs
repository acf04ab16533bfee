// 补齐：MELSALIN.IDAL.IFinanceCommonMoneyIn（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.FinanceCommonMoneyIn 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// FinanceCommonMoneyIn 数据访问接口
    /// </summary>
    public interface IFinanceCommonMoneyIn
    {
        /// <summary>
        /// Exists, Delete and GetModel key on an ID string, while Add and Update take the whole
        /// FinanceCommonMoneyIn model.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.FinanceCommonMoneyIn model);
        void Update(MELSALIN.Model.FinanceCommonMoneyIn model);
        void Delete(string ID);
        MELSALIN.Model.FinanceCommonMoneyIn GetModel(string ID);
        /// <summary>
        /// Settle and GetThisMoney both map a ShopID to a single decimal amount; neither takes an
        /// ID or strWhere.
        /// </summary>
        decimal Settle(string ShopID);
        decimal GetThisMoney(string ShopID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// GetDataSetMoneyInType is scoped by ShopID alone, unlike GetDataSet and GetList, which
        /// take a strWhere string.
        /// </summary>
        DataSet GetDataSetMoneyInType(string ShopID);
        IList<MELSALIN.Model.FinanceCommonMoneyIn> GetList(string strWhere);
    }
}
