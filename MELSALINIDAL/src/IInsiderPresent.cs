// 补齐：MELSALIN.IDAL.IInsiderPresent（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderPresent 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderPresent 数据访问接口
    /// </summary>
    public interface IInsiderPresent
    {
        /// <summary>
        /// Exists, Delete and GetModel share one string key, PresentID. Add and Update take the
        /// whole model and return nothing, so a failure can reach callers only as an exception.
        /// </summary>
        bool Exists(string PresentID);
        void Add(MELSALIN.Model.InsiderPresent model);
        void Update(MELSALIN.Model.InsiderPresent model);
        void Delete(string PresentID);
        MELSALIN.Model.InsiderPresent GetModel(string PresentID);
        /// <summary>
        /// This interface fixes no format for strWhere, so callers and implementers must agree on
        /// it.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.InsiderPresent> GetList(string strWhere);
    }
}
