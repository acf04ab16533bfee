// 补齐：MELSALIN.IDAL.IFinanceMoneyBackCause（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.FinanceMoneyBackCause 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// FinanceMoneyBackCause 数据访问接口
    /// </summary>
    public interface IFinanceMoneyBackCause
    {
        /// <summary>
        /// CauseID is the shared key for Exists, Delete and GetModel, while Add and Update carry it
        /// inside the FinanceMoneyBackCause model.
        /// </summary>
        bool Exists(string CauseID);
        void Add(MELSALIN.Model.FinanceMoneyBackCause model);
        void Update(MELSALIN.Model.FinanceMoneyBackCause model);
        void Delete(string CauseID);
        MELSALIN.Model.FinanceMoneyBackCause GetModel(string CauseID);
        /// <summary>
        /// Both queries accept strWhere; GetDataSet returns a DataSet, and GetList returns a list
        /// of FinanceMoneyBackCause models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.FinanceMoneyBackCause> GetList(string strWhere);
    }
}
