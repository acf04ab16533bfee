/*
 * Carries out IInsiderCardLost operations by delegating to ConfigWebService.Insider_dal, keyed by
 * LostID. Writes send the model as a string from Common.Serialization.Serialize. Reads turn the
 * returned string back into objects: GetDataSet and GetList unzip it via Common.StringPlus.UnZip
 * before deserializing, and GetModel deserializes it as is.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:InsiderCardLost
	/// </summary>
	public class InsiderCardLost:IInsiderCardLost
	{
		public InsiderCardLost()
		{}
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string LostID)
		{
            // Exists goes to Insider_dal, as do all the other methods of this class.
            return ConfigWebService.Insider_dal.InsiderCardLost_Exists(LostID);
		}
        
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.InsiderCardLost model)
		{
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderCardLost_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.InsiderCardLost model)
		{
            string strJson = Common.Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderCardLost_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string LostID)
		{
            ConfigWebService.Insider_dal.InsiderCardLost_Delete(LostID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.InsiderCardLost GetModel(string LostID)
		{
            // No UnZip on this path; the string is deserialized and cast, so a null result yields
            // null and a mismatched type throws InvalidCastException.
            string strJson = ConfigWebService.Insider_dal.InsiderCardLost_GetModel(LostID);
			return (MELSALIN.Model.InsiderCardLost)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            string strJson = ConfigWebService.Insider_dal.InsiderCardLost_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderCardLost> GetList(string strWhere)
        {
            // Same order as GetDataSet: fetch by strWhere, unzip, deserialize, then cast to IList
            // of InsiderCardLost.
            string strJson = ConfigWebService.Insider_dal.InsiderCardLost_GetList(strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.InsiderCardLost>)Common.Serialization.DeSerialize(strJson);
        }
	}
}
