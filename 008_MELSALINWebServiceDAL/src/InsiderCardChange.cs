/*
 * Relays InsiderCardChange reads and writes, keyed by ChangeID, to ConfigWebService.Insider_dal
 * without keeping any state. The model is serialized to a string on the way out. Strings coming
 * back are deserialized into objects. The two list-style queries also unzip the reply before
 * deserializing it. Results are cast with as, so a reply of the wrong type gives null rather than
 * an exception.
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
	/// 数据访问类:InsiderCardChange
	/// </summary>
	public class InsiderCardChange : IInsiderCardChange
	{
		#region  成员方法

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ChangeID)
		{
            return ConfigWebService.Insider_dal.InsiderCardChange_Exists(ChangeID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.InsiderCardChange model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderCardChange_Add(strModel);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.InsiderCardChange model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderCardChange_Update(strModel);
		}


		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ChangeID)
		{
            ConfigWebService.Insider_dal.InsiderCardChange_Delete(ChangeID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.InsiderCardChange GetModel(string ChangeID)
		{
            string strModel = ConfigWebService.Insider_dal.InsiderCardChange_GetModel(ChangeID);
            // No UnZip on this path; the returned model string is deserialized directly.
            return Serialization.DeSerialize(strModel) as MELSALIN.Model.InsiderCardChange;
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string strDataSet = ConfigWebService.Insider_dal.InsiderCardChange_GetDataSet(strWhere);
            // Must precede DeSerialize, which works on the decompressed string.
            strDataSet = StringPlus.UnZip(strDataSet);
            return Serialization.DeSerialize(strDataSet) as DataSet;
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.InsiderCardChange> GetList(string strWhere)
		{
            // strWhere is forwarded as given; nothing is filtered locally.
            string strList = ConfigWebService.Insider_dal.InsiderCardChange_GetList(strWhere);
            strList = StringPlus.UnZip(strList);
            return Serialization.DeSerialize(strList) as IList<MELSALIN.Model.InsiderCardChange>;
		}
		#endregion  成员方法
	}
}
