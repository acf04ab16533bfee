// 补齐：MELSALIN.IDAL.ISuiteOrderChoose（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderChoose 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderChoose 数据访问接口
    /// </summary>
    public interface ISuiteOrderChoose
    {
        /// <summary>
        /// ServiceID is the key for Exists, Delete and GetModel.
        /// </summary>
        bool Exists(string ServiceID);
        void Add(MELSALIN.Model.SuiteOrderChoose model);
        void Update(MELSALIN.Model.SuiteOrderChoose model);
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderChoose GetModel(string ServiceID);
        /// <summary>
        /// GetDataSet and GetList return SuiteOrderChoose data for a filter string.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderChoose> GetList(string strWhere);
        /// <summary>
        /// The view pair takes the same kind of filter string, but GetViewList yields
        /// ViewSuiteChoose records instead of SuiteOrderChoose models.
        /// </summary>
        DataSet GetViewDataSet(string strWhere);
        IList<MELSALIN.Model.ViewSuiteChoose> GetViewList(string strWhere);
    }
}
