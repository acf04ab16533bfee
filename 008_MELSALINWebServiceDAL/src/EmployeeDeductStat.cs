/*
 * Fetches employee deduction statistics for one shop, a date range and a deduction type from the
 * Employee_dal service proxy, either as a DataSet or as a typed list. Both calls forward the four
 * filters unchanged, run the reply through StringPlus.UnZip, and then cast the
 * Serialization.DeSerialize result.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Common;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:EmployeeDeductStat
	/// </summary>
    public class EmployeeDeductStat : IEmployeeDeductStat
    {
        #region IEmployeeDeductStat 成员


        /// <summary>
        /// SmallDate and LargeDate are passed as given, and this code does not check that one
        /// precedes the other.
        /// </summary>
        public DataSet GetDataSet(string ShopID, DateTime SmallDate, DateTime LargeDate, int DeductType)
        {
            string _strResult = ConfigWebService.Employee_dal.EmployeeDeductStat_GetDataSet(ShopID, SmallDate, LargeDate, DeductType);
            _strResult = StringPlus.UnZip(_strResult);
            return (DataSet)Serialization.DeSerialize(_strResult);
        }

        public IList<MELSALIN.Model.EmployeeDeductStat> GetList(string ShopID, DateTime SmallDate, DateTime LargeDate, int DeductType)
        {
            string _strResult = ConfigWebService.Employee_dal.EmployeeDeductStat_GetList(ShopID, SmallDate, LargeDate, DeductType);
            _strResult = StringPlus.UnZip(_strResult);
            return (IList<MELSALIN.Model.EmployeeDeductStat>)Serialization.DeSerialize(_strResult);
        }

        #endregion
    }
}
