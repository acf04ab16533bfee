// 补齐：MELSALIN.IDAL.ITakeGoodType（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.TakeGoodType 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// TakeGoodType 数据访问接口
    /// </summary>
    public interface ITakeGoodType
    {
        /// <summary>
        /// Every keyed member takes the string TakeTypeID directly, while Add and Update take a
        /// whole Model.TakeGoodType instead.
        /// </summary>
        bool Exists(string TakeTypeID);
        void Add(MELSALIN.Model.TakeGoodType model);
        void Update(MELSALIN.Model.TakeGoodType model);
        void Delete(string TakeTypeID);
        MELSALIN.Model.TakeGoodType GetModel(string TakeTypeID);
        /// <summary>
        /// GetDataSet and GetList take the same strWhere string; one returns a DataSet, the other a
        /// list of typed models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.TakeGoodType> GetList(string strWhere);
    }
}
