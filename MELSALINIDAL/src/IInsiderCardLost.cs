// 补齐：MELSALIN.IDAL.IInsiderCardLost（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderCardLost 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderCardLost 数据访问接口
    /// </summary>
    public interface IInsiderCardLost
    {
        /// <summary>
        /// LostID keys Exists, Delete and GetModel, while Add and Update carry it inside the
        /// InsiderCardLost model.
        /// </summary>
        bool Exists(string LostID);
        void Add(MELSALIN.Model.InsiderCardLost model);
        void Update(MELSALIN.Model.InsiderCardLost model);
        void Delete(string LostID);
        MELSALIN.Model.InsiderCardLost GetModel(string LostID);
        /// <summary>
        /// The query pair shares strWhere; GetDataSet yields a DataSet, and GetList yields typed
        /// InsiderCardLost models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.InsiderCardLost> GetList(string strWhere);
    }
}
