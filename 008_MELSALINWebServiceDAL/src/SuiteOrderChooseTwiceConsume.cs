/*
 * Sends SuiteOrderChooseTwiceConsume operations to the SuiteOrder_dal web-service proxy held by
 * ConfigWebService and stores nothing locally. Add and Update serialize the model to a string
 * before calling. GetModel deserializes the returned string directly. GetDataSet and GetList unzip
 * the returned string and then deserialize it. Each read is cast with as, so a reply of some other
 * type gives null instead of throwing.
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
	/// 数据访问类:SuiteOrderChooseTwiceConsume
	/// </summary>
    public class SuiteOrderChooseTwiceConsume : ISuiteOrderChooseTwiceConsume
	{
		#region  成员方法

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
            return ConfigWebService.SuiteOrder_dal.SuiteOrderChooseTwiceConsume_Exists(ID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderChooseTwiceConsume model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderChooseTwiceConsume_Add(strModel);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderChooseTwiceConsume model)
		{
            string strModel = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderChooseTwiceConsume_Update(strModel);
		}


		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
            ConfigWebService.SuiteOrder_dal.SuiteOrderChooseTwiceConsume_Delete(ID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderChooseTwiceConsume GetModel(string ID)
		{
            string strModel = ConfigWebService.SuiteOrder_dal.SuiteOrderChooseTwiceConsume_GetModel(ID);
            // There is no UnZip for single records; only the collection queries decompress.
            return Serialization.DeSerialize(strModel) as MELSALIN.Model.SuiteOrderChooseTwiceConsume;
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string strDataSet = ConfigWebService.SuiteOrder_dal.SuiteOrderChooseTwiceConsume_GetDataSet(strWhere);
            // Must run before DeSerialize, which is handed the decompressed text.
            strDataSet = StringPlus.UnZip(strDataSet);
            return Serialization.DeSerialize(strDataSet) as DataSet;
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrderChooseTwiceConsume> GetList(string strWhere)
		{
            // The filter string goes to the remote call as given, with no local check.
            string strList = ConfigWebService.SuiteOrder_dal.SuiteOrderChooseTwiceConsume_GetList(strWhere);
            strList = StringPlus.UnZip(strList);
            return Serialization.DeSerialize(strList) as IList<MELSALIN.Model.SuiteOrderChooseTwiceConsume>;
		}
		#endregion  成员方法
	}
}
