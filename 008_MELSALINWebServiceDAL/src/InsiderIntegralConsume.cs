/*
 * Forwards InsiderIntegralConsume record operations, keyed by OrderID, to the Insider_dal service
 * proxy on ConfigWebService, the same proxy the Customer class uses. Models are sent as strings
 * from Serialization.Serialize. Replies come back as strings that Serialization.DeSerialize turns
 * into objects, and list and DataSet replies go through StringPlus.UnZip first. Exceptions from
 * the service or the casts are not caught here.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Common;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:InsiderIntegralConsume
	/// </summary>
	public class InsiderIntegralConsume:IInsiderIntegralConsume
	{
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string OrderID)
        {
            // Only the OrderID string and a bool cross to the service here, so no serialization
            // takes place.
            return ConfigWebService.Insider_dal.InsiderIntegralConsume_Exists(OrderID);
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.InsiderIntegralConsume model)
		{
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderIntegralConsume_Add(_strObject);
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.InsiderIntegralConsume model)
		{
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderIntegralConsume_Update(_strObject);
		}

		/// <summary>
		/// 删除一条数据
        /// </summary>
        public void Delete(string OrderID)
        {
            // Delete returns nothing, unlike Exists, so a missing OrderID is not reported back
            // through this method.
            ConfigWebService.Insider_dal.InsiderIntegralConsume_Delete(OrderID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.InsiderIntegralConsume GetModel(string OrderID)
		{
            string _strResult = ConfigWebService.Insider_dal.InsiderIntegralConsume_GetModel(OrderID);
            return (MELSALIN.Model.InsiderIntegralConsume)Serialization.DeSerialize(_strResult);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
            string _strResult = ConfigWebService.Insider_dal.InsiderIntegralConsume_GetDataSet(strWhere);
            // UnZip must run before DeSerialize, because DeSerialize here receives the unzipped
            // string, not the raw reply.
            _strResult = StringPlus.UnZip(_strResult);
            return (DataSet)Serialization.DeSerialize(_strResult);
		}
        public IList<MELSALIN.Model.InsiderIntegralConsume> GetList(string strWhere)
		{
            string _strResult = ConfigWebService.Insider_dal.InsiderIntegralConsume_GetList(strWhere);
            _strResult = StringPlus.UnZip(_strResult);
            return (IList<MELSALIN.Model.InsiderIntegralConsume>)Serialization.DeSerialize(_strResult);
		}
	}
}
