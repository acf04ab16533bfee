// 补齐：MELSALIN.IDAL.IRemind（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.Remind 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// Remind 数据访问接口
    /// </summary>
    public interface IRemind
    {
        /// <summary>
        /// Exists, Delete and GetModel share the ID key. Add and Update return void, so errors can
        /// reach callers only as exceptions.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.Remind model);
        void Update(MELSALIN.Model.Remind model);
        void Delete(string ID);
        MELSALIN.Model.Remind GetModel(string ID);
        /// <summary>
        /// GetDataSet and GetList take one filter string and differ only in whether the result is
        /// tables or Remind models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.Remind> GetList(string strWhere);
    }
}
