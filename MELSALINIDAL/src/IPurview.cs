// 补齐：MELSALIN.IDAL.IPurview（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.Purview 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// Purview 数据访问接口
    /// </summary>
    public interface IPurview
    {
        /// <summary>
        /// Exists, Delete and GetModel take a PurviewID string. Exists returns only whether a match
        /// is found.
        /// </summary>
        bool Exists(string PurviewID);
        void Add(MELSALIN.Model.Purview model);
        void Update(MELSALIN.Model.Purview model);
        void Delete(string PurviewID);
        MELSALIN.Model.Purview GetModel(string PurviewID);
        /// <summary>
        /// The same strWhere string drives both readers, which return tables or typed Purview
        /// models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.Purview> GetList(string strWhere);
    }
}
