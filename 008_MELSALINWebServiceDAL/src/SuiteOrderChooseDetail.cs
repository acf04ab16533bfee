/*
 * Serves ISuiteOrderChooseDetail by handing each of its six operations to the SuiteOrder_dal
 * object held by ConfigWebService, the same object ShootOutPhoto uses. IDs and strWhere travel as
 * plain strings and models as the string from Serialization.Serialize. Replies come back as
 * strings that DeSerialize turns into objects. No fields are kept, so any instance behaves like
 * any other.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.IDAL;
using MELSALIN.Model;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrderChooseDetail
	/// </summary>
	public class SuiteOrderChooseDetail:  MELSALIN.IDAL.ISuiteOrderChooseDetail
	{
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
            return ConfigWebService.SuiteOrder_dal.SuiteOrderChooseDetail_Exists(ID);	
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderChooseDetail model)
		{
            string strJson = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderChooseDetail_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderChooseDetail model)
		{
			// Update serializes the model exactly as Add does; only the remote method that
			// receives the string differs.
			string strJson = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderChooseDetail_Update(strJson);

		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{ 
            ConfigWebService.SuiteOrder_dal.SuiteOrderChooseDetail_Delete(ID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderChooseDetail GetModel(string ID)
		{
            string strJson = ConfigWebService.SuiteOrder_dal.SuiteOrderChooseDetail_GetModel(ID);
			return (MELSALIN.Model.SuiteOrderChooseDetail)MELSALIN.Common.Serialization.DeSerialize(strJson); ;
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public System.Data.DataSet GetDataSet(string strWhere)
		{
            string strJson = ConfigWebService.SuiteOrder_dal.SuiteOrderChooseDetail_GetDataSet(strWhere); 

            // The DataSet reply goes through StringPlus.UnZip before DeSerialize, and the cast
            // below then requires a DataSet.
            strJson = StringPlus.UnZip(strJson);
 
			return (System.Data.DataSet)MELSALIN.Common.Serialization.DeSerialize(strJson); ;
            
		}
		public IList<MELSALIN.Model.SuiteOrderChooseDetail> GetList(string strWhere)
		{
            string strJson = ConfigWebService.SuiteOrder_dal.SuiteOrderChooseDetail_GetList(strWhere);

            strJson = StringPlus.UnZip(strJson); 

			// The deserialized object must be an IList of SuiteOrderChooseDetail; any other type
			// throws InvalidCastException at this cast.
			return (IList<MELSALIN.Model.SuiteOrderChooseDetail>)MELSALIN.Common.Serialization.DeSerialize(strJson); ;
		}

		#endregion  BasicMethod
	}
}
