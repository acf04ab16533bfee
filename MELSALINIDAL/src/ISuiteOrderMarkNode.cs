// 补齐：MELSALIN.IDAL.ISuiteOrderMarkNode（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderMarkNode 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderMarkNode 数据访问接口
    /// </summary>
    public interface ISuiteOrderMarkNode
    {
        /// <summary>
        /// Exists, Delete and GetModel share the ServiceID key.
        /// </summary>
        bool Exists(string ServiceID);
        void Add(MELSALIN.Model.SuiteOrderMarkNode model);
        void Update(MELSALIN.Model.SuiteOrderMarkNode model);
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderMarkNode GetModel(string ServiceID);
        /// <summary>
        /// GetDataSet and GetList return SuiteOrderMarkNode data for a filter string.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderMarkNode> GetList(string strWhere);
        /// <summary>
        /// The view pair takes a filter string too, but GetViewList yields ViewSuiteOrderMarkNode
        /// records.
        /// </summary>
        DataSet GetViewDataSet(string strWhere);
        IList<MELSALIN.Model.ViewSuiteOrderMarkNode> GetViewList(string strWhere);
        /// <summary>
        /// GetAlbumWareList and GetOtherWareList take an OrderID rather than a ServiceID or a
        /// filter string. They return MakeNodeAlbumWare and MakeNodeOtherWare records, not
        /// SuiteOrderMarkNode models.
        /// </summary>
        IList<MELSALIN.Model.MakeNodeAlbumWare> GetAlbumWareList(string OrderID);
        IList<MELSALIN.Model.MakeNodeOtherWare> GetOtherWareList(string OrderID);
    }
}
