// 补齐：MELSALIN.IDAL.IInsiderOldConsumeHistory（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderOldConsumeHistory 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderOldConsumeHistory 数据访问接口
    /// </summary>
    public interface IInsiderOldConsumeHistory
    {
        /// <summary>
        /// Exists, Delete and GetModel all take the same kind of key, a single ID string, and
        /// Exists reports only a bool, not the record.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.InsiderOldConsumeHistory model);
        void Update(MELSALIN.Model.InsiderOldConsumeHistory model);
        void Delete(string ID);
        MELSALIN.Model.InsiderOldConsumeHistory GetModel(string ID);
        /// <summary>
        /// GetDataSet and GetList take the same strWhere string. The first returns untyped tables;
        /// the second returns a typed list of InsiderOldConsumeHistory models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.InsiderOldConsumeHistory> GetList(string strWhere);
    }
}
