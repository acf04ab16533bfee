/*
 * Forwards SurveyBasicData operations to the Survey_dal web-service proxy under ConfigWebService.
 * Unlike the string-keyed classes, it identifies records by the integer DataDescID and also
 * exposes GetMaxId. Models are serialized to strings for Add and Update. Replies are deserialized
 * and cast with as, so a mismatched type yields null. DataSet and list replies are unzipped before
 * deserialization.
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
	/// 数据访问类:SurveyBasicData
	/// </summary>
	public class SurveyBasicData : ISurveyBasicData
	{
		public SurveyBasicData()
		{}
		#region  成员方法
        /// <summary>
        /// Returns the integer from the remote SurveyBasicData_GetMaxId call as is, with no local
        /// adjustment.
        /// </summary>
        public int GetMaxId()
        {
            return ConfigWebService.Survey_dal.SurveyBasicData_GetMaxId();
        }
		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(int DataDescID)
		{
            // DataDescID is an int here and goes to the remote call unchanged.
            return ConfigWebService.Survey_dal.SurveyBasicData_Exists(DataDescID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SurveyBasicData model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.Survey_dal.SurveyBasicData_Add(strModel);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SurveyBasicData model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.Survey_dal.SurveyBasicData_Update(strModel);
		}


		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(int DataDescID)
		{
            ConfigWebService.Survey_dal.SurveyBasicData_Delete(DataDescID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SurveyBasicData GetModel(int DataDescID)
		{
            string strModel = ConfigWebService.Survey_dal.SurveyBasicData_GetModel(DataDescID);
            // Not unzipped; only the collection replies pass through UnZip.
            return Serialization.DeSerialize(strModel) as MELSALIN.Model.SurveyBasicData;
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string strDataSet = ConfigWebService.Survey_dal.SurveyBasicData_GetDataSet(strWhere);
            // Decompress first, because DeSerialize needs the unzipped text.
            strDataSet = StringPlus.UnZip(strDataSet);
            return Serialization.DeSerialize(strDataSet) as DataSet;
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.SurveyBasicData> GetList(string strWhere)
		{
            string strList = ConfigWebService.Survey_dal.SurveyBasicData_GetList(strWhere);
            strList = StringPlus.UnZip(strList);
            return Serialization.DeSerialize(strList) as IList<MELSALIN.Model.SurveyBasicData>;
		}
		#endregion
	}
}
