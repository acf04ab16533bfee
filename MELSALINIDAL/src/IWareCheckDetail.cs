// 补齐：MELSALIN.IDAL.IWareCheckDetail（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.WareCheckDetail 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// WareCheckDetail 数据访问接口
    /// </summary>
    public interface IWareCheckDetail
    {
        /// <summary>
        /// Exists and GetModel, like Delete, take a WareCheckDetailID, and Add and Update take a
        /// whole Model.WareCheckDetail.
        /// </summary>
        bool Exists(string WareCheckDetailID);
        void Add(MELSALIN.Model.WareCheckDetail model);
        void Update(MELSALIN.Model.WareCheckDetail model);
        void Delete(string WareCheckDetailID);
        MELSALIN.Model.WareCheckDetail GetModel(string WareCheckDetailID);
        /// <summary>
        /// strWhere is the only argument of both queries; GetList gives typed models and GetDataSet
        /// a DataSet.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.WareCheckDetail> GetList(string strWhere);
    }
}
