/*
 * Implements IWareOut by delegating every method to ConfigWebService.Ware_dal, the same remote
 * object WareInDetail uses. Add and Update send the model as a serialized string, while Exists,
 * Delete and GetModel send only WareOutID. The two list reads unzip the reply before deserializing
 * it, and GetModel does not. The instance holds no fields, so calls need no particular order.
 */
using System.Data;
using System.Collections.Generic;
 
using MELSALIN.Common;
using MELSALIN.IDAL;

using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:WareOut
	/// </summary>
	public class WareOut : MELSALIN.IDAL.IWareOut
	{
		/// <summary>
		/// The constructor does no work, since every method goes through the static Ware_dal.
		/// </summary>
		public WareOut()
		{}
		#region  Method

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string WareOutID)
		{
            return ConfigWebService.Ware_dal.WareOut_Exists(WareOutID);	
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareOut model)
		{
            // Serialization covers the full model, so every field value is sent on each Add or
            // Update.
            string strJson = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.Ware_dal.WareOut_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareOut model)
		{
            string strJson = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.Ware_dal.WareOut_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string WareOutID)
		{

            ConfigWebService.Ware_dal.WareOut_Delete(WareOutID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareOut GetModel(string WareOutID)
		{
            
            string strJson = ConfigWebService.Ware_dal.WareOut_GetModel(WareOutID);
			return  (MELSALIN.Model.WareOut)MELSALIN.Common.Serialization.DeSerialize(strJson);;
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
		{
            string strJson = ConfigWebService.Ware_dal.WareOut_GetDataSet(strWhere); 

            // The DataSet reply is unzipped here; GetModel above skips this step.
            strJson = StringPlus.UnZip(strJson);

            return (System.Data.DataSet)MELSALIN.Common.Serialization.DeSerialize(strJson); 
		}

		public IList<MELSALIN.Model.WareOut> GetList(string strWhere)
		{
            string strJson = ConfigWebService.Ware_dal.WareOut_GetList(strWhere);

            strJson = StringPlus.UnZip(strJson);

            // The cast requires an IList of WareOut, and a list of any other element type throws
            // InvalidCastException.
            return (IList<MELSALIN.Model.WareOut>)MELSALIN.Common.Serialization.DeSerialize(strJson); 
		}


		#endregion  Method
	}
}
