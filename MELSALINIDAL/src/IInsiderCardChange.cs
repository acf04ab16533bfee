// 补齐：MELSALIN.IDAL.IInsiderCardChange（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderCardChange 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderCardChange 数据访问接口
    /// </summary>
    public interface IInsiderCardChange
    {
        /// <summary>
        /// ChangeID is the shared key for Exists, Delete and GetModel. Delete returns nothing, so a
        /// caller can check Exists when it needs to know.
        /// </summary>
        bool Exists(string ChangeID);
        void Add(MELSALIN.Model.InsiderCardChange model);
        void Update(MELSALIN.Model.InsiderCardChange model);
        void Delete(string ChangeID);
        MELSALIN.Model.InsiderCardChange GetModel(string ChangeID);
        /// <summary>
        /// GetDataSet and GetList differ only in return shape, a DataSet or InsiderCardChange
        /// models, for the same strWhere argument.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.InsiderCardChange> GetList(string strWhere);
    }
}
