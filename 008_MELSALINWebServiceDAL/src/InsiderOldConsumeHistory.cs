/*
 * Forwards member consumption history records to the shared Insider service proxy in
 * ConfigWebService. Writes send the model as a serialized string. GetModel deserializes its reply
 * directly, and GetDataSet and GetList first expand their compressed reply with
 * Common.StringPlus.UnZip. Each method is a single remote call, with no state held in this class.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:业主老消费记录
    /// </summary>
    public class InsiderOldConsumeHistory : IInsiderOldConsumeHistory
    {
        #region 自定义

        /// <summary>
        /// 是否已存在
        /// </summary>
        public bool Exists(string ID)
        {
            // The ID is sent unchanged, and the service's boolean is returned as is.
            return ConfigWebService.Insider_dal.InsiderOldConsumeHistory_Exists(ID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderOldConsumeHistory model)
        {
            // The record goes to the service as one serialized string; Update uses the same
            // conversion.
            string i_model = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderOldConsumeHistory_Add(i_model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderOldConsumeHistory model)
        {
            string i_model = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderOldConsumeHistory_Update(i_model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {
            ConfigWebService.Insider_dal.InsiderOldConsumeHistory_Delete(ID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.InsiderOldConsumeHistory GetModel(string ID)
        {
            // The reply is deserialized without unzipping. A null result passes through the cast
            // as null.
            string o_model = ConfigWebService.Insider_dal.InsiderOldConsumeHistory_GetModel(ID);
            return (MELSALIN.Model.InsiderOldConsumeHistory)MELSALIN.Common.Serialization.DeSerialize(o_model);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere reaches the service unchanged, and the compressed reply is unzipped before
            // it is deserialized.
            string o_dataset = ConfigWebService.Insider_dal.InsiderOldConsumeHistory_GetDataSet(strWhere);
            o_dataset = Common.StringPlus.UnZip(o_dataset);
            return (DataSet)Common.Serialization.DeSerialize(o_dataset);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderOldConsumeHistory> GetList(string strWhere)
        {
            // The unzipped reply must deserialize to an IList of InsiderOldConsumeHistory, or the
            // cast throws InvalidCastException.
            string o_result = ConfigWebService.Insider_dal.InsiderOldConsumeHistory_GetList(strWhere);
            o_result = Common.StringPlus.UnZip(o_result);
            return (IList<MELSALIN.Model.InsiderOldConsumeHistory>)MELSALIN.Common.Serialization.DeSerialize(o_result);       
        }
        #endregion 自定义
    }
}
