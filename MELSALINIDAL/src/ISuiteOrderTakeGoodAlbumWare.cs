// 补齐：MELSALIN.IDAL.ISuiteOrderTakeGoodAlbumWare（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderTakeGoodAlbumWare 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderTakeGoodAlbumWare 数据访问接口
    /// </summary>
    public interface ISuiteOrderTakeGoodAlbumWare
    {
        /// <summary>
        /// Exists and GetModel are keyed by an ID string.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SuiteOrderTakeGoodAlbumWare model);
        void Update(MELSALIN.Model.SuiteOrderTakeGoodAlbumWare model);
        /// <summary>
        /// Delete takes a ServiceID rather than an ID, so its key differs from that of Exists and
        /// GetModel.
        /// </summary>
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderTakeGoodAlbumWare GetModel(string ID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// GetList is declared with the fully qualified System.Collections.Generic.IList, the same
        /// type as IList elsewhere, and shares its filter string with GetDataSet.
        /// </summary>
        System.Collections.Generic.IList<MELSALIN.Model.SuiteOrderTakeGoodAlbumWare> GetList(string strWhere);
    }
}
