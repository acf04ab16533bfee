// 补齐：MELSALIN.IDAL.IFinanceMoneyInType（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.FinanceMoneyInType 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// FinanceMoneyInType 数据访问接口
    /// </summary>
    public interface IFinanceMoneyInType
    {
        /// <summary>
        /// TypeID keys Exists, Delete and GetModel. Delete is void, so it reports nothing back to
        /// the caller.
        /// </summary>
        bool Exists(string TypeID);
        void Add(MELSALIN.Model.FinanceMoneyInType model);
        void Update(MELSALIN.Model.FinanceMoneyInType model);
        void Delete(string TypeID);
        MELSALIN.Model.FinanceMoneyInType GetModel(string TypeID);
        /// <summary>
        /// GetDataSet and GetList take the same strWhere argument and differ only in returning a
        /// DataSet or FinanceMoneyInType models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.FinanceMoneyInType> GetList(string strWhere);
    }
}
