// 补齐：MELSALIN.IDAL.IOutsideSendWare（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.OutsideSendWare 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// OutsideSendWare 数据访问接口
    /// </summary>
    public interface IOutsideSendWare
    {
        /// <summary>
        /// Exists, Delete and GetModel are all keyed by one ID string. Add and Update return void,
        /// so callers get no new key or row count back.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.OutsideSendWare model);
        void Update(MELSALIN.Model.OutsideSendWare model);
        void Delete(string ID);
        MELSALIN.Model.OutsideSendWare GetModel(string ID);
        /// <summary>
        /// Both readers take strWhere as a plain string: GetDataSet yields tables and GetList
        /// yields OutsideSendWare models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.OutsideSendWare> GetList(string strWhere);
    }
}
