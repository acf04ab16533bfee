// 补齐：MELSALIN.IDAL.IFixedAssets（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.FixedAssets 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// FixedAssets 数据访问接口
    /// </summary>
    public interface IFixedAssets
    {
        /// <summary>
        /// Exists, Delete and GetModel key on an ID string. Delete is void, so its outcome is not
        /// returned.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.FixedAssets model);
        void Update(MELSALIN.Model.FixedAssets model);
        void Delete(string ID);
        MELSALIN.Model.FixedAssets GetModel(string ID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// GetList names its element type as Model.FixedAssets, the same type GetModel returns;
        /// GetDataSet takes the same strWhere argument.
        /// </summary>
        IList<Model.FixedAssets> GetList(string strWhere);
    }
}
