// 补齐：MELSALIN.IDAL.IWareOutDetail（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.WareOutDetail 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// WareOutDetail 数据访问接口
    /// </summary>
    public interface IWareOutDetail
    {
        /// <summary>
        /// Exists and GetModel take a WareOutDetailID, and Add and Update take a whole
        /// Model.WareOutDetail.
        /// </summary>
        bool Exists(string WareOutDetailID);
        void Add(MELSALIN.Model.WareOutDetail model);
        void Update(MELSALIN.Model.WareOutDetail model);
        /// <summary>
        /// Delete's parameter is named WareOutID, unlike the WareOutDetailID taken by Exists and
        /// GetModel.
        /// </summary>
        void Delete(string WareOutID);
        MELSALIN.Model.WareOutDetail GetModel(string WareOutDetailID);
        /// <summary>
        /// Both queries take the same strWhere; only the returned shape differs.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.WareOutDetail> GetList(string strWhere);
    }
}
