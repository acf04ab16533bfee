// 补齐：MELSALIN.IDAL.ISuiteOrder（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrder 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrder 数据访问接口
    /// </summary>
    public interface ISuiteOrder
    {
        /// <summary>
        /// OrderID is the key for Exists, Delete and GetModel. Exists returns only a bool.
        /// </summary>
        bool Exists(string OrderID);
        void Add(MELSALIN.Model.SuiteOrder model);
        void Update(MELSALIN.Model.SuiteOrder model);
        void Delete(string OrderID);
        MELSALIN.Model.SuiteOrder GetModel(string OrderID);
        /// <summary>
        /// Both readers take a strWhere string with no format fixed here, returning tables or
        /// SuiteOrder models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrder> GetList(string strWhere);
    }
}
