/*
 * Maps the DeductSetupDesignerAndArt data-access interface onto matching calls on
 * ConfigWebService.Employee_dal and keeps no state of its own. Add and Update send the string
 * produced by Common.Serialization.Serialize. GetModel deserializes the returned string directly,
 * while GetDataSet and GetList first pass it through Common.StringPlus.UnZip. Keys and strWhere
 * are forwarded unchanged.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:DeductSetupDesignerAndArt
	/// </summary>
	public class DeductSetupDesignerAndArt:IDeductSetupDesignerAndArt
	{
		public DeductSetupDesignerAndArt()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string DeductID)
		{
            return ConfigWebService.Employee_dal.DeductSetupDesignerAndArt_Exists(DeductID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.DeductSetupDesignerAndArt model)
		{
			// Update below builds the same string; the two methods differ only in which
			// Employee_dal call receives it.
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.Employee_dal.DeductSetupDesignerAndArt_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.DeductSetupDesignerAndArt model)
		{
            string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.Employee_dal.DeductSetupDesignerAndArt_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string DeductID)
		{
            ConfigWebService.Employee_dal.DeductSetupDesignerAndArt_Delete(DeductID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.DeductSetupDesignerAndArt GetModel(string DeductID)
		{
            // A direct cast: a deserialized object of another type throws InvalidCastException,
            // and a null result comes back as null.
            string strJson = ConfigWebService.Employee_dal.DeductSetupDesignerAndArt_GetModel(DeductID);
            return (MELSALIN.Model.DeductSetupDesignerAndArt)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            // The list calls return a packed string, so it is unzipped before DeSerialize and then
            // cast to DataSet; GetModel skips the unzip step.
            string strJson = ConfigWebService.Employee_dal.DeductSetupDesignerAndArt_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.DeductSetupDesignerAndArt> GetList(string strWhere)
        {
            string strJson = ConfigWebService.Employee_dal.DeductSetupDesignerAndArt_GetList(strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.DeductSetupDesignerAndArt>)Common.Serialization.DeSerialize(strJson);
        }
		#endregion  BasicMethod
	}
}
