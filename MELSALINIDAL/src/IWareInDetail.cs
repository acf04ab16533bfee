// 补齐：MELSALIN.IDAL.IWareInDetail（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.WareInDetail 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// WareInDetail 数据访问接口
    /// </summary>
    public interface IWareInDetail
    {
        /// <summary>
        /// Exists and GetModel take a WareInDetailID, and Add and Update take a whole
        /// Model.WareInDetail.
        /// </summary>
        bool Exists(string WareInDetailID);
        void Add(MELSALIN.Model.WareInDetail model);
        void Update(MELSALIN.Model.WareInDetail model);
        /// <summary>
        /// Delete's parameter is named WareInID, not WareInDetailID as in Exists and GetModel.
        /// </summary>
        void Delete(string WareInID);
        MELSALIN.Model.WareInDetail GetModel(string WareInDetailID);
        /// <summary>
        /// GetDataSet and GetList share the strWhere argument and differ in result type.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.WareInDetail> GetList(string strWhere);
    }
}
