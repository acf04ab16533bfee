// 补齐：MELSALIN.IDAL.IShop（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.Shop 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// Shop 数据访问接口
    /// </summary>
    public interface IShop
    {
        /// <summary>
        /// ShopID is the key for Exists, Delete and GetModel. Exists returns only a bool.
        /// </summary>
        bool Exists(string ShopID);
        void Add(MELSALIN.Model.Shop model);
        void Update(MELSALIN.Model.Shop model);
        void Delete(string ShopID);
        MELSALIN.Model.Shop GetModel(string ShopID);
        /// <summary>
        /// GetDataSet and GetList accept the same filter string and return untyped tables or typed
        /// Shop models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.Shop> GetList(string strWhere);
    }
}
