// 补齐：MELSALIN.IDAL.ISurveyForComeinResult（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SurveyForComeinResult 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SurveyForComeinResult 数据访问接口
    /// </summary>
    public interface ISurveyForComeinResult
    {
        /// <summary>
        /// Exists, Delete and GetModel all take the same ID string. Add and Update return void.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SurveyForComeinResult model);
        void Update(MELSALIN.Model.SurveyForComeinResult model);
        void Delete(string ID);
        MELSALIN.Model.SurveyForComeinResult GetModel(string ID);
        /// <summary>
        /// Both readers take one filter string whose format this interface does not fix, returning
        /// tables or SurveyForComeinResult models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SurveyForComeinResult> GetList(string strWhere);
    }
}
