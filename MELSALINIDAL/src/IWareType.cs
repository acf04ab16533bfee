// 补齐：MELSALIN.IDAL.IWareType（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.WareType 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// WareType 数据访问接口
    /// </summary>
    public interface IWareType
    {
        /// <summary>
        /// Keyed by the string WareTypeID; Add and Update take a complete Model.WareType.
        /// </summary>
        bool Exists(string WareTypeID);
        void Add(MELSALIN.Model.WareType model);
        void Update(MELSALIN.Model.WareType model);
        void Delete(string WareTypeID);
        MELSALIN.Model.WareType GetModel(string WareTypeID);
        /// <summary>
        /// GetDataSet and GetList take one strWhere and return either a DataSet or a list of
        /// Model.WareType.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.WareType> GetList(string strWhere);
    }
}
