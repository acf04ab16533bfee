/*
 * Implements ISurveyCustomerIdea as a thin client over ConfigWebService.Survey_dal, unlike the
 * order classes, which use SuiteOrder_dal. Each method makes one remote call. Add and Update
 * serialize the model to a string first, and Exists and Delete send the ID alone. GetModel,
 * GetDataSet and GetList deserialize the returned string and cast it to the expected type, and
 * nothing is cached between calls.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.IDAL;
using MELSALIN.Model;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:SurveyCustomerIdea
	/// </summary>
	public class SurveyCustomerIdea:ISurveyCustomerIdea
	{
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
            // The boolean comes straight from the remote call, with no local check.
            return ConfigWebService.Survey_dal.SurveyCustomerIdea_Exists(ID);	
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SurveyCustomerIdea model)
		{
            string strJson = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.Survey_dal.SurveyCustomerIdea_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SurveyCustomerIdea model)
		{
			string strJson = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.Survey_dal.SurveyCustomerIdea_Update(strJson);

		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{ 
            ConfigWebService.Survey_dal.SurveyCustomerIdea_Delete(ID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SurveyCustomerIdea GetModel(string ID)
		{
            // GetModel skips UnZip, so this reply goes to DeSerialize just as it arrives.
            string strJson = ConfigWebService.Survey_dal.SurveyCustomerIdea_GetModel(ID);
			return (MELSALIN.Model.SurveyCustomerIdea)MELSALIN.Common.Serialization.DeSerialize(strJson); ;
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public System.Data.DataSet GetDataSet(string strWhere)
		{
            string strJson = ConfigWebService.Survey_dal.SurveyCustomerIdea_GetDataSet(strWhere); 

            // Both list-style reads unzip the reply before deserializing it. Dropping this step
            // would hand DeSerialize the string in the form the service returned it.
            strJson = StringPlus.UnZip(strJson);
 
			return (System.Data.DataSet)MELSALIN.Common.Serialization.DeSerialize(strJson); ;
            
		}
		public IList<MELSALIN.Model.SurveyCustomerIdea> GetList(string strWhere)
		{
            string strJson = ConfigWebService.Survey_dal.SurveyCustomerIdea_GetList(strWhere);

            strJson = StringPlus.UnZip(strJson); 

			return (IList<MELSALIN.Model.SurveyCustomerIdea>)MELSALIN.Common.Serialization.DeSerialize(strJson); ;
		}

		#endregion  BasicMethod
	}
}
