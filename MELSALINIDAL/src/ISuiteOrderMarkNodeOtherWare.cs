// 补齐：MELSALIN.IDAL.ISuiteOrderMarkNodeOtherWare（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderMarkNodeOtherWare 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderMarkNodeOtherWare 数据访问接口
    /// </summary>
    public interface ISuiteOrderMarkNodeOtherWare
    {
        /// <summary>
        /// Exists and GetModel take an ID.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SuiteOrderMarkNodeOtherWare model);
        void Update(MELSALIN.Model.SuiteOrderMarkNodeOtherWare model);
        /// <summary>
        /// Delete takes a ServiceID instead of an ID, so it does not take the same key as Exists
        /// and GetModel.
        /// </summary>
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderMarkNodeOtherWare GetModel(string ID);
        /// <summary>
        /// GetDataSet and GetList share one filter string and return tables or
        /// SuiteOrderMarkNodeOtherWare models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderMarkNodeOtherWare> GetList(string strWhere);
    }
}
