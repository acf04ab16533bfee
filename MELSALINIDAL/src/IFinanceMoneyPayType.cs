// 补齐：MELSALIN.IDAL.IFinanceMoneyPayType（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.FinanceMoneyPayType 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// FinanceMoneyPayType 数据访问接口
    /// </summary>
    public interface IFinanceMoneyPayType
    {
        /// <summary>
        /// Exists, Delete and GetModel key on TypeID, while Add and Update take the full
        /// FinanceMoneyPayType model.
        /// </summary>
        bool Exists(string TypeID);
        void Add(MELSALIN.Model.FinanceMoneyPayType model);
        void Update(MELSALIN.Model.FinanceMoneyPayType model);
        void Delete(string TypeID);
        MELSALIN.Model.FinanceMoneyPayType GetModel(string TypeID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// GetList refers to its element type as Model.FinanceMoneyPayType, the same type GetModel
        /// returns under its full MELSALIN.Model name.
        /// </summary>
        IList<Model.FinanceMoneyPayType> GetList(string strWhere);
    }
}
