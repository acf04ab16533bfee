/*
 * Forwards ISuiteOrderTakeGoodOtherWare calls to ConfigWebService.SuiteOrder_dal, keeping nothing
 * between calls. Writes serialize the model to a string, and single reads deserialize the reply
 * and cast it. List reads run the reply through Common.StringPlus.UnZip, then deserialize and cast
 * it. Delete names its parameter ServiceID and passes it as the key, as
 * SuiteOrderShootTwiceConsume also does.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrderTakeGoodOtherWare
	/// </summary>
	public class SuiteOrderTakeGoodOtherWare:ISuiteOrderTakeGoodOtherWare
	{
		public SuiteOrderTakeGoodOtherWare()
		{}
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
		{
            return ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGoodOtherWare_Exists(ID);
		}
        
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderTakeGoodOtherWare model)
		{
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGoodOtherWare_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderTakeGoodOtherWare model)
		{
            // Same serialization as Add; only the SuiteOrder_dal method called differs.
            string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGoodOtherWare_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
            ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGoodOtherWare_Delete(ServiceID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderTakeGoodOtherWare GetModel(string ID)
		{
            // No unzip on this path; null casts to null, and any other type throws
            // InvalidCastException.
            string strJson = ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGoodOtherWare_GetModel(ID);
            return (MELSALIN.Model.SuiteOrderTakeGoodOtherWare)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            // strWhere goes out unchanged. The reply is unzipped before DeSerialize and then cast
            // to DataSet, the same three steps GetList takes.
            string strJson = ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGoodOtherWare_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderTakeGoodOtherWare> GetList(string strWhere)
        {
            string strJson = ConfigWebService.SuiteOrder_dal.SuiteOrderTakeGoodOtherWare_GetList(strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.SuiteOrderTakeGoodOtherWare>)Common.Serialization.DeSerialize(strJson);
        }
	}
}
