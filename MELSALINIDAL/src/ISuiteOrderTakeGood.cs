// 补齐：MELSALIN.IDAL.ISuiteOrderTakeGood（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderTakeGood 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderTakeGood 数据访问接口
    /// </summary>
    public interface ISuiteOrderTakeGood
    {
        /// <summary>
        /// Exists, Delete and GetModel share the ServiceID key.
        /// </summary>
        bool Exists(string ServiceID);
        void Add(MELSALIN.Model.SuiteOrderTakeGood model);
        void Update(MELSALIN.Model.SuiteOrderTakeGood model);
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderTakeGood GetModel(string ServiceID);
        /// <summary>
        /// GetDataSet and GetList return SuiteOrderTakeGood data for a filter string.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderTakeGood> GetList(string strWhere);
        /// <summary>
        /// The view pair takes the same kind of filter string, but GetViewList yields ViewSuiteTake
        /// records instead of SuiteOrderTakeGood models.
        /// </summary>
        DataSet GetViewDataSet(string strWhere);
        IList<MELSALIN.Model.ViewSuiteTake> GetViewList(string strWhere);
    }
}
