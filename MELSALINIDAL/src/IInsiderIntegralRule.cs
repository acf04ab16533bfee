// 补齐：MELSALIN.IDAL.IInsiderIntegralRule（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderIntegralRule 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderIntegralRule 数据访问接口
    /// </summary>
    public interface IInsiderIntegralRule
    {
        /// <summary>
        /// An ID string keys Exists, Delete and GetModel, while Add and Update carry that key
        /// inside the InsiderIntegralRule model.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.InsiderIntegralRule model);
        void Update(MELSALIN.Model.InsiderIntegralRule model);
        void Delete(string ID);
        MELSALIN.Model.InsiderIntegralRule GetModel(string ID);
        /// <summary>
        /// GetDataSet and GetList share the strWhere argument and differ only in returning a
        /// DataSet or a list of InsiderIntegralRule models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.InsiderIntegralRule> GetList(string strWhere);
    }
}
