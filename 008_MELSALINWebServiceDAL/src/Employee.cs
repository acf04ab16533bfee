/*
 * Forwards employee record operations to the Employee_dal service proxy on ConfigWebService, which
 * is also used by other classes here. Models travel as strings made by Serialization.Serialize,
 * and replies are rebuilt with Serialization.DeSerialize and cast to the expected type. List and
 * DataSet replies are passed through StringPlus.UnZip before deserializing, but single models are
 * not.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Common;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:Employee
	/// </summary>
	public class Employee:IEmployee
	{
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string EmployeeID)
        {
            return ConfigWebService.Employee_dal.Employee_Exists(EmployeeID);
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.Employee model)
		{
            string _strObject = Serialization.Serialize(model);
            // Add and Update differ only in the service method called; both send the complete
            // serialized model.
            ConfigWebService.Employee_dal.Employee_Add(_strObject);
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.Employee model)
		{
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Employee_dal.Employee_Update(_strObject);
		}

		/// <summary>
		/// 删除一条数据
        /// </summary>
        public void Delete(string EmployeeID)
        {
            ConfigWebService.Employee_dal.Employee_Delete(EmployeeID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.Employee GetModel(string EmployeeID)
		{
            string _strResult = ConfigWebService.Employee_dal.Employee_GetModel(EmployeeID);
            // The cast is checked only at run time, so a reply of another type throws
            // InvalidCastException here.
            return (MELSALIN.Model.Employee)Serialization.DeSerialize(_strResult);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
            string _strResult = ConfigWebService.Employee_dal.Employee_GetDataSet(strWhere);
            _strResult = StringPlus.UnZip(_strResult);
            return (DataSet)Serialization.DeSerialize(_strResult);
		}
        public IList<MELSALIN.Model.Employee> GetList(string strWhere)
		{
            string _strResult = ConfigWebService.Employee_dal.Employee_GetList(strWhere);
            // The reply is unzipped, then deserialized into a typed list.
            _strResult = StringPlus.UnZip(_strResult);
            return (IList<MELSALIN.Model.Employee>)Serialization.DeSerialize(_strResult);
		}

	}
}
