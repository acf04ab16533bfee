// 补齐：MELSALIN.IDAL.IShootOutPhoto（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.ShootOutPhoto 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// ShootOutPhoto 数据访问接口
    /// </summary>
    public interface IShootOutPhoto
    {
        /// <summary>
        /// Exists, Delete and GetModel are keyed by one ID string. Add and Update return nothing to
        /// the caller.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.ShootOutPhoto model);
        void Update(MELSALIN.Model.ShootOutPhoto model);
        void Delete(string ID);
        MELSALIN.Model.ShootOutPhoto GetModel(string ID);
        /// <summary>
        /// The strWhere string is passed to both readers, which return tables or a list of
        /// ShootOutPhoto models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.ShootOutPhoto> GetList(string strWhere);
    }
}
