// 补齐：MELSALIN.IDAL.ISingleOrderTakeGood（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SingleOrderTakeGood 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SingleOrderTakeGood 数据访问接口
    /// </summary>
    public interface ISingleOrderTakeGood
    {
        /// <summary>
        /// Exists, Delete and GetModel are keyed by ServiceID.
        /// </summary>
        bool Exists(string ServiceID);
        void Add(MELSALIN.Model.SingleOrderTakeGood model);
        void Update(MELSALIN.Model.SingleOrderTakeGood model);
        void Delete(string ServiceID);
        MELSALIN.Model.SingleOrderTakeGood GetModel(string ServiceID);
        /// <summary>
        /// GetDataSet and GetList return SingleOrderTakeGood data for a filter string.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SingleOrderTakeGood> GetList(string strWhere);
        /// <summary>
        /// GetViewDataSet and GetViewList also take a filter string, but GetViewList returns
        /// ViewSingleTake records, not SingleOrderTakeGood. Callers must pick the pair whose record
        /// type they need.
        /// </summary>
        DataSet GetViewDataSet(string strWhere);
        IList<MELSALIN.Model.ViewSingleTake> GetViewList(string strWhere);
    }
}
