/*
 * Forwards Users operations, keyed by UsersID, to the System_dal web-service proxy under
 * ConfigWebService and keeps no state. Models are serialized to strings before Add and Update.
 * Replies are deserialized and cast with as, so an unexpected type gives null. Only the DataSet
 * and list replies are unzipped, always before they are deserialized.
 */
using System.Data;
using System.Collections.Generic;
using System.Collections;
using MELSALIN.Common;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:Users
    /// </summary>
    public class Users : IUsers
    {
        public Users()
        { }
		#region  成员方法

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string UsersID)
		{
            return ConfigWebService.System_dal.Users_Exists(UsersID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Users model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.System_dal.Users_Add(strModel);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Users model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.System_dal.Users_Update(strModel);
		}


		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string UsersID)
		{
            ConfigWebService.System_dal.Users_Delete(UsersID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Users GetModel(string UsersID)
		{
            string strModel = ConfigWebService.System_dal.Users_GetModel(UsersID);
            // No unzip on this path; the model string is deserialized directly.
            return Serialization.DeSerialize(strModel) as MELSALIN.Model.Users;
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string strDataSet = ConfigWebService.System_dal.Users_GetDataSet(strWhere);
            // Must run before DeSerialize, which expects the decompressed text.
            strDataSet = StringPlus.UnZip(strDataSet);
            return Serialization.DeSerialize(strDataSet) as DataSet;
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.Users> GetList(string strWhere)
		{
            // The where-text goes to the remote call unchanged.
            string strList = ConfigWebService.System_dal.Users_GetList(strWhere);
            strList = StringPlus.UnZip(strList);
            return Serialization.DeSerialize(strList) as IList<MELSALIN.Model.Users>;
		}
		#endregion  成员方法
    }
}
