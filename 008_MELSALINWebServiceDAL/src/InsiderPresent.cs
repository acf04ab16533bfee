/*
 * Wraps the Insider_dal web-service calls for InsiderPresent records, keyed by PresentID, and
 * holds no state. Writes serialize the model into a string first. Reads deserialize the reply and
 * cast it with as, so an unexpected type yields null. DataSet and list replies are unzipped before
 * they are deserialized, but single-model replies are not.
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
	/// 数据访问类:InsiderPresent
	/// </summary>
	public class InsiderPresent : IInsiderPresent
	{
		#region  成员方法

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string PresentID)
		{
            return ConfigWebService.Insider_dal.InsiderPresent_Exists(PresentID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.InsiderPresent model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderPresent_Add(strModel);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.InsiderPresent model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderPresent_Update(strModel);
		}


		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string PresentID)
		{
            ConfigWebService.Insider_dal.InsiderPresent_Delete(PresentID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.InsiderPresent GetModel(string PresentID)
		{
            string strModel = ConfigWebService.Insider_dal.InsiderPresent_GetModel(PresentID);
            // The model string is used as returned, with no decompression step.
            return Serialization.DeSerialize(strModel) as MELSALIN.Model.InsiderPresent;
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string strDataSet = ConfigWebService.Insider_dal.InsiderPresent_GetDataSet(strWhere);
            // The unzip step comes first; DeSerialize expects the decompressed text.
            strDataSet = StringPlus.UnZip(strDataSet);
            return Serialization.DeSerialize(strDataSet) as DataSet;
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.InsiderPresent> GetList(string strWhere)
		{
            // The where-text reaches the remote call unchanged.
            string strList = ConfigWebService.Insider_dal.InsiderPresent_GetList(strWhere);
            strList = StringPlus.UnZip(strList);
            return Serialization.DeSerialize(strList) as IList<MELSALIN.Model.InsiderPresent>;
		}
		#endregion  成员方法
	}
}
