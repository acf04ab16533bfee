/*
 * Implements IWareOutDetail as a thin client with no state: each call goes straight to
 * ConfigWebService.Ware_dal. Models travel as strings made by Serialization, and returned strings
 * are deserialized back into objects. Data set and list replies are unzipped with StringPlus.UnZip
 * before deserializing, whereas single models are deserialized directly.
 */
using System.Data;
using MELSALIN.IDAL;
using MELSALIN.Common;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// Web服务访问WareOutDetail。
	/// </summary>
	public class WareOutDetail:IWareOutDetail
	{
		public WareOutDetail()
		{}

		#region  成员方法

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string WareOutDetailID)
		{
			return ConfigWebService.Ware_dal.WareOutDetail_Exists(WareOutDetailID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(Model.WareOutDetail model)
		{
            // Add and Update share one path, serializing the model and then sending the string, so
            // both rely on the service reading the same serialized form.
            string strmodel = MELSALIN.Common.Serialization.Serialize(model);
			ConfigWebService.Ware_dal.WareOutDetail_Add(strmodel);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(Model.WareOutDetail model)
		{
			string strmodel=MELSALIN.Common.Serialization.Serialize(model);
			ConfigWebService.Ware_dal.WareOutDetail_Update(strmodel);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string WareOutID)
		{
			
			// The argument is passed unchanged to WareOutDetail_Delete, and the service decides
			// which rows it matches.
			ConfigWebService.Ware_dal.WareOutDetail_Delete(WareOutID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public Model.WareOutDetail GetModel(string WareOutDetailID)
		{
			
			string strmodel=ConfigWebService.Ware_dal.WareOutDetail_GetModel(WareOutDetailID);
			// If the reply does not deserialize to a WareOutDetail, the cast throws
			// InvalidCastException.
			return (Model.WareOutDetail)MELSALIN.Common.Serialization.DeSerialize(strmodel);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			
			string strdataset=ConfigWebService.Ware_dal.WareOutDetail_GetDataSet(strWhere);
			// This reply arrives compressed, unlike the GetModel reply, so it has to be unzipped
			// before DeSerialize can read it.
			strdataset=MELSALIN.Common.StringPlus.UnZip(strdataset);
			return (DataSet)MELSALIN.Common.Serialization.DeSerialize(strdataset);
		}
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public System.Collections.Generic.IList<Model.WareOutDetail> GetList(string strWhere)
		{
			
			string strlist=ConfigWebService.Ware_dal.WareOutDetail_GetList(strWhere);
			strlist=MELSALIN.Common.StringPlus.UnZip(strlist);
			// The cast holds only if the deserialized object implements IList of
			// Model.WareOutDetail.
			return (System.Collections.Generic.IList<Model.WareOutDetail>)MELSALIN.Common.Serialization.DeSerialize(strlist);
			

		}
		#endregion  成员方法
	}
}
