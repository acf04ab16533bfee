/*
 * Passes CRUD and query calls for EveningTurnForeground records to the SuiteOrder_dal web-service
 * proxy under ConfigWebService and keeps no state of its own. Records cross the boundary as
 * strings. Add and Update serialize the model before the call, and GetModel deserializes the
 * returned string. GetDataSet and GetList unzip the returned string first and deserialize it after
 * that. Every read casts with as, so a payload of some other type comes back as null instead of
 * throwing.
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
	/// 数据访问类:EveningTurnForeground
	/// </summary>
    public class EveningTurnForeground : IEveningTurnForeground
	{
		#region  成员方法

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
            return ConfigWebService.SuiteOrder_dal.EveningTurnForeground_Exists(ID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.EveningTurnForeground model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.EveningTurnForeground_Add(strModel);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.EveningTurnForeground model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.EveningTurnForeground_Update(strModel);
		}


		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
            ConfigWebService.SuiteOrder_dal.EveningTurnForeground_Delete(ID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.EveningTurnForeground GetModel(string ID)
		{
            string strModel = ConfigWebService.SuiteOrder_dal.EveningTurnForeground_GetModel(ID);
            // Unlike the list queries, this path does not unzip: the single-model string is
            // deserialized exactly as it is returned.
            return Serialization.DeSerialize(strModel) as MELSALIN.Model.EveningTurnForeground;
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere is passed on unchanged, with no local check or filtering.
            string strDataSet = ConfigWebService.SuiteOrder_dal.EveningTurnForeground_GetDataSet(strWhere);
            // Unzipping must come before DeSerialize, which is given the decompressed text.
            strDataSet = StringPlus.UnZip(strDataSet);
            return Serialization.DeSerialize(strDataSet) as DataSet;
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.EveningTurnForeground> GetList(string strWhere)
		{
            string strList = ConfigWebService.SuiteOrder_dal.EveningTurnForeground_GetList(strWhere);
            strList = StringPlus.UnZip(strList);
            return Serialization.DeSerialize(strList) as IList<MELSALIN.Model.EveningTurnForeground>;
		}
		#endregion  成员方法
	}
}
