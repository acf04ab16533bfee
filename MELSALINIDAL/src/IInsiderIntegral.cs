// 补齐：MELSALIN.IDAL.IInsiderIntegral（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderIntegral 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderIntegral 数据访问接口
    /// </summary>
    public interface IInsiderIntegral
    {
        /// <summary>
        /// An ID string keys Exists, Delete and GetModel. Delete is void, so its effect is not
        /// reported.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.InsiderIntegral model);
        void Update(MELSALIN.Model.InsiderIntegral model);
        void Delete(string ID);
        MELSALIN.Model.InsiderIntegral GetModel(string ID);
        /// <summary>
        /// GetDataSet and GetList accept the same strWhere argument and return a DataSet or a list
        /// of InsiderIntegral models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.InsiderIntegral> GetList(string strWhere);
    }
}
