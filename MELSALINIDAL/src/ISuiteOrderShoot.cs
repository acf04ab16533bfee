// 补齐：MELSALIN.IDAL.ISuiteOrderShoot（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderShoot 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderShoot 数据访问接口
    /// </summary>
    public interface ISuiteOrderShoot
    {
        /// <summary>
        /// ServiceID is the key for Exists, Delete and GetModel.
        /// </summary>
        bool Exists(string ServiceID);
        void Add(MELSALIN.Model.SuiteOrderShoot model);
        void Update(MELSALIN.Model.SuiteOrderShoot model);
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderShoot GetModel(string ServiceID);
        /// <summary>
        /// GetDataSet and GetList return SuiteOrderShoot data for a filter string.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderShoot> GetList(string strWhere);
        /// <summary>
        /// GetViewDataSet and GetViewList also take a filter string, but GetViewList returns
        /// ViewSuiteShoot records rather than SuiteOrderShoot models.
        /// </summary>
        DataSet GetViewDataSet(string strWhere);
        IList<MELSALIN.Model.ViewSuiteShoot> GetViewList(string strWhere);
    }
}
