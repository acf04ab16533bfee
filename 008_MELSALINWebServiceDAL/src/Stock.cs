/*
 * Forwards Stock operations to the Ware_dal web-service proxy under ConfigWebService and keeps no
 * state. Records can be found either by stockID or by a wareID and shopID pair, and each form has
 * its own remote call. Add and Update serialize the model to a string. GetModel deserializes the
 * reply directly. Every DataSet or list query, including the two shop-scoped ones, unzips the
 * reply before deserializing it. Reads cast with as, so a reply of another type returns null.
 */
using System.Data;
using System.Collections.Generic;
using System.Collections;
using MELSALIN.Common;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:Stock
    /// </summary>
    public class Stock : IStock
    {
        #region  成员方法

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string stockID)
        {
            return ConfigWebService.Ware_dal.Stock_Exists(stockID);
        }

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string wareID, string shopID)
        {
            // Checks existence by the ware and shop pair through the separate Stock_ExistsWare
            // call, not by the stock key.
            return ConfigWebService.Ware_dal.Stock_ExistsWare(wareID, shopID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.Stock model)
        {
            string strModel = Serialization.Serialize(model);
            ConfigWebService.Ware_dal.Stock_Add(strModel);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Stock model)
        {
            string strModel = Serialization.Serialize(model);
            ConfigWebService.Ware_dal.Stock_Update(strModel);
        }


        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string stockID)
        {
            ConfigWebService.Ware_dal.Stock_Delete(stockID);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Stock GetModel(string stockID)
        {
            string StrModel = ConfigWebService.Ware_dal.Stock_GetModel(stockID);
            // This path does not unzip; the model string is deserialized as received.
            return Serialization.DeSerialize(StrModel) as MELSALIN.Model.Stock;
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Stock GetModel(string wareID, string shopID)
        {
            // Looks up the record for a ware and shop pair through Stock_GetModelWare and follows
            // the same rule as the stockID overload: no unzip, and an as cast that yields null on
            // a type mismatch.
            string StrModel = ConfigWebService.Ware_dal.Stock_GetModelWare(wareID, shopID);
            return Serialization.DeSerialize(StrModel) as MELSALIN.Model.Stock;
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string StrDataSet = ConfigWebService.Ware_dal.Stock_GetDataSet(strWhere);
            // UnZip must come before DeSerialize, which needs the decompressed text.
            StrDataSet = StringPlus.UnZip(StrDataSet);
            return Serialization.DeSerialize(StrDataSet) as DataSet;
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllowStockInWareIDDataSet(string ShopID)
        {
            // Fetches a ShopID-scoped data set from Stock_GetAllowStockInWareIDDataSet. It is then
            // unzipped and deserialized in the same order as GetDataSet.
            string StrDataSet = ConfigWebService.Ware_dal.Stock_GetAllowStockInWareIDDataSet(ShopID);
            StrDataSet = StringPlus.UnZip(StrDataSet);
            return Serialization.DeSerialize(StrDataSet) as DataSet;
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllowStockOutWareIDDataSet(string ShopID)
        {
            // Same pattern as the stock-in query, but it goes through
            // Stock_GetAllowStockOutWareIDDataSet.
            string StrDataSet = ConfigWebService.Ware_dal.Stock_GetAllowStockOutWareIDDataSet(ShopID);
            StrDataSet = StringPlus.UnZip(StrDataSet);
            return Serialization.DeSerialize(StrDataSet) as DataSet;
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.Stock> GetList(string strWhere)
        {
            string StrList = ConfigWebService.Ware_dal.Stock_GetList(strWhere);
            // The compressed reply is expanded before it is cast to a list of Stock models.
            StrList = StringPlus.UnZip(StrList);
            return Serialization.DeSerialize(StrList) as IList<MELSALIN.Model.Stock>;
        }
        #endregion  成员方法
    }
}
