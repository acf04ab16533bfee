// 补齐：MELSALIN.IDAL.ISuiteOrderTakeGoodOtherWare（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderTakeGoodOtherWare 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderTakeGoodOtherWare 数据访问接口
    /// </summary>
    public interface ISuiteOrderTakeGoodOtherWare
    {
        /// <summary>
        /// Exists and GetModel take an ID.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SuiteOrderTakeGoodOtherWare model);
        void Update(MELSALIN.Model.SuiteOrderTakeGoodOtherWare model);
        /// <summary>
        /// Delete takes a ServiceID, not the ID used by Exists and GetModel, so the two keys must
        /// not be mixed up.
        /// </summary>
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderTakeGoodOtherWare GetModel(string ID);
        /// <summary>
        /// Both readers take strWhere and return tables or SuiteOrderTakeGoodOtherWare models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderTakeGoodOtherWare> GetList(string strWhere);
    }
}
