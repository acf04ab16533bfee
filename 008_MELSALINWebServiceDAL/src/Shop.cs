/*
 * Implements IShop by forwarding each call to the Shop_ methods of ConfigWebService.System_dal,
 * keyed by shopID. Shop models are serialized to strings on Add and Update and rebuilt by
 * deserializing on reads. GetDataSet and GetList unzip the reply before deserializing it, and
 * GetModel does not.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:Shop
	/// </summary>
	public class Shop:IShop
	{
		public Shop()
		{}
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string shopID)
		{
            return ConfigWebService.System_dal.Shop_Exists(shopID);
		}
        
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Shop model)
		{
			// Serialization happens here, so System_dal receives a string rather than the Shop
			// object.
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.System_dal.Shop_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Shop model)
		{
            string strJson = Common.Serialization.Serialize(model);
            ConfigWebService.System_dal.Shop_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string shopID)
		{
            ConfigWebService.System_dal.Shop_Delete(shopID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Shop GetModel(string shopID)
		{
            // Cast directly to Shop: a null reply gives null, and any other type throws
            // InvalidCastException.
            string strJson = ConfigWebService.System_dal.Shop_GetModel(shopID);
			return (MELSALIN.Model.Shop)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            string strJson = ConfigWebService.System_dal.Shop_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.Shop> GetList(string strWhere)
        {
            // strWhere is passed through unchanged; the packed reply is unzipped, deserialized and
            // cast to IList of Shop.
            string strJson = ConfigWebService.System_dal.Shop_GetList(strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.Shop>)Common.Serialization.DeSerialize(strJson);
        }
	}
}
