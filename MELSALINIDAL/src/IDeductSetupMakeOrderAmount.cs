// 补齐：MELSALIN.IDAL.IDeductSetupMakeOrderAmount（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.DeductSetupMakeOrderAmount 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// DeductSetupMakeOrderAmount 数据访问接口
    /// </summary>
    public interface IDeductSetupMakeOrderAmount
    {
        /// <summary>
        /// Exists and GetModel take a DeductID, while Delete takes a parameter named ShopID, so a
        /// single string does not serve as the key for all three.
        /// </summary>
        bool Exists(string DeductID);
        void Add(MELSALIN.Model.DeductSetupMakeOrderAmount model);
        void Update(MELSALIN.Model.DeductSetupMakeOrderAmount model);
        void Delete(string ShopID);
        MELSALIN.Model.DeductSetupMakeOrderAmount GetModel(string DeductID);
        /// <summary>
        /// GetDataSet and GetList accept one strWhere string each and differ only in return shape,
        /// a DataSet versus a list of DeductSetupMakeOrderAmount models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.DeductSetupMakeOrderAmount> GetList(string strWhere);
    }
}
