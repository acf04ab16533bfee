// 补齐：MELSALIN.IDAL.IEmployee（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.Employee 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// Employee 数据访问接口
    /// </summary>
    public interface IEmployee
    {
        /// <summary>
        /// EmployeeID keys Exists, Delete and GetModel. Delete is void, so a caller wanting
        /// confirmation can check Exists before or after it.
        /// </summary>
        bool Exists(string EmployeeID);
        void Add(MELSALIN.Model.Employee model);
        void Update(MELSALIN.Model.Employee model);
        void Delete(string EmployeeID);
        MELSALIN.Model.Employee GetModel(string EmployeeID);
        /// <summary>
        /// Both query members accept a strWhere string; GetDataSet yields a DataSet, while GetList
        /// yields typed Employee models for the same argument.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.Employee> GetList(string strWhere);
    }
}
