// 补齐：MELSALIN.IDAL.ISuiteType（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteType 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteType 数据访问接口
    /// </summary>
    public interface ISuiteType
    {
        /// <summary>
        /// SuiteTypeID is the key for Exists, Delete and GetModel. Add and Update return void.
        /// </summary>
        bool Exists(string SuiteTypeID);
        void Add(MELSALIN.Model.SuiteType model);
        void Update(MELSALIN.Model.SuiteType model);
        void Delete(string SuiteTypeID);
        MELSALIN.Model.SuiteType GetModel(string SuiteTypeID);
        /// <summary>
        /// GetDataSet and GetList take one filter string and return tables or SuiteType models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteType> GetList(string strWhere);
    }
}
