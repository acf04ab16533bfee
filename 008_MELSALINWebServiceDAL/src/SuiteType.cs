/*
 * Backs ISuiteType with calls to ConfigWebService.Ware_dal keyed by SuiteTypeID, storing nothing
 * locally. The SuiteType model is serialized with Common.Serialization on Add and Update and is
 * deserialized and cast on GetModel. On GetDataSet and GetList, the reply is unzipped with
 * Common.StringPlus.UnZip before it is deserialized.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:SuiteType
	/// </summary>
	public class SuiteType:ISuiteType
	{
		public SuiteType()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string SuiteTypeID)
		{
            // The result is whatever Ware_dal returns; SuiteTypeID is sent without a local check.
            return ConfigWebService.Ware_dal.SuiteType_Exists(SuiteTypeID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteType model)
		{
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.Ware_dal.SuiteType_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteType model)
		{
            string strJson = Common.Serialization.Serialize(model);
            ConfigWebService.Ware_dal.SuiteType_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string SuiteTypeID)
		{
            ConfigWebService.Ware_dal.SuiteType_Delete(SuiteTypeID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteType GetModel(string SuiteTypeID)
		{
            // A direct cast: a null reply yields null, and a reply of another type throws
            // InvalidCastException.
            string strJson = ConfigWebService.Ware_dal.SuiteType_GetModel(SuiteTypeID);
            return (MELSALIN.Model.SuiteType)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            string strJson = ConfigWebService.Ware_dal.SuiteType_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteType> GetList(string strWhere)
        {
            // Fetch by strWhere, unzip, deserialize, then cast to IList of SuiteType; skipping
            // UnZip would pass the packed string to DeSerialize.
            string strJson = ConfigWebService.Ware_dal.SuiteType_GetList(strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.SuiteType>)Common.Serialization.DeSerialize(strJson);
        }

       
		#endregion  BasicMethod
	}
}
