/*
 * Routes IOutsideSendWare operations, keyed by ID, to ConfigWebService.SuiteOrder_dal, the object
 * shared with the SuiteOrder classes here. Writes serialize the model to a string first. Reads
 * deserialize the returned string and cast it, unzipping with Common.StringPlus.UnZip only on the
 * GetDataSet and GetList paths.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:OutsideSendWare
	/// </summary>
	public class OutsideSendWare:IOutsideSendWare
	{
		public OutsideSendWare()
		{}
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
		{
            // The boolean comes straight from SuiteOrder_dal and nothing here caches it, so each
            // call reaches SuiteOrder_dal again.
            return ConfigWebService.SuiteOrder_dal.OutsideSendWare_Exists(ID);
		}
        
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.OutsideSendWare model)
		{
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.OutsideSendWare_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.OutsideSendWare model)
		{
            string strJson = Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.OutsideSendWare_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
            ConfigWebService.SuiteOrder_dal.OutsideSendWare_Delete(ID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.OutsideSendWare GetModel(string ID)
		{
            // Deserialized without unzipping, unlike the list reads; a null reply casts to null.
            string strJson = ConfigWebService.SuiteOrder_dal.OutsideSendWare_GetModel(ID);
			return (MELSALIN.Model.OutsideSendWare)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            // Unzip first, then DeSerialize, then cast to DataSet. Reversing the first two steps
            // would hand DeSerialize the packed string.
            string strJson = ConfigWebService.SuiteOrder_dal.OutsideSendWare_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.OutsideSendWare> GetList(string strWhere)
        {
            string strJson = ConfigWebService.SuiteOrder_dal.OutsideSendWare_GetList(strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.OutsideSendWare>)Common.Serialization.DeSerialize(strJson);
        }
	}
}
