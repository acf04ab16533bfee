/*
 * Serves ISuite by delegating to ConfigWebService.Ware_dal, the object also used by SuiteType and
 * WareIn, keyed by SuiteID. Add and Update serialize the Suite model to a string before sending.
 * GetModel deserializes the reply directly, while GetDataSet and GetList unzip it with
 * Common.StringPlus.UnZip first.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:Suite
	/// </summary>
	public class Suite:ISuite
	{
		public Suite()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string SuiteID)
		{
            // Exists and Delete send only SuiteID, with no check made before the call.
            return ConfigWebService.Ware_dal.Suite_Exists(SuiteID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Suite model)
		{
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.Ware_dal.Suite_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Suite model)
		{
            string strJson = Common.Serialization.Serialize(model);
            ConfigWebService.Ware_dal.Suite_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string SuiteID)
		{
            ConfigWebService.Ware_dal.Suite_Delete(SuiteID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Suite GetModel(string SuiteID)
		{
            // The deserialized object is cast to Suite, so a null reply yields null and another
            // type throws InvalidCastException.
            string strJson = ConfigWebService.Ware_dal.Suite_GetModel(SuiteID);
            return (MELSALIN.Model.Suite)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            string strJson = ConfigWebService.Ware_dal.Suite_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.Suite> GetList(string strWhere)
        {
            // Same fetch, unzip and deserialize order as GetDataSet, ending in a cast to IList of
            // Suite.
            string strJson = ConfigWebService.Ware_dal.Suite_GetList(strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.Suite>)Common.Serialization.DeSerialize(strJson);
        }

        
		#endregion  BasicMethod
	}
}
