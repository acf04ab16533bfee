// 补齐：MELSALIN.IDAL.ISuiteOrderDetail（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderDetail 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderDetail 数据访问接口
    /// </summary>
    public interface ISuiteOrderDetail
    {
        /// <summary>
        /// Exists and GetModel take an ID.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SuiteOrderDetail model);
        void Update(MELSALIN.Model.SuiteOrderDetail model);
        /// <summary>
        /// Delete takes an OrderID, not the ID that Exists and GetModel use, so it does not take
        /// the same key as those two.
        /// </summary>
        void Delete(string OrderID);
        MELSALIN.Model.SuiteOrderDetail GetModel(string ID);
        /// <summary>
        /// Both readers take strWhere and return tables or SuiteOrderDetail models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderDetail> GetList(string strWhere);
    }
}
