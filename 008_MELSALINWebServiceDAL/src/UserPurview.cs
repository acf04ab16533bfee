/*
 * Implements IUserPurview through the System_dal member of ConfigWebService, using a pair of IDs
 * rather than a single ID. It offers Add, Exists, two deletes and two queries, but no Update or
 * GetModel. Add serializes the model to a string before sending it. GetList unzips and
 * deserializes its reply.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.IDAL;


namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:UserPurview
    /// </summary>
    public class UserPurview : IUserPurview
    {
        public UserPurview()
		{}
        #region  BasicMethod
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string UserID, string PurviewID)
        {
            // Both IDs are sent together, so the check is against the pair rather than either ID
            // alone.
            return ConfigWebService.System_dal.UserPurview_Exists(UserID,PurviewID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.UserPurview model)
        {
            string strModel = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.System_dal.UserPurview_Add(strModel);
        }
      
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void DeleteUser(string UserID, string PurviewID)
        {
            ConfigWebService.System_dal.UserPurview_DeleteUser(UserID, PurviewID);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void DeleteShop(string ShopID, string PurviewID)
        {
            // Takes a ShopID in place of a UserID; otherwise it is called the same way as
            // DeleteUser.
            ConfigWebService.System_dal.UserPurview_DeleteShop(ShopID, PurviewID);
        }


        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // The service's DataSet is returned directly, with no UnZip or DeSerialize step,
            // unlike GetDataSet in the other classes.
            return ConfigWebService.System_dal.UserPurview_GetDataSet(strWhere);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.UserPurview> GetList(string strWhere)
        {
            string str = ConfigWebService.System_dal.UserPurview_GetList(strWhere);
            str = MELSALIN.Common.StringPlus.UnZip(str);
            return (IList<MELSALIN.Model.UserPurview>)MELSALIN.Common.Serialization.DeSerialize(str);
        }

        #endregion  BasicMethod

        #region  ExtensionMethod

        #endregion  ExtensionMethod
    }
}
