/*
 * Forwards package order pickup print records to the shared SuiteOrder service proxy in
 * ConfigWebService. Add and Update send the model as a serialized string. GetModel deserializes
 * its reply directly, while GetDataSet, GetList and the two view methods first unzip a compressed
 * reply. The view methods return ViewSuiteTake rows rather than SuiteOrderTakeGood, through the
 * same unzip-then-deserialize path.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:套系提货单打印信息
    /// </summary>
    public class SuiteOrderTakeGood : ISuiteOrderTakeGood
    {

        #region  ExtensionMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ServiceID)
        {
            // The ServiceID is sent as given, and the service's boolean comes straight back.
            return ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGood_Exists(ServiceID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SuiteOrderTakeGood model)
        {
            // The service takes the record as text, so the model is serialized before the call;
            // Update does the same.
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGood_Add(s_model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteOrderTakeGood model)
        {
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGood_Update(s_model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ServiceID)
        {
            ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGood_Delete(ServiceID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteOrderTakeGood GetModel(string ServiceID)
        {
            // Single-record replies skip UnZip and are deserialized directly. A null result passes
            // through the cast as null.
            string s_model = ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGood_GetModel(ServiceID);
            return (MELSALIN.Model.SuiteOrderTakeGood)Common.Serialization.DeSerialize(s_model);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere reaches the service unchanged. The reply must be unzipped before
            // deserializing.
            string s_dataset = ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGood_GetDataSet(strWhere);
            s_dataset = Common.StringPlus.UnZip(s_dataset);
            return (DataSet)Common.Serialization.DeSerialize(s_dataset);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderTakeGood> GetList(string strWhere)
        {
            // The unzipped reply must deserialize to an IList of SuiteOrderTakeGood, or the cast
            // throws InvalidCastException.
            string s_result = ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGood_GetList(strWhere);
            s_result = Common.StringPlus.UnZip(s_result);
            return (IList<MELSALIN.Model.SuiteOrderTakeGood>)Common.Serialization.DeSerialize(s_result);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetViewDataSet(string strWhere)
        {
            // This calls a separate view endpoint on the same proxy, with reply handling identical
            // to GetDataSet.
            string s_dataset = ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGood_GetViewDataSet(strWhere);
            s_dataset = Common.StringPlus.UnZip(s_dataset);
            return (DataSet)Common.Serialization.DeSerialize(s_dataset);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.ViewSuiteTake> GetViewList(string strWhere)
        {
            // The cast target is a list of ViewSuiteTake. A reply of the table model type would
            // throw InvalidCastException here.
            string s_result = ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGood_GetViewList(strWhere);
            s_result = Common.StringPlus.UnZip(s_result);
            return (IList<MELSALIN.Model.ViewSuiteTake>)Common.Serialization.DeSerialize(s_result);
        }
        #endregion  ExtensionMethod
    }
}
