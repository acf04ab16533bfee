// 补齐：MELSALIN.IDAL.IWareAblum（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.WareAblum 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// WareAblum 数据访问接口
    /// </summary>
    public interface IWareAblum
    {
        /// <summary>
        /// The one-argument overloads of Exists, Delete and GetModel take ID; the two-argument ones
        /// take AblumID together with ShopID.
        /// </summary>
        bool Exists(string ID);
        bool Exists(string AblumID,string ShopID);
        void Add(MELSALIN.Model.WareAblum model);
        void Update(MELSALIN.Model.WareAblum model);
        void Delete(string ID);
        void Delete(string AblumID, string ShopID);
        MELSALIN.Model.WareAblum GetModel(string ID);
        MELSALIN.Model.WareAblum GetModel(string AblumID, string ShopID);
        /// <summary>
        /// Both query methods take one strWhere string: GetDataSet returns the rows as a DataSet,
        /// and GetList returns them as a list of Model.WareAblum.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.WareAblum> GetList(string strWhere);
    }
}
