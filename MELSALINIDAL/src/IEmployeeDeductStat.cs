// 补齐：MELSALIN.IDAL.IEmployeeDeductStat（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.EmployeeDeductStat 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// EmployeeDeductStat 数据访问接口
    /// </summary>
    public interface IEmployeeDeductStat
    {
        /// <summary>
        /// There are no key-based members here, only two queries. Both take the same four arguments
        /// (ShopID, a SmallDate to LargeDate pair and an int DeductType) and differ in returning a
        /// DataSet or a list of EmployeeDeductStat models.
        /// </summary>
        DataSet GetDataSet(string ShopID, DateTime SmallDate, DateTime LargeDate, int DeductType);
        IList<MELSALIN.Model.EmployeeDeductStat> GetList(string ShopID, DateTime SmallDate, DateTime LargeDate, int DeductType);
    }
}
