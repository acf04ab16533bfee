using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.DALFactory;
using MELSALIN.IDAL;
using MELSALIN.Common;
using System.Collections;
using System.Data.SqlClient;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 用户权限
    /// </summary>
    public class UserPurview
    {
        /// <summary>
        /// User and store permissions; a record is identified by user and permission together.
        /// </summary>
        private readonly IUserPurview dal = DataAccess.CreateUserPurview();
        public UserPurview()
        { }
        #region  BasicMethod






        /// <summary>
        /// 是否存在该记录
        /// </summary>
        /// <param name="UserID">用户编号</param>
        /// <param name="PurviewID">权限编号</param>
        /// <returns>布尔值</returns>
        public bool Exists(string UserID, string PurviewID)
        {
            // Checks one permission for one user.
            return dal.Exists(UserID, PurviewID);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.UserPurview model)
        {
            dal.Add(model);
        }



        /// <summary>
        /// 删除一条数据
        /// </summary>
        /// <param name="UserID"></param>
        /// <param name="PurviewID"></param>
        public void DeleteUser(string UserID,string PurviewID)
        {
            // Removes one permission from one user.
            dal.DeleteUser(UserID,PurviewID);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        /// <param name="ShopID"></param>
        /// <param name="PurviewID"></param>
        public void DeleteShop(string ShopID, string PurviewID)
        {
            // Removes a permission by store instead of by user.
            dal.DeleteShop(ShopID, PurviewID);
        }


        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据列表(按用户)
        /// </summary>
        public IList<MELSALIN.Model.UserPurview> GetList(string UserID)
        {
            // Despite the general name, the argument is a user ID, not a filter clause.
            return dal.GetList(String.Format("UserID ='{0}'", SqlText.Escape(UserID)));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public IList<MELSALIN.Model.UserPurview> GetAllList()
        {
            // Passes "" as the filter clause, so this returns all rows.
            return dal.GetList("");
        }


        #endregion  BasicMethod
    }
}
