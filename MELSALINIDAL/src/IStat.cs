// 补齐：MELSALIN.IDAL.IStat（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.Stat 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// Stat 数据访问接口
    /// </summary>
    public interface IStat
    {
        /// <summary>
        /// Every report here returns an untyped DataSet and takes a ShopID first. The date-range
        /// reports take SmallDate before LargeDate; the interface does not say whether the bounds
        /// are inclusive.
        /// </summary>
        DataSet WareSellOrder(string ShopID, DateTime SmallDate, DateTime LargeDate);
        DataSet SuiteSellOrder(string ShopID, DateTime SmallDate, DateTime LargeDate);
        /// <summary>
        /// SuiteSellAssay takes its range as separate int year and month pairs rather than DateTime
        /// values, in the order SmallYear, SmallMonth, LargeYear, LargeMonth.
        /// </summary>
        DataSet SuiteSellAssay(string ShopID, int SmallYear, int SmallMonth, int LargeYear, int LargeMonth);
        DataSet SuiteBackAnalyse(string ShopID, DateTime SmallDate, DateTime LargeDate);
        /// <summary>
        /// System.DateTime here is the same type as DateTime in the other signatures.
        /// </summary>
        DataSet CustomerConsumeMoneyOrder(string ShopID, System.DateTime SmallDate, System.DateTime LargeDate);
        DataSet CustomerConsumeCountOrder(string ShopID, System.DateTime SmallDate, System.DateTime LargeDate);
        /// <summary>
        /// CustomerAreaOrder and InsiderAddIntegralOrder take only a ShopID, with no date range.
        /// </summary>
        DataSet CustomerAreaOrder(string ShopID);
        /// <summary>
        /// EmployeeType is an int code. This interface does not define which values are accepted.
        /// </summary>
        DataSet EmployeeWelcomedOrder(string ShopID, int EmployeeType, DateTime SmallDate, DateTime LargeDate);
        /// <summary>
        /// HortatePunishType is declared as System.Int32, which is the same type as int.
        /// </summary>
        DataSet EmployeeHortatePunishStat(string ShopID, System.Int32 HortatePunishType, System.DateTime SmallDate, System.DateTime LargeDate);
        DataSet SuiteCostCalc(string ShopID, DateTime SmallDate, DateTime LargeDate);
        /// <summary>
        /// DoingType is an int code with no accepted values defined here.
        /// </summary>
        DataSet GetDoingOrder(string ShopID, int DoingType);
        /// <summary>
        /// SalesRoomCalendar takes one Year and Month as ints rather than a date range.
        /// </summary>
        DataSet SalesRoomCalendar(string ShopID, int Year, int Month);
        DataSet BussinessIncomeStat(string ShopID, DateTime SmallDate, DateTime LargeDate);
        DataSet InComeIndagateAssay(string ShopID, DateTime SmallDate, DateTime LargeDate);
        DataSet InsiderAddIntegralOrder(string ShopID);
    }
}
