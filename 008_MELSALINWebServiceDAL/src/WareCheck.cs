/*
 * Implements IWareCheck by forwarding every call to ConfigWebService.Ware_dal and keeping no state
 * of its own between calls. Models are turned into strings with Serialization before they are
 * sent, and returned strings are turned back into objects. Data set and list replies arrive
 * compressed and are unzipped first; single-model replies are deserialized directly.
 */
using System.Data;
using MELSALIN.IDAL;
using MELSALIN.Common;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:WareCheck
	/// </summary>
	public class WareCheck:IWareCheck
	{
		public WareCheck()
		{}
		#region  成员方法

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string WareCheckID)
		{
			return ConfigWebService.Ware_dal.WareCheck_Exists(WareCheckID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(Model.WareCheck model)
		{
			// The service takes the record only as a string, so the model is serialized first;
			// Update follows the same path.
			string strmodel=MELSALIN.Common.Serialization.Serialize(model);
			ConfigWebService.Ware_dal.WareCheck_Add(strmodel);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(Model.WareCheck model)
		{
			string strmodel=MELSALIN.Common.Serialization.Serialize(model);
			ConfigWebService.Ware_dal.WareCheck_Update(strmodel);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string WareCheckID)
		{			
			ConfigWebService.Ware_dal.WareCheck_Delete(WareCheckID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public Model.WareCheck GetModel(string WareCheckID)
		{
			
			string strmodel=ConfigWebService.Ware_dal.WareCheck_GetModel(WareCheckID);
			// The cast expects the string to deserialize to a WareCheck; any other type throws
			// InvalidCastException.
			return (Model.WareCheck)MELSALIN.Common.Serialization.DeSerialize(strmodel);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			
			string strdataset=ConfigWebService.Ware_dal.WareCheck_GetDataSet(strWhere);
			// Unlike the GetModel reply, this one is compressed, so UnZip must run before
			// DeSerialize.
			strdataset=MELSALIN.Common.StringPlus.UnZip(strdataset);
			return (DataSet)MELSALIN.Common.Serialization.DeSerialize(strdataset);
		}
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public System.Collections.Generic.IList<Model.WareCheck> GetList(string strWhere)
		{
			
			// strWhere goes to the service unchanged; the reply is unzipped and deserialized as in
			// GetDataSet, then cast to the list interface.
			string strlist=ConfigWebService.Ware_dal.WareCheck_GetList(strWhere);
			strlist=MELSALIN.Common.StringPlus.UnZip(strlist);
			return (System.Collections.Generic.IList<Model.WareCheck>)MELSALIN.Common.Serialization.DeSerialize(strlist);
			

		}
		#endregion  成员方法
	}
}
