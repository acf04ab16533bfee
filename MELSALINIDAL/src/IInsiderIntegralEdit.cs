// 补齐：MELSALIN.IDAL.IInsiderIntegralEdit（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderIntegralEdit 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderIntegralEdit 数据访问接口
    /// </summary>
    public interface IInsiderIntegralEdit
    {
        /// <summary>
        /// EditID keys Exists, Delete and GetModel. Delete is void, so a caller can check Exists if
        /// it needs confirmation.
        /// </summary>
        bool Exists(string EditID);
        void Add(MELSALIN.Model.InsiderIntegralEdit model);
        void Update(MELSALIN.Model.InsiderIntegralEdit model);
        void Delete(string EditID);
        MELSALIN.Model.InsiderIntegralEdit GetModel(string EditID);
        /// <summary>
        /// Both query members accept strWhere, returning either a DataSet or typed
        /// InsiderIntegralEdit models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.InsiderIntegralEdit> GetList(string strWhere);
    }
}
