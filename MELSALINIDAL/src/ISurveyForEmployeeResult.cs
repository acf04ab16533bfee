// 补齐：MELSALIN.IDAL.ISurveyForEmployeeResult（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SurveyForEmployeeResult 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SurveyForEmployeeResult 数据访问接口
    /// </summary>
    public interface ISurveyForEmployeeResult
    {
        /// <summary>
        /// Exists, Delete and GetModel are keyed by one ID string. Add and Update return nothing,
        /// so callers get no new key or row count back.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SurveyForEmployeeResult model);
        void Update(MELSALIN.Model.SurveyForEmployeeResult model);
        void Delete(string ID);
        MELSALIN.Model.SurveyForEmployeeResult GetModel(string ID);
        /// <summary>
        /// GetDataSet and GetList share the strWhere string and return untyped tables or a typed
        /// list of SurveyForEmployeeResult models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SurveyForEmployeeResult> GetList(string strWhere);
    }
}
