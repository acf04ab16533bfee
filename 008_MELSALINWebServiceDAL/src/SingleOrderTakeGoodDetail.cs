/*
 * Forwards single-photo sale pickup print records to the shared SingleOrder service proxy in
 * ConfigWebService. Writes send the model as a serialized string. GetModel deserializes its reply
 * directly, while GetDataSet and GetList expand a compressed reply with Common.StringPlus.UnZip
 * before deserializing it. No state is kept here, so every method is one round trip.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:单张销售取件打印信息
    /// </summary>
    public class SingleOrderTakeGoodDetail : ISingleOrderTakeGoodDetail
    {
        #region 自定义

        /// <summary>
        /// 是否已存在
        /// </summary>
        public bool Exists(string ID)
        {
            // The ID goes to the service unchanged, and its boolean is returned as is.
            return ConfigWebService.SingleOrder_dal.SingleOrderTakeGoodDetail_Exists(ID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SingleOrderTakeGoodDetail model)
        {
            // The model is serialized to text because the service method takes the record as a
            // string; Update does the same.
            string i_model = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.SingleOrder_dal.SingleOrderTakeGoodDetail_Add(i_model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SingleOrderTakeGoodDetail model)
        {
            string i_model = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.SingleOrder_dal.SingleOrderTakeGoodDetail_Update(i_model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ServiceID)
        {
            // Delete takes ServiceID, while Exists and GetModel take ID. The service decides what
            // each key matches.
            ConfigWebService.SingleOrder_dal.SingleOrderTakeGoodDetail_Delete(ServiceID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SingleOrderTakeGoodDetail GetModel(string ID)
        {
            // Single-record replies are deserialized directly. A null result passes through the
            // cast as null.
            string o_model = ConfigWebService.SingleOrder_dal.SingleOrderTakeGoodDetail_GetModel(ID);
            return (MELSALIN.Model.SingleOrderTakeGoodDetail)MELSALIN.Common.Serialization.DeSerialize(o_model);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere is passed unchanged, and the reply is unzipped before it is deserialized.
            string o_dataset = ConfigWebService.SingleOrder_dal.SingleOrderTakeGoodDetail_GetDataSet(strWhere);
            o_dataset = Common.StringPlus.UnZip(o_dataset);
            return (DataSet)Common.Serialization.DeSerialize(o_dataset);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SingleOrderTakeGoodDetail> GetList(string strWhere)
        {
            // The unzipped reply must deserialize to an IList of SingleOrderTakeGoodDetail, or the
            // cast throws InvalidCastException.
            string o_result = ConfigWebService.SingleOrder_dal.SingleOrderTakeGoodDetail_GetList(strWhere);
            o_result = Common.StringPlus.UnZip(o_result);
            return (IList<MELSALIN.Model.SingleOrderTakeGoodDetail>)MELSALIN.Common.Serialization.DeSerialize(o_result);       
        }
        #endregion 自定义
    }
}
