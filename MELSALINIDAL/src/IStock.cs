// 补齐：MELSALIN.IDAL.IStock（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.Stock 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// Stock 数据访问接口
    /// </summary>
    public interface IStock
    {
        /// <summary>
        /// Exists has two overloads chosen by argument count: one takes a StockID, the other a
        /// WareID and ShopID pair.
        /// </summary>
        bool Exists(string StockID);
        bool Exists(string WareID,string ShopID);
        void Add(MELSALIN.Model.Stock model);
        void Update(MELSALIN.Model.Stock model);
        void Delete(string StockID);
        MELSALIN.Model.Stock GetModel(string StockID);
        /// <summary>
        /// GetModel mirrors the Exists overloads, so a stock record can be read either by StockID
        /// or by WareID plus ShopID.
        /// </summary>
        MELSALIN.Model.Stock GetModel(string WareID, string ShopID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// GetAllowStockInWareIDDataSet and GetAllowStockOutWareIDDataSet take only a ShopID, not a
        /// filter string.
        /// </summary>
        DataSet GetAllowStockInWareIDDataSet(string ShopID);
        DataSet GetAllowStockOutWareIDDataSet(string ShopID);
        IList<MELSALIN.Model.Stock> GetList(string strWhere);
    }
}
