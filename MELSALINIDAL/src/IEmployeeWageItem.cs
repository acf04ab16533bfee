// 补齐：MELSALIN.IDAL.IEmployeeWageItem（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.EmployeeWageItem 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// EmployeeWageItem 数据访问接口
    /// </summary>
    public interface IEmployeeWageItem
    {
        /// <summary>
        /// Exists and Delete take WageItemID and GetModel takes wageItemID; only the case differs,
        /// and the same string key serves all three.
        /// </summary>
        bool Exists(string WageItemID);
        void Add(MELSALIN.Model.EmployeeWageItem model);
        void Update(MELSALIN.Model.EmployeeWageItem model);
        void Delete(string WageItemID);
        MELSALIN.Model.EmployeeWageItem GetModel(string wageItemID);
        /// <summary>
        /// GetDataSet and GetList share the strWhere argument, returning a DataSet or a list of
        /// EmployeeWageItem models respectively.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.EmployeeWageItem> GetList(string strWhere);
    }
}
