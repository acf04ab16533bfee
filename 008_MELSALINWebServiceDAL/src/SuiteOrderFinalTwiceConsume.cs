/*
 * Delegates ISuiteOrderFinalTwiceConsume to ConfigWebService.SuiteOrder_dal, mapping each method
 * to the SuiteOrderFinalTwiceConsume_ call of the same role and keeping no state here. Records are
 * keyed by ID. Writes send the model serialized by Common.Serialization. Reads deserialize the
 * reply, and for GetDataSet and GetList the reply is first unzipped with Common.StringPlus.UnZip.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrderFinalTwiceConsume
	/// </summary>
	public class SuiteOrderFinalTwiceConsume:ISuiteOrderFinalTwiceConsume
	{
		public SuiteOrderFinalTwiceConsume()
		{}
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
		{
            return ConfigWebService.SuiteOrder_dal.SuiteOrderFinalTwiceConsume_Exists(ID);
		}
        
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderFinalTwiceConsume model)
		{
			// Update builds its string the same way; the two differ only in the SuiteOrder_dal
			// method called.
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderFinalTwiceConsume_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderFinalTwiceConsume model)
		{
            string strJson = Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderFinalTwiceConsume_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
            ConfigWebService.SuiteOrder_dal.SuiteOrderFinalTwiceConsume_Delete(ID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderFinalTwiceConsume GetModel(string ID)
		{
            // No unzip here; the reply is deserialized and cast, so null comes back as null and a
            // wrong type throws InvalidCastException.
            string strJson = ConfigWebService.SuiteOrder_dal.SuiteOrderFinalTwiceConsume_GetModel(ID);
			return (MELSALIN.Model.SuiteOrderFinalTwiceConsume)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            // The list reply arrives packed, so it is unzipped before DeSerialize; strWhere goes
            // through unchanged.
            string strJson = ConfigWebService.SuiteOrder_dal.SuiteOrderFinalTwiceConsume_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderFinalTwiceConsume> GetList(string strWhere)
        {
            string strJson = ConfigWebService.SuiteOrder_dal.SuiteOrderFinalTwiceConsume_GetList(strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.SuiteOrderFinalTwiceConsume>)Common.Serialization.DeSerialize(strJson);
        }
	}
}
