/*
 * Forwards single-photo sales order detail records to the shared SingleOrder service proxy in
 * ConfigWebService. Add and Update send the model serialized to a string. GetModel deserializes
 * its reply directly, while GetDataSet and GetList unzip the reply first. Each method makes one
 * remote call and keeps nothing between calls.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:单张销售订单-照片详细信息
    /// </summary>
    public class SingleOrderDetail : ISingleOrderDetail
    {
        #region 自定义

        /// <summary>
        /// 是否已存在
        /// </summary>
        public bool Exists(string ID)
        {
            // The ID is sent unchanged, and the boolean comes straight back.
            return ConfigWebService.SingleOrder_dal.SingleOrderDetail_Exists(ID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SingleOrderDetail model)
        {
            // The record crosses to the service as a serialized string; Update uses the same step.
            string o_model = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.SingleOrder_dal.SingleOrderDetail_Add(o_model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SingleOrderDetail model)
        {
            string o_model = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.SingleOrder_dal.SingleOrderDetail_Update(o_model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string OrderID)
        {
            // Delete passes OrderID, while Exists and GetModel take ID. Which rows each key
            // matches is decided by the service.
            ConfigWebService.SingleOrder_dal.SingleOrderDetail_Delete(OrderID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SingleOrderDetail GetModel(string ID)
        {
            // This single-record reply is deserialized without the UnZip step.
            string o_model = ConfigWebService.SingleOrder_dal.SingleOrderDetail_GetModel(ID);
            return (MELSALIN.Model.SingleOrderDetail)MELSALIN.Common.Serialization.DeSerialize(o_model);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere is sent as given. The compressed reply must be unzipped before
            // deserializing.
            string o_dataset = ConfigWebService.SingleOrder_dal.SingleOrderDetail_GetDataSet(strWhere);
            o_dataset = Common.StringPlus.UnZip(o_dataset);
            return (DataSet)Common.Serialization.DeSerialize(o_dataset);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SingleOrderDetail> GetList(string strWhere)
        {
            // The unzipped reply must deserialize to an IList of SingleOrderDetail, or the cast
            // throws InvalidCastException.
            string o_result = ConfigWebService.SingleOrder_dal.SingleOrderDetail_GetList(strWhere);
            o_result = Common.StringPlus.UnZip(o_result);
            return (IList<MELSALIN.Model.SingleOrderDetail>)MELSALIN.Common.Serialization.DeSerialize(o_result);       
        }
        #endregion 自定义
    }
}
