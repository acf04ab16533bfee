// 补齐：MELSALIN.IDAL.ISuiteOrderFinal（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderFinal 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderFinal 数据访问接口
    /// </summary>
    public interface ISuiteOrderFinal
    {
        /// <summary>
        /// ServiceID is the key for Exists, Delete and GetModel.
        /// </summary>
        bool Exists(string ServiceID);
        void Add(MELSALIN.Model.SuiteOrderFinal model);
        void Update(MELSALIN.Model.SuiteOrderFinal model);
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderFinal GetModel(string ServiceID);
        /// <summary>
        /// GetDataSet and GetList return SuiteOrderFinal data for a filter string.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderFinal> GetList(string strWhere);
        /// <summary>
        /// GetViewDataSet and GetViewList also take a filter string, but GetViewList returns
        /// ViewSuiteFinal records rather than SuiteOrderFinal models.
        /// </summary>
        DataSet GetViewDataSet(string strWhere);
        IList<MELSALIN.Model.ViewSuiteFinal> GetViewList(string strWhere);
    }
}
