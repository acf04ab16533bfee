// 补齐：MELSALIN.IDAL.IEditPicType（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.EditPicType 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// EditPicType 数据访问接口
    /// </summary>
    public interface IEditPicType
    {
        /// <summary>
        /// Exists, Delete and GetModel take the same EditPicTypeID string. Add and Update take the
        /// full EditPicType model instead of a separate key.
        /// </summary>
        bool Exists(string EditPicTypeID);
        void Add(MELSALIN.Model.EditPicType model);
        void Update(MELSALIN.Model.EditPicType model);
        void Delete(string EditPicTypeID);
        MELSALIN.Model.EditPicType GetModel(string EditPicTypeID);
        /// <summary>
        /// GetDataSet and GetList both take strWhere and differ only in returning a DataSet or a
        /// list of EditPicType models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.EditPicType> GetList(string strWhere);
    }
}
