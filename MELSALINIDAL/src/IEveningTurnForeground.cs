// 补齐：MELSALIN.IDAL.IEveningTurnForeground（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.EveningTurnForeground 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// EveningTurnForeground 数据访问接口
    /// </summary>
    public interface IEveningTurnForeground
    {
        /// <summary>
        /// Exists, Delete and GetModel key on an ID string. Delete is void, so a caller can check
        /// Exists if it needs to know that a row was there.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.EveningTurnForeground model);
        void Update(MELSALIN.Model.EveningTurnForeground model);
        void Delete(string ID);
        MELSALIN.Model.EveningTurnForeground GetModel(string ID);
        /// <summary>
        /// The two queries take one strWhere string and differ only in returning a DataSet or a
        /// list of EveningTurnForeground models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.EveningTurnForeground> GetList(string strWhere);
    }
}
