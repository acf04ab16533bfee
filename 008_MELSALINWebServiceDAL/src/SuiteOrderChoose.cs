/*
 * Implements ISuiteOrderChoose by forwarding every operation to the
 * ConfigWebService.SuiteOrder_dal proxy, keyed by ServiceID. Outgoing models are turned into
 * strings with Serialization.Serialize, and incoming results are cast from
 * Serialization.DeSerialize. All four list-style reads (table, model list, view table and view
 * list) run StringPlus.UnZip on the reply first, whereas GetModel does not. The class keeps no
 * fields, so its methods are independent of one another.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.Common;
namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:SuiteOrderChoose
    /// </summary>
    public class SuiteOrderChoose : ISuiteOrderChoose
    {
        #region  BasicMethod
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ServiceID)
        {
            return ConfigWebService.SuiteOrder_dal.SuiteOrderChoose_Exists(ServiceID);
        }
        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SuiteOrderChoose model)
        {
            // The model is serialized to a string before sending, so Add and Update both depend on
            // Serialization being able to handle this model type.
            string sModel = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderChoose_Add(sModel);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteOrderChoose model)
        {
            string sModel = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderChoose_Update(sModel);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ServiceID)
        {
            ConfigWebService.SuiteOrder_dal.SuiteOrderChoose_Delete(ServiceID);
        }
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteOrderChoose GetModel(string ServiceID)
        {
            string sResult = ConfigWebService.SuiteOrder_dal.SuiteOrderChoose_GetModel(ServiceID);
            // Single-record reads skip UnZip, so this reply is deserialized as a plain serialized
            // string.
            return (MELSALIN.Model.SuiteOrderChoose)Serialization.DeSerialize(sResult);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string sResult = ConfigWebService.SuiteOrder_dal.SuiteOrderChoose_GetDataSet(strWhere);
            sResult = StringPlus.UnZip(sResult);
            return (DataSet)Serialization.DeSerialize(sResult);
        }
        public IList<MELSALIN.Model.SuiteOrderChoose> GetList(string strWhere)
        {
            string sResult = ConfigWebService.SuiteOrder_dal.SuiteOrderChoose_GetList(strWhere);
            sResult = StringPlus.UnZip(sResult);
            return (IList<MELSALIN.Model.SuiteOrderChoose>)Serialization.DeSerialize(sResult);
        }
        /// <summary>
        /// This follows the same unzip-then-deserialize path as GetDataSet, but calls the proxy's
        /// view query instead of the table query.
        /// </summary>
        public DataSet GetViewDataSet(string strWhere)
        {
            string sResult = ConfigWebService.SuiteOrder_dal.SuiteOrderChoose_GetViewDataSet(strWhere);
            sResult = StringPlus.UnZip(sResult);
            return (DataSet)Serialization.DeSerialize(sResult);
        }

        /// <summary>
        /// This returns ViewSuiteChoose items rather than SuiteOrderChoose items, so the reply must
        /// deserialize to that list type or the cast throws InvalidCastException.
        /// </summary>
        public IList<MELSALIN.Model.ViewSuiteChoose> GetViewList(string strWhere)
        {
            string sResult = ConfigWebService.SuiteOrder_dal.SuiteOrderChoose_GetViewList(strWhere);
            sResult = StringPlus.UnZip(sResult);
            return (IList<MELSALIN.Model.ViewSuiteChoose>)Serialization.DeSerialize(sResult);
        }
        #endregion  BasicMethod
    }
}
