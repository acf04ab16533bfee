// 补齐：MELSALIN.IDAL.IUserPurview（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.UserPurview 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// UserPurview 数据访问接口
    /// </summary>
    public interface IUserPurview
    {
        /// <summary>
        /// A record here is addressed by a pair of IDs, so Exists needs both, and the interface has
        /// no Update or GetModel.
        /// </summary>
        bool Exists(string UserID,string PurviewID);
        void Add(MELSALIN.Model.UserPurview model);
        /// <summary>
        /// DeleteUser pairs the PurviewID with a UserID, while DeleteShop pairs it with a ShopID
        /// instead.
        /// </summary>
        void DeleteUser(string UserID,string PurviewID );
        void DeleteShop(string ShopID, string PurviewID);
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.UserPurview> GetList(string strWhere);
    }
}
