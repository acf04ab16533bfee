// 补齐：MELSALIN.IDAL.IEmployeeMonthWage（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.EmployeeMonthWage 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// EmployeeMonthWage 数据访问接口
    /// </summary>
    public interface IEmployeeMonthWage
    {
        /// <summary>
        /// One ID string is the key for Exists, Delete and GetModel, while Add and Update receive
        /// that key inside the EmployeeMonthWage model.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.EmployeeMonthWage model);
        void Update(MELSALIN.Model.EmployeeMonthWage model);
        void Delete(string ID);
        MELSALIN.Model.EmployeeMonthWage GetModel(string ID);
        /// <summary>
        /// Both query members take strWhere; GetDataSet yields a DataSet, and GetList yields a list
        /// of EmployeeMonthWage models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.EmployeeMonthWage> GetList(string strWhere);
    }
}
