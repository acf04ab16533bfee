/*
 * Forwards SurveyForEmployeeResult operations, keyed by string ID, to the Survey_dal web-service
 * proxy under ConfigWebService and holds no state. Add and Update send the model as a serialized
 * string. GetModel deserializes the reply directly. GetDataSet and GetList unzip the reply and
 * then deserialize it. Each read uses an as cast, so a reply of the wrong type comes back as null.
 */
using System.Data;
using System.Collections.Generic;
using System.Collections;
using MELSALIN.Common;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:SurveyForEmployeeResult
	/// </summary>
	public class SurveyForEmployeeResult : ISurveyForEmployeeResult
	{
		#region  成员方法

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
            return ConfigWebService.Survey_dal.SurveyForEmployeeResult_Exists(ID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SurveyForEmployeeResult model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.Survey_dal.SurveyForEmployeeResult_Add(strModel);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SurveyForEmployeeResult model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.Survey_dal.SurveyForEmployeeResult_Update(strModel);
		}


		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
            ConfigWebService.Survey_dal.SurveyForEmployeeResult_Delete(ID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SurveyForEmployeeResult GetModel(string ID)
		{
            string strModel = ConfigWebService.Survey_dal.SurveyForEmployeeResult_GetModel(ID);
            // The single-record reply skips UnZip and is deserialized as returned.
            return Serialization.DeSerialize(strModel) as MELSALIN.Model.SurveyForEmployeeResult;
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string strDataSet = ConfigWebService.Survey_dal.SurveyForEmployeeResult_GetDataSet(strWhere);
            // Unzipping must precede DeSerialize, which reads the decompressed string.
            strDataSet = StringPlus.UnZip(strDataSet);
            return Serialization.DeSerialize(strDataSet) as DataSet;
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.SurveyForEmployeeResult> GetList(string strWhere)
		{
            // strWhere is forwarded unchanged; nothing is filtered here.
            string strList = ConfigWebService.Survey_dal.SurveyForEmployeeResult_GetList(strWhere);
            strList = StringPlus.UnZip(strList);
            return Serialization.DeSerialize(strList) as IList<MELSALIN.Model.SurveyForEmployeeResult>;
		}
		#endregion  成员方法
	}
}
