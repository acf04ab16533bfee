/*
 * Forwards customer record operations to the Insider_dal web-service proxy held by
 * ConfigWebService, so this class never touches a database itself. Outgoing models become strings
 * through Serialization.Serialize. Returned strings become objects through
 * Serialization.DeSerialize and a cast, and list and DataSet results pass through StringPlus.UnZip
 * first. No call catches exceptions, so service, serializer or cast failures reach the caller
 * unchanged.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Common;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:Customer
	/// </summary>
	public class Customer:ICustomer
	{
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string CustomerID)
        {
            return ConfigWebService.Insider_dal.Customer_Exists(CustomerID);
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.Customer model)
		{
            // The whole model goes over as one serialized string; nothing comes back, so a failed
            // add shows only as an exception.
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.Customer_Add(_strObject);
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.Customer model)
		{
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.Customer_Update(_strObject);
		}

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public bool Delete(string CustomerID)
        {
            return ConfigWebService.Insider_dal.Customer_Delete(CustomerID);
        }


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.Customer GetModel(string CustomerID)
		{
            string _strResult = ConfigWebService.Insider_dal.Customer_GetModel(CustomerID);
            return (MELSALIN.Model.Customer)Serialization.DeSerialize(_strResult);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
            string _strResult = ConfigWebService.Insider_dal.Customer_GetDataSet(strWhere);
            // Unlike GetModel, the result passes through StringPlus.UnZip before DeSerialize;
            // strWhere is forwarded with no checks here.
            _strResult = StringPlus.UnZip(_strResult);
            return (DataSet)Serialization.DeSerialize(_strResult);
		}
        public IList<MELSALIN.Model.Customer> GetList(string strWhere)
		{
            string _strResult = ConfigWebService.Insider_dal.Customer_GetList(strWhere);
            _strResult = StringPlus.UnZip(_strResult);
            return (IList<MELSALIN.Model.Customer>)Serialization.DeSerialize(_strResult);
		}

	}
}
