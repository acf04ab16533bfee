// 补齐：MELSALIN.IDAL.IWare（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.Ware 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// Ware 数据访问接口
    /// </summary>
    public interface IWare
    {
        /// <summary>
        /// Exists, Delete and GetModel each have two overloads: one keyed by the single ID, the
        /// other by WareID and ShopID together.
        /// </summary>
        bool Exists(string ID);
        bool Exists(string WareID, string ShopID);
        void Add(MELSALIN.Model.Ware model);
        void Update(MELSALIN.Model.Ware model);
        void Delete(string ID);
        void Delete(string WareID, string ShopID);
        MELSALIN.Model.Ware GetModel(string ID);
        MELSALIN.Model.Ware GetModel(string WareID, string ShopID);
        /// <summary>
        /// The same strWhere feeds GetDataSet and GetList; only the result type differs.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<Model.Ware> GetList(string strWhere);
    }
}
