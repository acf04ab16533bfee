/*
 * Forwards SuiteOrder operations, keyed by OrderID, to the SuiteOrder_dal web-service proxy under
 * ConfigWebService, and the class keeps no state. Outgoing models are serialized to strings.
 * Incoming strings are deserialized and cast with as, so a mismatched type becomes null. Only the
 * DataSet and list replies are unzipped, and always before deserialization.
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
	/// 数据访问类:SuiteOrder
	/// </summary>
	public class SuiteOrder : ISuiteOrder
	{
		#region  成员方法

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string OrderID)
		{
            return ConfigWebService.SuiteOrder_dal.SuiteOrder_Exists(OrderID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrder model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrder_Add(strModel);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrder model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrder_Update(strModel);
		}


		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string OrderID)
		{
            ConfigWebService.SuiteOrder_dal.SuiteOrder_Delete(OrderID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrder GetModel(string OrderID)
		{
            string strModel = ConfigWebService.SuiteOrder_dal.SuiteOrder_GetModel(OrderID);
            // The single-order reply is not unzipped; it is deserialized as returned.
            return Serialization.DeSerialize(strModel) as MELSALIN.Model.SuiteOrder;
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string strDataSet = ConfigWebService.SuiteOrder_dal.SuiteOrder_GetDataSet(strWhere);
            // Decompression first; DeSerialize operates on the unzipped string.
            strDataSet = StringPlus.UnZip(strDataSet);
            return Serialization.DeSerialize(strDataSet) as DataSet;
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrder> GetList(string strWhere)
		{
            // strWhere is passed through unchanged, with no local filtering.
            string strList = ConfigWebService.SuiteOrder_dal.SuiteOrder_GetList(strWhere);
            strList = StringPlus.UnZip(strList);
            return Serialization.DeSerialize(strList) as IList<MELSALIN.Model.SuiteOrder>;
		}
		#endregion  成员方法
	}
}
