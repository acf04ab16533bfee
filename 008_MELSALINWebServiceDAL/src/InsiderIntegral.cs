/*
 * Forwards each integral-record operation to ConfigWebService.Insider_dal, and keeps no state of
 * its own. Outgoing models become a string through Serialization.Serialize. Incoming replies are
 * rebuilt with Serialization.DeSerialize and cast to the expected type. The GetDataSet and GetList
 * replies are run through StringPlus.UnZip before they are deserialized, but the single-record
 * reply of GetModel is not, so the two kinds of reply are handled differently.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.IDAL;
using MELSALIN.Model;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:	InsiderIntegral
	/// </summary>
	public class InsiderIntegral : IInsiderIntegral
	{
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		/// <param name="ID">积分单号主键</param>
		public bool Exists(string ID)
		{
			return ConfigWebService.Insider_dal.InsiderIntegral_Exists(ID);
		}

		/// <summary>
		///  添加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.InsiderIntegral model)
		{
			string json_model = Serialization.Serialize(model);
			ConfigWebService.Insider_dal.InsiderIntegral_Add(json_model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.InsiderIntegral model)
		{
			// No ID is passed separately, so the service gets only the serialized model, in the
			// same form that Add sends.
			string json_model = Serialization.Serialize(model);
			ConfigWebService.Insider_dal.InsiderIntegral_Update(json_model);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			ConfigWebService.Insider_dal.InsiderIntegral_Delete(ID );
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.InsiderIntegral GetModel(string ID)
		{
			string str = ConfigWebService.Insider_dal.InsiderIntegral_GetModel(ID);
			// This reply is deserialized as it arrives, with no UnZip step, unlike GetDataSet and
			// GetList.
			return (MELSALIN.Model.InsiderIntegral)Serialization.DeSerialize(str);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			string str = ConfigWebService.Insider_dal.InsiderIntegral_GetDataSet(strWhere);
			// The reply is unzipped before it is deserialized, the same order GetList uses, and
			// strWhere is forwarded unchanged.
			str = StringPlus.UnZip(str);//解析
			return (DataSet)Serialization.DeSerialize(str);
		}

		/// <summary>
		/// 获得对象实体列表
		/// </summary>
		public IList<MELSALIN.Model.InsiderIntegral> GetList(string strWhere)
		{		           
			string str = ConfigWebService.Insider_dal.InsiderIntegral_GetList(strWhere);
			str = StringPlus.UnZip(str);//解析
			// The cast throws InvalidCastException if the deserialized object is not a list of
			// integral models.
			return (IList<MELSALIN.Model.InsiderIntegral>)(Serialization.DeSerialize(str)); 
		}
		#endregion  BasicMethod
	}
}
