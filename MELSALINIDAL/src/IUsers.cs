// 补齐：MELSALIN.IDAL.IUsers（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.Users 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// Users 数据访问接口
    /// </summary>
    public interface IUsers
    {
        /// <summary>
        /// Keyed by the string UserID throughout; Add and Update take a full Model.Users.
        /// </summary>
        bool Exists(string UserID);
        void Add(MELSALIN.Model.Users model);
        void Update(MELSALIN.Model.Users model);
        void Delete(string UserID);
        MELSALIN.Model.Users GetModel(string UserID);
        /// <summary>
        /// GetDataSet and GetList share one strWhere argument and differ only in the shape of their
        /// result.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<Model.Users> GetList(string strWhere);
    }
}
