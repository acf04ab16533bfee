// 补齐：MELSALIN.IDAL.IInsiderIntegralConsume（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderIntegralConsume 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderIntegralConsume 数据访问接口
    /// </summary>
    public interface IInsiderIntegralConsume
    {
        /// <summary>
        /// Exists, Delete and GetModel are all keyed by an OrderID string, while Add and Update
        /// take the whole InsiderIntegralConsume model.
        /// </summary>
        bool Exists(string OrderID);
        void Add(MELSALIN.Model.InsiderIntegralConsume model);
        void Update(MELSALIN.Model.InsiderIntegralConsume model);
        void Delete(string OrderID);
        MELSALIN.Model.InsiderIntegralConsume GetModel(string OrderID);
        /// <summary>
        /// Both queries take strWhere; GetDataSet returns a DataSet, and GetList returns
        /// InsiderIntegralConsume models for the same argument.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.InsiderIntegralConsume> GetList(string strWhere);
    }
}
