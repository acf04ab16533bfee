// 补齐：MELSALIN.IDAL.ISurveyCustomerIdea（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SurveyCustomerIdea 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SurveyCustomerIdea 数据访问接口
    /// </summary>
    public interface ISurveyCustomerIdea
    {
        /// <summary>
        /// Exists, Delete and GetModel share one ID string key. Exists reports only a bool.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SurveyCustomerIdea model);
        void Update(MELSALIN.Model.SurveyCustomerIdea model);
        void Delete(string ID);
        MELSALIN.Model.SurveyCustomerIdea GetModel(string ID);
        /// <summary>
        /// GetDataSet and GetList take the same strWhere string and return untyped tables or typed
        /// SurveyCustomerIdea models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SurveyCustomerIdea> GetList(string strWhere);
    }
}
