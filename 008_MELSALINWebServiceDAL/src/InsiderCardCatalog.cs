/*
 * Routes every InsiderCardCatalog operation to the Insider_dal web-service proxy held by
 * ConfigWebService, and the class itself holds nothing. Add and Update turn the model into a
 * string with Serialization.Serialize before sending it. GetModel deserializes the string it
 * receives. GetDataSet and GetList first unzip the received string and then deserialize it. Each
 * read ends in an as cast, so an unexpected payload type yields null instead of an exception.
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
	/// 数据访问类:InsiderCardCatalog
	/// </summary>
	public class InsiderCardCatalog : IInsiderCardCatalog
	{
		#region  成员方法

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string cardCatalogID)
		{
            return ConfigWebService.Insider_dal.InsiderCardCatalog_Exists(cardCatalogID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.InsiderCardCatalog model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderCardCatalog_Add(strModel);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.InsiderCardCatalog model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderCardCatalog_Update(strModel);
		}


		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string cardCatalogID)
		{
            ConfigWebService.Insider_dal.InsiderCardCatalog_Delete(cardCatalogID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.InsiderCardCatalog GetModel(string cardCatalogID)
		{
            string strModel = ConfigWebService.Insider_dal.InsiderCardCatalog_GetModel(cardCatalogID);
            // The single-record string is not unzipped; only the DataSet and list replies go
            // through UnZip.
            return Serialization.DeSerialize(strModel) as MELSALIN.Model.InsiderCardCatalog;
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string strDataSet = ConfigWebService.Insider_dal.InsiderCardCatalog_GetDataSet(strWhere);
            // Decompression has to happen first, because DeSerialize reads the unzipped text.
            strDataSet = StringPlus.UnZip(strDataSet);
            return Serialization.DeSerialize(strDataSet) as DataSet;
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.InsiderCardCatalog> GetList(string strWhere)
		{
            // The filter text goes to the remote call untouched.
            string strList = ConfigWebService.Insider_dal.InsiderCardCatalog_GetList(strWhere);
            strList = StringPlus.UnZip(strList);
            return Serialization.DeSerialize(strList) as IList<MELSALIN.Model.InsiderCardCatalog>;
		}
		#endregion  成员方法
	}
}
