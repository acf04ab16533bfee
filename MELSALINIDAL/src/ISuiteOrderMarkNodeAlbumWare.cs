// 补齐：MELSALIN.IDAL.ISuiteOrderMarkNodeAlbumWare（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderMarkNodeAlbumWare 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderMarkNodeAlbumWare 数据访问接口
    /// </summary>
    public interface ISuiteOrderMarkNodeAlbumWare
    {
        /// <summary>
        /// Exists and GetModel are keyed by an ID string.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SuiteOrderMarkNodeAlbumWare model);
        void Update(MELSALIN.Model.SuiteOrderMarkNodeAlbumWare model);
        /// <summary>
        /// Delete's parameter is a ServiceID, not the ID used by Exists and GetModel, so callers
        /// pass a different key to it.
        /// </summary>
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderMarkNodeAlbumWare GetModel(string ID);
        /// <summary>
        /// Both readers take strWhere and return tables or SuiteOrderMarkNodeAlbumWare models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderMarkNodeAlbumWare> GetList(string strWhere);
    }
}
