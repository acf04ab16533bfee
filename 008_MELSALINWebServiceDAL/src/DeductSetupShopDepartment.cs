/*
 * Serves shop and department bonus scheme records by forwarding each call to the shared Employee
 * service proxy in ConfigWebService. Models travel as strings made by Common.Serialization. Single
 * records come back serialized, while DataSet and list replies come back compressed and are
 * expanded with Common.StringPlus.UnZip before they are deserialized. Nothing is kept between
 * calls, so each method is one round trip to whatever Url the proxy holds.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:门店/部门奖金方案
    /// </summary>
    public class DeductSetupShopDepartment : IDeductSetupShopDepartment
    {

        #region  ExtensionMethod
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string DeductID)
        {
            // The boolean is returned as the service gives it, with no serialization step.
            return ConfigWebService.Employee_dal.DeductSetupShopDepartment_Exists(DeductID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.DeductSetupShopDepartment model)
        {
            // The service method takes the record as text, so the model is serialized first;
            // Update does the same before its call.
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.Employee_dal.DeductSetupShopDepartment_Add(s_model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.DeductSetupShopDepartment model)
        {
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.Employee_dal.DeductSetupShopDepartment_Update(s_model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string DeductID)
        {
            ConfigWebService.Employee_dal.DeductSetupShopDepartment_Delete(DeductID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.DeductSetupShopDepartment GetModel(string DeductID)
        {
            // This reply is deserialized without unzipping, unlike the list methods. If it
            // deserializes to null, the cast passes null back to the caller.
            string s_model = ConfigWebService.Employee_dal.DeductSetupShopDepartment_GetModel(DeductID);
            return (MELSALIN.Model.DeductSetupShopDepartment)Common.Serialization.DeSerialize(s_model);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere reaches the service unchanged. The reply must be unzipped before it is
            // deserialized, and an object that is not a DataSet throws InvalidCastException at the
            // cast.
            string s_dataset = ConfigWebService.Employee_dal.DeductSetupShopDepartment_GetDataSet(strWhere);
            s_dataset = Common.StringPlus.UnZip(s_dataset);
            return (DataSet)Common.Serialization.DeSerialize(s_dataset);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.DeductSetupShopDepartment> GetList(string strWhere)
        {
            // The unzipped reply must deserialize to an IList of this model type, or the cast
            // throws.
            string s_result = ConfigWebService.Employee_dal.DeductSetupShopDepartment_GetList(strWhere);
            s_result = Common.StringPlus.UnZip(s_result);
            return (IList<MELSALIN.Model.DeductSetupShopDepartment>)Common.Serialization.DeSerialize(s_result);
        }
        #endregion  ExtensionMethod
    }
}
