// 补齐：MELSALIN.IDAL.IInsiderCardCatalog（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderCardCatalog 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderCardCatalog 数据访问接口
    /// </summary>
    public interface IInsiderCardCatalog
    {
        /// <summary>
        /// CardCatalogID keys Exists, Delete and GetModel; Add and Update receive the key inside
        /// the InsiderCardCatalog model.
        /// </summary>
        bool Exists(string CardCatalogID);
        void Add(MELSALIN.Model.InsiderCardCatalog model);
        void Update(MELSALIN.Model.InsiderCardCatalog model);
        void Delete(string CardCatalogID);
        MELSALIN.Model.InsiderCardCatalog GetModel(string CardCatalogID);
        /// <summary>
        /// Both queries take one strWhere string; GetDataSet returns a DataSet, and GetList returns
        /// a list of InsiderCardCatalog models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.InsiderCardCatalog> GetList(string strWhere);
    }
}
