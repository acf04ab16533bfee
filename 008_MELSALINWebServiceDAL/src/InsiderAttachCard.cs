/*
 * Implements the IInsiderAttachCard data-access contract by forwarding every call to the remote
 * proxy ConfigWebService.Insider_dal instead of touching a database directly. Models travel as
 * strings: they are serialized with Serialization.Serialize on the way out and cast back from
 * Serialization.DeSerialize on the way in. DataSet and list results also pass through
 * StringPlus.UnZip before deserializing, but single-model results do not. The class holds no state
 * of its own, so its calls need no particular order.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.Common;
namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:InsiderAttachCard
    /// </summary>
    public class InsiderAttachCard : IInsiderAttachCard
    {
        #region  BasicMethod
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string AttachCardID)
        {
            return ConfigWebService.Insider_dal.InsiderAttachCard_Exists(AttachCardID);
        }
        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderAttachCard model)
        {
            // The model goes over the wire as a serialized string, so the proxy method takes a
            // string rather than the model type; Update follows the same path.
            string sModel = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderAttachCard_Add(sModel);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderAttachCard model)
        {
            string sModel = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderAttachCard_Update(sModel);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string AttachCardID)
        {
            ConfigWebService.Insider_dal.InsiderAttachCard_Delete(AttachCardID);
        }
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.InsiderAttachCard GetModel(string AttachCardID)
        {
            string sResult = ConfigWebService.Insider_dal.InsiderAttachCard_GetModel(AttachCardID);
            // Unlike the list reads, this reply is deserialized directly with no UnZip step, and
            // the cast throws InvalidCastException if the payload holds another type.
            return (MELSALIN.Model.InsiderAttachCard)Serialization.DeSerialize(sResult);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string sResult = ConfigWebService.Insider_dal.InsiderAttachCard_GetDataSet(strWhere);
            sResult = StringPlus.UnZip(sResult);
            return (DataSet)Serialization.DeSerialize(sResult);
        }
        public IList<MELSALIN.Model.InsiderAttachCard> GetList(string strWhere)
        {
            string sResult = ConfigWebService.Insider_dal.InsiderAttachCard_GetList(strWhere);
            sResult = StringPlus.UnZip(sResult);
            // strWhere is passed to the proxy unchanged, and the decompressed payload must
            // deserialize to a list of this model or the cast fails.
            return (IList<MELSALIN.Model.InsiderAttachCard>)Serialization.DeSerialize(sResult);
        }
        #endregion  BasicMethod
    }
}
