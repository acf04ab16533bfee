/*
 * Implements IRemind over the System_dal member of ConfigWebService, which UserPurview also uses.
 * Each method makes one service call and holds no state between calls. Models are sent as strings
 * made by Serialization.Serialize, and replies are rebuilt with DeSerialize plus a cast.
 * StringPlus.UnZip is applied first for GetDataSet and GetList but not for GetModel.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.IDAL;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:Remind
	/// </summary>
	public class Remind:IRemind
	{
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            return ConfigWebService.System_dal.Remind_Exists(ID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.Remind model)
        {
            string strModel = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.System_dal.Remind_Add(strModel);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Remind model)
        {
            string strModel = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.System_dal.Remind_Update(strModel);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {
            // Delete returns nothing, so a caller cannot learn here whether a row was removed;
            // Insider.Delete returns the service's bool instead.
            ConfigWebService.System_dal.Remind_Delete(ID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Remind GetModel(string ID)
        {
            string str = ConfigWebService.System_dal.Remind_GetModel(ID);
            // There is no UnZip step here: the single-model reply goes straight to DeSerialize,
            // and the cast must match its type.
            return (MELSALIN.Model.Remind)MELSALIN.Common.Serialization.DeSerialize(str);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string str = ConfigWebService.System_dal.Remind_GetDataSet(strWhere);
            str = MELSALIN.Common.StringPlus.UnZip(str);
            return (DataSet)MELSALIN.Common.Serialization.DeSerialize(str);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.Remind> GetList(string strWhere)
        {
            string str = ConfigWebService.System_dal.Remind_GetList(strWhere);
            // As in GetDataSet, the reply is unzipped before DeSerialize, and the result is cast
            // to IList<Remind>.
            str = MELSALIN.Common.StringPlus.UnZip(str);
            return (IList<MELSALIN.Model.Remind>)MELSALIN.Common.Serialization.DeSerialize(str);
        }

        #endregion  BasicMethod

        #region  ExtensionMethod

        #endregion  ExtensionMethod
	}
}
