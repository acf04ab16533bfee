// 补齐：MELSALIN.IDAL.ISuiteOrderBack（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderBack 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderBack 数据访问接口
    /// </summary>
    public interface ISuiteOrderBack
    {
        /// <summary>
        /// Exists, Delete and GetModel are keyed by ServiceID.
        /// </summary>
        bool Exists(string ServiceID);
        void Add(MELSALIN.Model.SuiteOrderBack model);
        void Update(MELSALIN.Model.SuiteOrderBack model);
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderBack GetModel(string ServiceID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// GetViewDataSet and GetViewList take a filter string like GetDataSet. GetViewList returns
        /// ViewSuiteOrderBack records, a different type from the SuiteOrderBack models that GetList
        /// returns.
        /// </summary>
        DataSet GetViewDataSet(string strWhere);
        /// <summary>
        /// ViewSuiteOrderBack is written without a namespace and is resolved by ordinary name
        /// lookup, which includes the MELSALIN.Model using directive.
        /// </summary>
        IList<ViewSuiteOrderBack> GetViewList(string strWhere);
        IList<MELSALIN.Model.SuiteOrderBack> GetList(string strWhere);
    }
}
