/*
 * Passes SuiteOrderMarkNodeOtherWare operations to the SuiteOrder_dal web-service proxy under
 * ConfigWebService, with no state held here. Writes serialize the model into a string. Reads
 * deserialize the reply and cast it with as, giving null when the type does not match. Only
 * GetDataSet and GetList unzip the reply, and they do it before deserializing. Delete receives its
 * key as ServiceID and forwards it unchanged.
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
	/// 数据访问类:SuiteOrderMarkNodeOtherWare
	/// </summary>
    public class SuiteOrderMarkNodeOtherWare : ISuiteOrderMarkNodeOtherWare
	{
		#region  成员方法

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
            return ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNodeOtherWare_Exists(ID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderMarkNodeOtherWare model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNodeOtherWare_Add(strModel);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderMarkNodeOtherWare model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNodeOtherWare_Update(strModel);
		}


		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
            // ServiceID goes to the remote delete as the key, untouched.
            ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNodeOtherWare_Delete(ServiceID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderMarkNodeOtherWare GetModel(string ID)
		{
            string strModel = ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNodeOtherWare_GetModel(ID);
            // No decompression here; the reply string is deserialized as received.
            return Serialization.DeSerialize(strModel) as MELSALIN.Model.SuiteOrderMarkNodeOtherWare;
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string strDataSet = ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNodeOtherWare_GetDataSet(strWhere);
            // UnZip has to come before DeSerialize, which reads the expanded text.
            strDataSet = StringPlus.UnZip(strDataSet);
            return Serialization.DeSerialize(strDataSet) as DataSet;
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrderMarkNodeOtherWare> GetList(string strWhere)
		{
            string strList = ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNodeOtherWare_GetList(strWhere);
            strList = StringPlus.UnZip(strList);
            return Serialization.DeSerialize(strList) as IList<MELSALIN.Model.SuiteOrderMarkNodeOtherWare>;
		}
		#endregion  成员方法
	}
}
