/*
 * Forwards ware type records to the shared Ware service proxy in ConfigWebService. Add and Update
 * serialize the model to a string. GetModel deserializes its reply directly, while GetDataSet and
 * GetList unzip the reply before deserializing. Exists and Delete send the WareTypeID unchanged.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:商品类型
	/// </summary>
	public class WareType:IWareType
	{
		/// <summary>
		/// There is nothing to initialise, because all work goes through the shared proxy.
		/// </summary>
		public WareType()
		{}

        #region  ExtensionMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareTypeID)
        {
            // The boolean is returned exactly as the service gives it.
            return ConfigWebService.Ware_dal.WareType_Exists(WareTypeID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.WareType model)
        {
            // The model crosses the service boundary as a serialized string; Update uses the same
            // form.
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.Ware_dal.WareType_Add(s_model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.WareType model)
        {
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.Ware_dal.WareType_Update(s_model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string WareTypeID)
        {
            ConfigWebService.Ware_dal.WareType_Delete(WareTypeID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.WareType GetModel(string WareTypeID)
        {
            // This reply is deserialized without the UnZip step that the list methods use.
            string s_model = ConfigWebService.Ware_dal.WareType_GetModel(WareTypeID);
            return (MELSALIN.Model.WareType)Common.Serialization.DeSerialize(s_model);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere is passed unchanged. The compressed reply is unzipped and then cast to
            // DataSet.
            string s_dataset = ConfigWebService.Ware_dal.WareType_GetDataSet(strWhere);
            s_dataset = Common.StringPlus.UnZip(s_dataset);
            return (DataSet)Common.Serialization.DeSerialize(s_dataset);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.WareType> GetList(string strWhere)
        {
            // The unzipped reply must deserialize to an IList of WareType, or the cast throws
            // InvalidCastException.
            string s_result = ConfigWebService.Ware_dal.WareType_GetList(strWhere);
            s_result = Common.StringPlus.UnZip(s_result);
            return (IList<MELSALIN.Model.WareType>)Common.Serialization.DeSerialize(s_result);
        }
        #endregion  ExtensionMethod
    }
}
