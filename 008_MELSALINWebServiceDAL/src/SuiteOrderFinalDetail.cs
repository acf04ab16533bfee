/*
 * Forwards SuiteOrderFinalDetail record operations, keyed by a plain ID string, to the
 * SuiteOrder_dal service proxy on ConfigWebService. Outgoing models are serialized to strings, and
 * incoming strings are deserialized and cast. GetDataSet and GetList run StringPlus.UnZip on the
 * reply before deserializing, but GetModel deserializes its reply directly. Failures from the
 * proxy, serializer or casts propagate to the caller.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Common;
using MELSALIN.Model;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrderFinalDetail
	/// </summary>
	public class SuiteOrderFinalDetail:ISuiteOrderFinalDetail
	{
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            return ConfigWebService.SuiteOrder_dal.SuiteOrderFinalDetail_Exists(ID);
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.SuiteOrderFinalDetail model)
		{
            // Sends the serialized model; the caller gets no return value and learns of failure
            // only through an exception.
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderFinalDetail_Add(_strObject);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.SuiteOrderFinalDetail model)
		{
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderFinalDetail_Update(_strObject);

		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
            // The ID is forwarded unchanged, and no prior Exists check is made.
            ConfigWebService.SuiteOrder_dal.SuiteOrderFinalDetail_Delete(ID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderFinalDetail GetModel(string ID)
		{
            string _strResult = ConfigWebService.SuiteOrder_dal.SuiteOrderFinalDetail_GetModel(ID);
            // Deserialized without UnZip; a reply of the wrong type throws InvalidCastException at
            // this cast.
            return (MELSALIN.Model.SuiteOrderFinalDetail)Serialization.DeSerialize(_strResult);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
            string _strResult = ConfigWebService.SuiteOrder_dal.SuiteOrderFinalDetail_GetDataSet(strWhere);
            _strResult = StringPlus.UnZip(_strResult);
            return (DataSet)Serialization.DeSerialize(_strResult);
		}
		public IList<MELSALIN.Model.SuiteOrderFinalDetail> GetList(string strWhere)
		{
            string _strResult = ConfigWebService.SuiteOrder_dal.SuiteOrderFinalDetail_GetList(strWhere);
            // The unzipped reply is deserialized into a typed list of detail models.
            _strResult = StringPlus.UnZip(_strResult);
            return (IList<MELSALIN.Model.SuiteOrderFinalDetail>)Serialization.DeSerialize(_strResult);
		}
	}
}
