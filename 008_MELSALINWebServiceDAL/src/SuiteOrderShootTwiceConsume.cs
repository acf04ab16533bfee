/*
 * Implements ISuiteOrderShootTwiceConsume as thin calls to ConfigWebService.SuiteOrder_dal,
 * holding no state. Add and Update send a string serialized from the model. GetModel deserializes
 * and casts the reply, and GetDataSet and GetList unzip it with Common.StringPlus.UnZip before
 * doing the same. Exists and GetModel take ID, while Delete takes a parameter named ServiceID.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrderShootTwiceConsume
	/// </summary>
	public class SuiteOrderShootTwiceConsume:ISuiteOrderShootTwiceConsume
	{
		public SuiteOrderShootTwiceConsume()
		{}
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
		{
            return ConfigWebService.SuiteOrder_dal.SuiteOrderShootTwiceConsume_Exists(ID);
		}
        
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderShootTwiceConsume model)
		{
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderShootTwiceConsume_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderShootTwiceConsume model)
		{
            string strJson = Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderShootTwiceConsume_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
            // The ServiceID argument is what SuiteOrder_dal receives as the key for deletion; no
            // other lookup happens here.
            ConfigWebService.SuiteOrder_dal.SuiteOrderShootTwiceConsume_Delete(ServiceID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderShootTwiceConsume GetModel(string ID)
		{
            // A null reply casts to null; an object of another type throws InvalidCastException.
            string strJson = ConfigWebService.SuiteOrder_dal.SuiteOrderShootTwiceConsume_GetModel(ID);
            return (MELSALIN.Model.SuiteOrderShootTwiceConsume)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            string strJson = ConfigWebService.SuiteOrder_dal.SuiteOrderShootTwiceConsume_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderShootTwiceConsume> GetList(string strWhere)
        {
            // Order matters: the reply is unzipped before DeSerialize, then cast to IList of
            // SuiteOrderShootTwiceConsume, exactly as GetDataSet does for its DataSet.
            string strJson = ConfigWebService.SuiteOrder_dal.SuiteOrderShootTwiceConsume_GetList(strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.SuiteOrderShootTwiceConsume>)Common.Serialization.DeSerialize(strJson);
        }
	}
}
