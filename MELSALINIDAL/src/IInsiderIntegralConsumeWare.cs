// 补齐：MELSALIN.IDAL.IInsiderIntegralConsumeWare（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderIntegralConsumeWare 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderIntegralConsumeWare 数据访问接口
    /// </summary>
    public interface IInsiderIntegralConsumeWare
    {
        /// <summary>
        /// The key here is a plain ID string shared by Exists, Delete and GetModel, not the OrderID
        /// used by the consume interface.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.InsiderIntegralConsumeWare model);
        void Update(MELSALIN.Model.InsiderIntegralConsumeWare model);
        void Delete(string ID);
        MELSALIN.Model.InsiderIntegralConsumeWare GetModel(string ID);
        /// <summary>
        /// GetDataSet and GetList take the same strWhere argument and return a DataSet or a list of
        /// InsiderIntegralConsumeWare models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.InsiderIntegralConsumeWare> GetList(string strWhere);
    }
}
