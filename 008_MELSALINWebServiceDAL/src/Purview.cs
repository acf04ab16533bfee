/*
 * Forwards permission records to the shared System service proxy in ConfigWebService. Add and
 * Update serialize the model to a string. GetModel deserializes its reply as is, while GetDataSet
 * and GetList unzip the reply first. Exists and Delete send the PurviewID straight through.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:Purview
    /// </summary>
    public class Purview : IPurview
    {
        /// <summary>
        /// There is no state to set up, because every call goes through the shared proxy.
        /// </summary>
        public Purview()
        { }

        #region  ExtensionMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string PurviewID)
        {
            // The boolean is returned unchanged from the service.
            return ConfigWebService.System_dal.Purview_Exists(PurviewID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.Purview model)
        {
            // The service accepts the model only as text, so it is serialized first; Update does
            // the same.
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.System_dal.Purview_Add(s_model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Purview model)
        {
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.System_dal.Purview_Update(s_model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string PurviewID)
        {
            ConfigWebService.System_dal.Purview_Delete(PurviewID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Purview GetModel(string PurviewID)
        {
            // Single-record replies are deserialized directly, without UnZip.
            string s_model = ConfigWebService.System_dal.Purview_GetModel(PurviewID);
            return (MELSALIN.Model.Purview)Common.Serialization.DeSerialize(s_model);
        }

        /// <summary>
        /// 获得数据列表dataset
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere is sent as given. The compressed reply is unzipped, then cast to DataSet.
            string s_dataset = ConfigWebService.System_dal.Purview_GetDataSet(strWhere);
            s_dataset = Common.StringPlus.UnZip(s_dataset);
            return (DataSet)Common.Serialization.DeSerialize(s_dataset);
        }

        /// <summary>
        /// 获得数据列表List
        /// </summary>
        public IList<MELSALIN.Model.Purview> GetList(string strWhere)
        {
            // The unzipped reply must deserialize to an IList of Purview, or the cast throws
            // InvalidCastException.
            string s_result = ConfigWebService.System_dal.Purview_GetList(strWhere);
            s_result = Common.StringPlus.UnZip(s_result);
            return (IList<MELSALIN.Model.Purview>)Common.Serialization.DeSerialize(s_result);
        }
        #endregion  ExtensionMethod
    }
}
