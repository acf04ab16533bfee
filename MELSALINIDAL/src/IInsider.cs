// 补齐：MELSALIN.IDAL.IInsider（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.Insider 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// Insider 数据访问接口
    /// </summary>
    public interface IInsider
    {
        /// <summary>
        /// GetMaxID takes both a ShopID and an InsiderStart string and returns a string, so its
        /// result is an ID value and not a number.
        /// </summary>
        string GetMaxID(string ShopID,string InsiderStart);
        bool Exists(string InsiderID);
        void Add(MELSALIN.Model.Insider model);
        void Update(MELSALIN.Model.Insider model);
        /// <summary>
        /// UpdateID takes the old and the new InsiderID, which lets a record's key change without
        /// passing a model; Update instead takes the whole Insider model.
        /// </summary>
        void UpdateID(string OldInsiderID,string NewInsiderID);
        /// <summary>
        /// Delete returns a bool, one of the few in these interfaces to report its outcome.
        /// </summary>
        bool Delete(string InsiderID);
        MELSALIN.Model.Insider GetModel(string insiderID);
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.Insider> GetList(string strWhere);
    }
}
