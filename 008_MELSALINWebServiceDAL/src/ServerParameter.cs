/*
 * Reads and updates the single system parameter record, and queries the server time and disk ID,
 * through the shared System service proxy in ConfigWebService. The model travels serialized as a
 * string. The DateTime and string results come back as the service returns them.
 */
using System;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:系统参数表
	/// </summary>
	public class ServerParameter:IServerParameter
	{
		public ServerParameter()
		{}

        #region  ExtensionMethod
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.ServerParameter model)
        {
            // The model is serialized to text before the call, because the service takes the
            // record as a string.
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.System_dal.ServerParameter_Update(s_model);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.ServerParameter GetModel()
        {
            // GetModel takes no key, so the service returns its one record. The reply is
            // deserialized without unzipping.
            string s_model = ConfigWebService.System_dal.ServerParameter_GetModel();
            return (MELSALIN.Model.ServerParameter)Common.Serialization.DeSerialize(s_model);
        }

        /// <summary>
        /// 得到服务器时间
        /// </summary>
        public DateTime GetServerDateTime()
        {
            return ConfigWebService.System_dal.ServerParameter_GetServerDateTime();
        }

        /// <summary>
        /// 得到服务器硬盘ID
        /// </summary>
        public string GetServerDiskID()
        {
            return ConfigWebService.System_dal.ServerParameter_GetServerDiskID();
        }
        #endregion  ExtensionMethod
    }
}
