// 补齐：MELSALIN.IDAL.IWareCheck（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.WareCheck 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// WareCheck 数据访问接口
    /// </summary>
    public interface IWareCheck
    {
        /// <summary>
        /// Single-key access on the string WareCheckID; Add and Update pass the whole
        /// Model.WareCheck.
        /// </summary>
        bool Exists(string WareCheckID);
        void Add(MELSALIN.Model.WareCheck model);
        void Update(MELSALIN.Model.WareCheck model);
        void Delete(string WareCheckID);
        MELSALIN.Model.WareCheck GetModel(string WareCheckID);
        /// <summary>
        /// GetDataSet and GetList accept the same strWhere and return the matches as a DataSet or
        /// as typed models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.WareCheck> GetList(string strWhere);
    }
}
