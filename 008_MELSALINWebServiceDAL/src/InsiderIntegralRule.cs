/*
 * Forwards reads and writes of points rule records to the shared Insider service proxy in
 * ConfigWebService. Add and Update serialize the model to a string before sending it. GetModel
 * deserializes its reply directly, while GetDataSet and GetList unzip the reply first. Exists and
 * Delete send the key iD unchanged and keep nothing between calls.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:业主积分设置
    /// </summary>
    public class InsiderIntegralRule : IInsiderIntegralRule
    {

        #region  ExtensionMethod
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string iD)
        {
            // The key is passed through as given, and the boolean comes straight back.
            return ConfigWebService.Insider_dal.InsiderIntegralRule_Exists(iD);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderIntegralRule model)
        {
            // The model is turned into a string because the service method accepts the record only
            // as text.
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderIntegralRule_Add(s_model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderIntegralRule model)
        {
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderIntegralRule_Update(s_model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string iD)
        {
            ConfigWebService.Insider_dal.InsiderIntegralRule_Delete(iD);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.InsiderIntegralRule GetModel(string iD)
        {
            // No UnZip is applied to single-record replies, unlike the list methods.
            string s_model = ConfigWebService.Insider_dal.InsiderIntegralRule_GetModel(iD);
            return (MELSALIN.Model.InsiderIntegralRule)Common.Serialization.DeSerialize(s_model);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere goes to the service unchanged. The reply is compressed, so it must be
            // unzipped before deserializing.
            string s_dataset = ConfigWebService.Insider_dal.InsiderIntegralRule_GetDataSet(strWhere);
            s_dataset = Common.StringPlus.UnZip(s_dataset);
            return (DataSet)Common.Serialization.DeSerialize(s_dataset);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderIntegralRule> GetList(string strWhere)
        {
            // The unzipped text must deserialize to an IList of InsiderIntegralRule, or the cast
            // throws InvalidCastException.
            string s_result = ConfigWebService.Insider_dal.InsiderIntegralRule_GetList(strWhere);
            s_result = Common.StringPlus.UnZip(s_result);
            return (IList<MELSALIN.Model.InsiderIntegralRule>)Common.Serialization.DeSerialize(s_result);
        }
        #endregion  ExtensionMethod
    }
}
