// 补齐：MELSALIN.IDAL.IDeductSetupDesignerAndArt（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.DeductSetupDesignerAndArt 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// DeductSetupDesignerAndArt 数据访问接口
    /// </summary>
    public interface IDeductSetupDesignerAndArt
    {
        /// <summary>
        /// Exists, Delete and GetModel share one DeductID string key. Delete returns nothing, so a
        /// caller that needs to know whether the row was present can ask Exists first.
        /// </summary>
        bool Exists(string DeductID);
        void Add(MELSALIN.Model.DeductSetupDesignerAndArt model);
        void Update(MELSALIN.Model.DeductSetupDesignerAndArt model);
        void Delete(string DeductID);
        MELSALIN.Model.DeductSetupDesignerAndArt GetModel(string DeductID);
        /// <summary>
        /// Both query members accept the same strWhere string; GetDataSet hands back a DataSet,
        /// GetList a list of typed DeductSetupDesignerAndArt models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.DeductSetupDesignerAndArt> GetList(string strWhere);
    }
}
