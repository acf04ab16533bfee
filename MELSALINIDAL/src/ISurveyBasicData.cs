// 补齐：MELSALIN.IDAL.ISurveyBasicData（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SurveyBasicData 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SurveyBasicData 数据访问接口
    /// </summary>
    public interface ISurveyBasicData
    {
        /// <summary>
        /// Unlike the other interfaces, this one keys records by an int, DataDescID. GetMaxId also
        /// returns an int.
        /// </summary>
        int GetMaxId();
        bool Exists(int DataDescID);
        /// <summary>
        /// Add and Update take the whole model and return void, so any failure can reach callers
        /// only as an exception.
        /// </summary>
        void Add(MELSALIN.Model.SurveyBasicData model);
        void Update(MELSALIN.Model.SurveyBasicData model);
        void Delete(int DataDescID);
        MELSALIN.Model.SurveyBasicData GetModel(int DataDescID);
        /// <summary>
        /// GetDataSet and GetList still take a string filter, returning tables or SurveyBasicData
        /// models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SurveyBasicData> GetList(string strWhere);
    }
}
