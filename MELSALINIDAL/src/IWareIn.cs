// 补齐：MELSALIN.IDAL.IWareIn（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.WareIn 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// WareIn 数据访问接口
    /// </summary>
    public interface IWareIn
    {
        /// <summary>
        /// Keyed by the string WareInID; Add and Update hand over a complete Model.WareIn.
        /// </summary>
        bool Exists(string WareInID);
        void Add(MELSALIN.Model.WareIn model);
        void Update(MELSALIN.Model.WareIn model);
        void Delete(string WareInID);
        MELSALIN.Model.WareIn GetModel(string WareInID);
        /// <summary>
        /// The two queries take one strWhere each and return a DataSet or a typed list.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<Model.WareIn> GetList(string strWhere);
    }
}
