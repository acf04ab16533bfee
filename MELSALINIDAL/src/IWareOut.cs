// 补齐：MELSALIN.IDAL.IWareOut（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.WareOut 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// WareOut 数据访问接口
    /// </summary>
    public interface IWareOut
    {
        /// <summary>
        /// All keyed members use the string WareOutID; Add and Update take a full Model.WareOut.
        /// </summary>
        bool Exists(string WareOutID);
        void Add(MELSALIN.Model.WareOut model);
        void Update(MELSALIN.Model.WareOut model);
        void Delete(string WareOutID);
        MELSALIN.Model.WareOut GetModel(string WareOutID);
        /// <summary>
        /// GetDataSet returns the strWhere matches as a DataSet, and GetList returns them as typed
        /// models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.WareOut> GetList(string strWhere);
    }
}
