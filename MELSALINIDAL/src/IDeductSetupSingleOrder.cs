// 补齐：MELSALIN.IDAL.IDeductSetupSingleOrder（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.DeductSetupSingleOrder 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// DeductSetupSingleOrder 数据访问接口
    /// </summary>
    public interface IDeductSetupSingleOrder
    {
        /// <summary>
        /// DeductID is the single key for Exists, Delete and GetModel. Delete is void, so its
        /// outcome cannot be read from a return value.
        /// </summary>
        bool Exists(string DeductID);
        void Add(MELSALIN.Model.DeductSetupSingleOrder model);
        void Update(MELSALIN.Model.DeductSetupSingleOrder model);
        void Delete(string DeductID);
        MELSALIN.Model.DeductSetupSingleOrder GetModel(string DeductID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// GetList names its element type through the shorter Model.DeductSetupSingleOrder path,
        /// which resolves to the same type GetModel returns.
        /// </summary>
        IList<Model.DeductSetupSingleOrder> GetList(string strWhere);
    }
}
