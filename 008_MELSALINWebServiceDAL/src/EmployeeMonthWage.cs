/*
 * Exposes EmployeeMonthWage records through IEmployeeMonthWage by delegating to
 * ConfigWebService.Employee_dal, the same object the deduction setup classes use. Each method is a
 * single call. Writes serialize the model and send it, and Exists and Delete send only the ID.
 * Reads receive a string to deserialize, unzipping it first only for GetDataSet and GetList.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:EmployeeMonthWage
	/// </summary>
	public class EmployeeMonthWage:IEmployeeMonthWage
	{
		public EmployeeMonthWage()
		{}
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
		{
            return ConfigWebService.Employee_dal.EmployeeMonthWage_Exists(ID);
		}
        
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.EmployeeMonthWage model)
		{
			// Serialize runs first, so the model's state at the moment of the call is what gets
			// sent.
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.Employee_dal.EmployeeMonthWage_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.EmployeeMonthWage model)
		{
            string strJson = Common.Serialization.Serialize(model);
            ConfigWebService.Employee_dal.EmployeeMonthWage_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
            // Only the ID is sent; nothing here checks whether the record exists, and that outcome
            // is left to Employee_dal.
            ConfigWebService.Employee_dal.EmployeeMonthWage_Delete(ID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.EmployeeMonthWage GetModel(string ID)
		{
            // The reply is cast straight to the model type, with no unzip step.
            string strJson = ConfigWebService.Employee_dal.EmployeeMonthWage_GetModel(ID);
			return (MELSALIN.Model.EmployeeMonthWage)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            // strWhere reaches Employee_dal exactly as given, and the packed reply is unzipped
            // before it can be deserialized into a DataSet.
            string strJson = ConfigWebService.Employee_dal.EmployeeMonthWage_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.EmployeeMonthWage> GetList(string strWhere)
        {
            string strJson = ConfigWebService.Employee_dal.EmployeeMonthWage_GetList(strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.EmployeeMonthWage>)Common.Serialization.DeSerialize(strJson);
        }
	}
}
