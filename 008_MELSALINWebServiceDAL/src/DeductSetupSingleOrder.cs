/*
 * Forwards every IDeductSetupSingleOrder operation to the same-named DeductSetupSingleOrder_
 * method on ConfigWebService.Employee_dal, with no state held between calls. Models travel as
 * strings. Add and Update serialize them with Common.Serialization, and reads deserialize and cast
 * the reply. For the two list reads, the reply is first unzipped with Common.StringPlus.UnZip.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:DeductSetupSingleOrder
	/// </summary>
	public class DeductSetupSingleOrder:IDeductSetupSingleOrder
	{
		public DeductSetupSingleOrder()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string DeductID)
		{
            // Returns the Employee_dal result as is; DeductID is not checked here before the call.
            return ConfigWebService.Employee_dal.DeductSetupSingleOrder_Exists(DeductID);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.DeductSetupSingleOrder model)
		{
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.Employee_dal.DeductSetupSingleOrder_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.DeductSetupSingleOrder model)
		{
            string strJson = Common.Serialization.Serialize(model);
            ConfigWebService.Employee_dal.DeductSetupSingleOrder_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string DeductID)
		{
            ConfigWebService.Employee_dal.DeductSetupSingleOrder_Delete(DeductID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.DeductSetupSingleOrder GetModel(string DeductID)
		{
            // This reply is deserialized without UnZip, unlike GetDataSet and GetList; a null
            // result casts to null rather than throwing.
            string strJson = ConfigWebService.Employee_dal.DeductSetupSingleOrder_GetModel(DeductID);
			return (MELSALIN.Model.DeductSetupSingleOrder)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            string strJson = ConfigWebService.Employee_dal.DeductSetupSingleOrder_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.DeductSetupSingleOrder> GetList(string strWhere)
        {
            // Unzip must run before DeSerialize here, as in GetDataSet. The result is then cast to
            // a typed IList, so a payload holding another type throws InvalidCastException.
            string strJson = ConfigWebService.Employee_dal.DeductSetupSingleOrder_GetList(strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.DeductSetupSingleOrder>)Common.Serialization.DeSerialize(strJson);

        }
		#endregion  BasicMethod
	}
}
