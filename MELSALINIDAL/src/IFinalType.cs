// 补齐：MELSALIN.IDAL.IFinalType（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.FinalType 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// FinalType 数据访问接口
    /// </summary>
    public interface IFinalType
    {
        /// <summary>
        /// FinalTypeID keys Exists, Delete and GetModel; Add and Update carry the key inside the
        /// FinalType model.
        /// </summary>
        bool Exists(string FinalTypeID);
        void Add(MELSALIN.Model.FinalType model);
        void Update(MELSALIN.Model.FinalType model);
        void Delete(string FinalTypeID);
        MELSALIN.Model.FinalType GetModel(string FinalTypeID);
        /// <summary>
        /// GetDataSet and GetList accept the same strWhere argument and return a DataSet or typed
        /// FinalType models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.FinalType> GetList(string strWhere);
    }
}
