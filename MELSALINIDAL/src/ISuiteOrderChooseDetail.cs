// 补齐：MELSALIN.IDAL.ISuiteOrderChooseDetail（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderChooseDetail 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderChooseDetail 数据访问接口
    /// </summary>
    public interface ISuiteOrderChooseDetail
    {
        /// <summary>
        /// Exists and GetModel take an ID.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SuiteOrderChooseDetail model);
        void Update(MELSALIN.Model.SuiteOrderChooseDetail model);
        /// <summary>
        /// Delete takes a ServiceID, not an ID, so it is keyed differently from Exists and
        /// GetModel.
        /// </summary>
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderChooseDetail GetModel(string ID);
        /// <summary>
        /// Both readers share strWhere and return tables or SuiteOrderChooseDetail models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderChooseDetail> GetList(string strWhere);
    }
}
