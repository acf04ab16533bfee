// 补齐：MELSALIN.IDAL.IInsiderSource（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderSource 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderSource 数据访问接口
    /// </summary>
    public interface IInsiderSource
    {
        /// <summary>
        /// Exists answers with a bool for a SourceID. Delete and GetModel take the same key.
        /// </summary>
        bool Exists(string SourceID);
        void Add(MELSALIN.Model.InsiderSource model);
        void Update(MELSALIN.Model.InsiderSource model);
        void Delete(string SourceID);
        MELSALIN.Model.InsiderSource GetModel(string SourceID);
        /// <summary>
        /// GetDataSet and GetList take one filter string and return the matches either as untyped
        /// tables or as a typed InsiderSource list.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.InsiderSource> GetList(string strWhere);
    }
}
