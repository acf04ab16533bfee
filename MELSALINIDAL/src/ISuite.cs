// 补齐：MELSALIN.IDAL.ISuite（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.Suite 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// Suite 数据访问接口
    /// </summary>
    public interface ISuite
    {
        /// <summary>
        /// Exists, Delete and GetModel share the SuiteID key. Add and Update return void.
        /// </summary>
        bool Exists(string SuiteID);
        void Add(MELSALIN.Model.Suite model);
        void Update(MELSALIN.Model.Suite model);
        void Delete(string SuiteID);
        MELSALIN.Model.Suite GetModel(string SuiteID);
        /// <summary>
        /// GetDataSet and GetList take the same filter string and return tables or Suite models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.Suite> GetList(string strWhere);
    }
}
