// 补齐：MELSALIN.IDAL.ISuiteOrderShootDetail（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderShootDetail 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderShootDetail 数据访问接口
    /// </summary>
    public interface ISuiteOrderShootDetail
    {
        /// <summary>
        /// Exists and GetModel are keyed by an ID string.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SuiteOrderShootDetail model);
        void Update(MELSALIN.Model.SuiteOrderShootDetail model);
        /// <summary>
        /// Delete takes a ServiceID, a different key from the ID that Exists and GetModel take.
        /// </summary>
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderShootDetail GetModel(string ID);
        /// <summary>
        /// Both readers take strWhere and return tables or SuiteOrderShootDetail models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderShootDetail> GetList(string strWhere);
    }
}
