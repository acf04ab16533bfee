/*
 * Implements IShootOutPhoto by forwarding each call to ConfigWebService.SuiteOrder_dal instead of
 * reaching a database here. Add and Update serialize the whole model with Serialization.Serialize
 * and send that string. The reads get a string back, deserialize it and cast the result, and the
 * two list reads run StringPlus.UnZip on it first. The class keeps no state, so calls may come in
 * any order.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.IDAL;
using MELSALIN.Model;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:ShootOutPhoto
	/// </summary>
	public class ShootOutPhoto : MELSALIN.IDAL.IShootOutPhoto
	{
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
            return ConfigWebService.SuiteOrder_dal.ShootOutPhoto_Exists(ID);	
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.ShootOutPhoto model)
		{
            // The whole model is serialized, not just changed fields, and the remote call receives
            // only this string.
            string strJson = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.ShootOutPhoto_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.ShootOutPhoto model)
		{
			string strJson = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.ShootOutPhoto_Update(strJson);

		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{ 
            ConfigWebService.SuiteOrder_dal.ShootOutPhoto_Delete(ID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.ShootOutPhoto GetModel(string ID)
		{
            string strJson = ConfigWebService.SuiteOrder_dal.ShootOutPhoto_GetModel(ID);
			// If DeSerialize returns null, the cast gives null; an object of any other type throws
			// InvalidCastException.
			return (MELSALIN.Model.ShootOutPhoto)MELSALIN.Common.Serialization.DeSerialize(strJson); ;
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public System.Data.DataSet GetDataSet(string strWhere)
		{
            string strJson = ConfigWebService.SuiteOrder_dal.ShootOutPhoto_GetDataSet(strWhere); 

            // Only GetDataSet and GetList pass the reply through UnZip, while GetModel
            // deserializes its reply as received, so the two read paths are not interchangeable.
            strJson = StringPlus.UnZip(strJson);
 
			return (System.Data.DataSet)MELSALIN.Common.Serialization.DeSerialize(strJson); ;
            
		}
		public IList<MELSALIN.Model.ShootOutPhoto> GetList(string strWhere)
		{
            string strJson = ConfigWebService.SuiteOrder_dal.ShootOutPhoto_GetList(strWhere);

            strJson = StringPlus.UnZip(strJson); 

			return (IList<MELSALIN.Model.ShootOutPhoto>)MELSALIN.Common.Serialization.DeSerialize(strJson); ;
		}

		#endregion  BasicMethod
	}
}
