/*
 * Forwards SingleOrderTakeGood record operations, keyed by ServiceID, to the SingleOrder_dal
 * service proxy on ConfigWebService. Writes serialize the model with Serialization.Serialize, and
 * reads cast the Serialization.DeSerialize result. Besides the table calls, GetViewDataSet and
 * GetViewList query a view, and GetViewList returns ViewSingleTake objects rather than
 * SingleOrderTakeGood. Every list and DataSet reply is passed through StringPlus.UnZip before
 * deserializing, while GetModel's reply is not.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Common;
using MELSALIN.Model;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:SingleOrderTakeGood
	/// </summary>
	public class SingleOrderTakeGood:ISingleOrderTakeGood
	{
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ServiceID)
        {
            return ConfigWebService.SingleOrder_dal.SingleOrderTakeGood_Exists(ServiceID);
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.SingleOrderTakeGood model)
		{
            // The model is serialized whole and sent; nothing is returned to confirm the insert.
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.SingleOrder_dal.SingleOrderTakeGood_Add(_strObject);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.SingleOrderTakeGood model)
		{
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.SingleOrder_dal.SingleOrderTakeGood_Update(_strObject);

		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
        public void Delete(string ServiceID)
        {
            ConfigWebService.SingleOrder_dal.SingleOrderTakeGood_Delete(ServiceID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.SingleOrderTakeGood GetModel(string ServiceID)
		{
            string _strResult = ConfigWebService.SingleOrder_dal.SingleOrderTakeGood_GetModel(ServiceID);
            return (MELSALIN.Model.SingleOrderTakeGood)Serialization.DeSerialize(_strResult);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
            string _strResult = ConfigWebService.SingleOrder_dal.SingleOrderTakeGood_GetDataSet(strWhere);
            // Unzip first, then deserialize; an object that is not a DataSet makes the cast throw
            // InvalidCastException.
            _strResult = StringPlus.UnZip(_strResult);
            return (DataSet)Serialization.DeSerialize(_strResult);
		}
		public IList<MELSALIN.Model.SingleOrderTakeGood> GetList(string strWhere)
		{
            string _strResult = ConfigWebService.SingleOrder_dal.SingleOrderTakeGood_GetList(strWhere);
            _strResult = StringPlus.UnZip(_strResult);
            return (IList<MELSALIN.Model.SingleOrderTakeGood>)Serialization.DeSerialize(_strResult);
		}

        /// <summary>
        ///获得数据Views列表
        /// </summary>
        public DataSet GetViewDataSet(string strWhere)
        {
            // Same unzip-then-deserialize path as GetDataSet, but it calls the service's view
            // query; strWhere is forwarded with no checks.
            string _strResult = ConfigWebService.SingleOrder_dal.SingleOrderTakeGood_GetViewDataSet(strWhere);
            _strResult = StringPlus.UnZip(_strResult);
            return (DataSet)Serialization.DeSerialize(_strResult);
        }

        /// <summary>
        /// 获得可自提的自销量取货的数据对象集合
        /// </summary>
        public IList<MELSALIN.Model.ViewSingleTake> GetViewList(string strWhere)
        {
            string _strResult = ConfigWebService.SingleOrder_dal.SingleOrderTakeGood_GetViewList(strWhere);
            _strResult = StringPlus.UnZip(_strResult);
            // The cast targets a list of ViewSingleTake, so the service must return that element
            // type here, not SingleOrderTakeGood, or the cast throws.
            return (IList<MELSALIN.Model.ViewSingleTake>)Serialization.DeSerialize(_strResult);
        }

	}
}
