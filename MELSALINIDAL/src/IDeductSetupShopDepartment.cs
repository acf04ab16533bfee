// 补齐：MELSALIN.IDAL.IDeductSetupShopDepartment（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.DeductSetupShopDepartment 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// DeductSetupShopDepartment 数据访问接口
    /// </summary>
    public interface IDeductSetupShopDepartment
    {
        /// <summary>
        /// Exists, Delete and GetModel are keyed by DeductID, while Add and Update carry their key
        /// inside the DeductSetupShopDepartment model they receive.
        /// </summary>
        bool Exists(string DeductID);
        void Add(MELSALIN.Model.DeductSetupShopDepartment model);
        void Update(MELSALIN.Model.DeductSetupShopDepartment model);
        void Delete(string DeductID);
        MELSALIN.Model.DeductSetupShopDepartment GetModel(string DeductID);
        /// <summary>
        /// The two query members share the strWhere argument type; GetDataSet returns an untyped
        /// DataSet, and GetList returns the matching rows as DeductSetupShopDepartment models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.DeductSetupShopDepartment> GetList(string strWhere);
    }
}
