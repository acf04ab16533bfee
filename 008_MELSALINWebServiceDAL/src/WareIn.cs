/*
 * Implements IWareIn through ConfigWebService.Ware_dal, one call per method, keyed by WareInID.
 * Add and Update send the model as a string from Common.Serialization.Serialize. Reads deserialize
 * and cast the reply: GetDataSet and GetList unzip it via Common.StringPlus.UnZip first, and
 * GetModel uses it as received.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:WareIn
	/// </summary>
	public class WareIn:IWareIn
	{
		public WareIn()
		{}
		#region  BasicMethod
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareInID)
		{
            return ConfigWebService.Ware_dal.WareIn_Exists(WareInID);
		}
        
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareIn model)
		{
			// The model is serialized before the call, so Ware_dal receives a string, not the
			// WareIn object.
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.Ware_dal.WareIn_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareIn model)
		{
            string strJson = Common.Serialization.Serialize(model);
            ConfigWebService.Ware_dal.WareIn_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string WareInID)
		{
            ConfigWebService.Ware_dal.WareIn_Delete(WareInID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareIn GetModel(string WareInID)
		{
            // A null reply casts to null; any other deserialized type throws InvalidCastException.
            string strJson = ConfigWebService.Ware_dal.WareIn_GetModel(WareInID);
			return (MELSALIN.Model.WareIn)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            string strJson = ConfigWebService.Ware_dal.WareIn_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.WareIn> GetList(string strWhere)
        {
            // strWhere is forwarded unchanged, and the packed reply is unzipped before
            // deserializing into the IList.
            string strJson = ConfigWebService.Ware_dal.WareIn_GetList( strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.WareIn>)Common.Serialization.DeSerialize(strJson);
        }
		#endregion  BasicMethod
	}
}
