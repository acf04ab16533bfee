/*
 * Provides IWareInDetail by relaying each operation to ConfigWebService.Ware_dal, the same remote
 * object WareOut uses. Writes turn the model into a string with Serialization.Serialize. Reads
 * deserialize the returned string and cast it, running StringPlus.UnZip first for GetDataSet and
 * GetList. The empty constructor and the lack of fields mean an instance carries no state from one
 * call to the next.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.IDAL;
using MELSALIN.Model;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:WareInDetail
	/// </summary>
	public class WareInDetail : MELSALIN.IDAL.IWareInDetail
	{
		/// <summary>
		/// Nothing is set up here, and the methods read only the static ConfigWebService members.
		/// </summary>
		public WareInDetail()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string WareInDetailID)
		{
            return ConfigWebService.Ware_dal.WareInDetail_Exists(WareInDetailID);	
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareInDetail model)
		{
            string strJson = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.Ware_dal.WareInDetail_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareInDetail model)
		{
			string strJson = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.Ware_dal.WareInDetail_Update(strJson);

		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string WareInID)
		{ 
			// The WareInID argument is passed unchanged as the only key of the remote delete.
			ConfigWebService.Ware_dal.WareInDetail_Delete(WareInID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareInDetail GetModel(string WareInDetailID)
		{
			string strJson = ConfigWebService.Ware_dal.WareInDetail_GetModel(WareInDetailID);
			// A reply that deserializes to another type throws InvalidCastException here; a null
			// result is returned as null.
			return (MELSALIN.Model.WareInDetail)MELSALIN.Common.Serialization.DeSerialize(strJson); ;
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public System.Data.DataSet GetDataSet(string strWhere)
		{
            string strJson = ConfigWebService.Ware_dal.WareInDetail_GetDataSet(strWhere); 

            // The unzipped string must deserialize to a DataSet, or the cast below throws.
            strJson = StringPlus.UnZip(strJson);
 
			return (System.Data.DataSet)MELSALIN.Common.Serialization.DeSerialize(strJson); ;
            
		}
		public IList<MELSALIN.Model.WareInDetail> GetList(string strWhere)
		{
            string strJson = ConfigWebService.Ware_dal.WareInDetail_GetList(strWhere);

            strJson = StringPlus.UnZip(strJson); 

			return (IList<MELSALIN.Model.WareInDetail>)MELSALIN.Common.Serialization.DeSerialize(strJson); ;
		}

		#endregion  BasicMethod
	}
}
