/*
 * Implements the area data-access contract by forwarding every call to
 * ConfigWebService.Insider_dal, and keeps no state of its own. Models go out as strings made by
 * Serialization.Serialize. Replies come back as strings that Serialization.DeSerialize turns back
 * into objects, which are then cast to the expected type. List and DataSet replies pass through
 * StringPlus.UnZip first, while the single-model reply does not.
 */
using System.Data;
using MELSALIN.IDAL;
using System.Collections.Generic;
using MELSALIN.Model;
using MELSALIN.Common;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:InsiderArea
	/// </summary>
	public class InsiderArea : IInsiderArea
	{
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string AreaID)
		{
			return ConfigWebService.Insider_dal.InsiderArea_Exists(AreaID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.InsiderArea model)
		{
			string json_model = Serialization.Serialize(model);
			ConfigWebService.Insider_dal.InsiderArea_Add(json_model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.InsiderArea model)
		{
			// Update sends the same serialized form as Add and passes no separate AreaID, so the
			// service gets only the serialized model.
			string json_model = Serialization.Serialize(model);
			ConfigWebService.Insider_dal.InsiderArea_Update(json_model);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string AreaID)
		{
			ConfigWebService.Insider_dal.InsiderArea_Delete(AreaID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.InsiderArea GetModel(string AreaID)
		{
			// Unlike the list methods, this reply is deserialized without UnZip.
			string str = ConfigWebService.Insider_dal.InsiderArea_GetModel(AreaID);
			return (MELSALIN.Model.InsiderArea)Serialization.DeSerialize(str);
		}
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			string str = ConfigWebService.Insider_dal.InsiderArea_GetDataSet(strWhere);
			// The reply is unzipped before it is deserialized, and strWhere reaches the service
			// unchanged.
			str = StringPlus.UnZip(str);//解析
			return (DataSet)Serialization.DeSerialize(str);
		}

		/// <summary>
		/// 获得对象实体列表
		/// </summary>
		public IList<MELSALIN.Model.InsiderArea> GetList(string strWhere)
		{
			string str = ConfigWebService.Insider_dal.InsiderArea_GetList(strWhere);
			str = StringPlus.UnZip(str);//解析
			// The cast throws InvalidCastException if the deserialized object is not a list of
			// area models.
			return (IList<MELSALIN.Model.InsiderArea>)(Serialization.DeSerialize(str)); 
		}
		#endregion  BasicMethod
	}
}
