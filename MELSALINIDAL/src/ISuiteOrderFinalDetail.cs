// 补齐：MELSALIN.IDAL.ISuiteOrderFinalDetail（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderFinalDetail 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderFinalDetail 数据访问接口
    /// </summary>
    public interface ISuiteOrderFinalDetail
    {
        /// <summary>
        /// Exists and GetModel are keyed by an ID string.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SuiteOrderFinalDetail model);
        void Update(MELSALIN.Model.SuiteOrderFinalDetail model);
        /// <summary>
        /// Delete instead takes a ServiceID, so its argument is a different key from the one passed
        /// to Exists and GetModel.
        /// </summary>
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderFinalDetail GetModel(string ID);
        /// <summary>
        /// Both readers take strWhere and return tables or SuiteOrderFinalDetail models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderFinalDetail> GetList(string strWhere);
    }
}
