// 补齐：MELSALIN.IDAL.ISuiteWare（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteWare 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteWare 数据访问接口
    /// </summary>
    public interface ISuiteWare
    {
        /// <summary>
        /// Exists and GetModel take an ID.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SuiteWare model);
        void Update(MELSALIN.Model.SuiteWare model);
        /// <summary>
        /// Delete takes a SuiteID instead, so it is keyed differently from Exists and GetModel.
        /// </summary>
        void Delete(string SuiteID);
        MELSALIN.Model.SuiteWare GetModel(string ID);
        /// <summary>
        /// Both readers take strWhere and return tables or SuiteWare models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteWare> GetList(string strWhere);
    }
}
