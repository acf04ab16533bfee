// 补齐：MELSALIN.IDAL.IInsiderAttachCard（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderAttachCard 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderAttachCard 数据访问接口
    /// </summary>
    public interface IInsiderAttachCard
    {
        /// <summary>
        /// AttachCardID is the key for Exists, Delete and GetModel. Delete is void, so callers get
        /// no result from it.
        /// </summary>
        bool Exists(string AttachCardID);
        void Add(MELSALIN.Model.InsiderAttachCard model);
        void Update(MELSALIN.Model.InsiderAttachCard model);
        void Delete(string AttachCardID);
        MELSALIN.Model.InsiderAttachCard GetModel(string AttachCardID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// GetList refers to Model.InsiderAttachCard, the same type GetModel returns, and takes the
        /// same strWhere argument as GetDataSet.
        /// </summary>
        IList<Model.InsiderAttachCard> GetList(string strWhere);
    }
}
