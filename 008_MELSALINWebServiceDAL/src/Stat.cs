/*
 * Serves sales, customer, employee and income statistics as DataSets by forwarding each request to
 * a web service proxy held on ConfigWebService. Every method takes the same three steps: it calls
 * the proxy with its filter values, passes the returned string through StringPlus.UnZip, then
 * deserializes the result and casts it to DataSet. The class keeps no state of its own, so its
 * methods may be called in any order.
 */
using System;
using MELSALIN.Model;
using MELSALIN.Common;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// Callers holding an IDAL.IStat reach the web service through this class without handling the
    /// unzip and deserialize steps themselves.
    /// </summary>
    public class Stat : IDAL.IStat
    {
        #region IStat 成员
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            // Unlike the other methods, this one calls SuiteOrder_GetDataSet on the SuiteOrder
            // proxy and passes the strWhere text to the service unchanged.
            string UnZipString = ConfigWebService.SuiteOrder_dal.SuiteOrder_GetDataSet(strWhere);
            // DeSerialize is given the unzipped text, so the unzip step must come first; swapping
            // the two steps would pass it the raw reply instead.
            UnZipString = StringPlus.UnZip(UnZipString);
            // Because this is an explicit cast, an object of another type throws
            // InvalidCastException, while a null result is returned as null. The same holds for
            // every method below.
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        public System.Data.DataSet WareSellOrder(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            // .Date drops the time of day, so a bound of 15:30 on some day is sent as midnight of
            // that day. Each date-range method trims both ends this way.
            string UnZipString = ConfigWebService.Stat_dal.Stat_WareSellOrder(ShopID,SmallDate.Date,LargeDate.Date);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        public System.Data.DataSet SuiteSellOrder(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_SuiteSellOrder(ShopID,SmallDate.Date, LargeDate.Date);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        /// <summary>
        /// This range is given as year and month numbers, which reach the service as they are, with
        /// no check that the months lie between 1 and 12.
        /// </summary>
        public System.Data.DataSet SuiteSellAssay(string ShopID, int SmallYear, int SmallMonth, int LargeYear, int LargeMonth)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_SuiteSellAssay(ShopID, SmallYear, SmallMonth, LargeYear, LargeMonth);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        public System.Data.DataSet SuiteBackAnalyse(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_SuiteBackAnalyse(ShopID, SmallDate.Date, LargeDate.Date);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        public System.Data.DataSet CustomerConsumeMoneyOrder(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_CustomerConsumeMoneyOrder(ShopID, SmallDate.Date, LargeDate.Date);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        public System.Data.DataSet CustomerConsumeCountOrder(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_CustomerConsumeCountOrder(ShopID, SmallDate.Date, LargeDate.Date);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        /// <summary>
        /// Only the shop ID is sent, so this side applies no date filter.
        /// </summary>
        public System.Data.DataSet CustomerAreaOrder(string ShopID)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_CustomerAreaOrder(ShopID);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        /// <summary>
        /// EmployeeType is forwarded as a plain int without validation, as are HortatePunishType
        /// and DoingType below; the service decides what each value selects.
        /// </summary>
        public System.Data.DataSet EmployeeWelcomedOrder(string ShopID, int EmployeeType, DateTime SmallDate, DateTime LargeDate)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_EmployeeWelcomedOrder(ShopID, EmployeeType, SmallDate.Date, LargeDate.Date);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        public System.Data.DataSet EmployeeHortatePunishStat(string ShopID, int HortatePunishType, DateTime SmallDate, DateTime LargeDate)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_EmployeeHortatePunishStat(ShopID, HortatePunishType, SmallDate.Date, LargeDate.Date);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        public System.Data.DataSet SuiteCostCalc(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_SuiteCostCalc(ShopID, SmallDate.Date, LargeDate.Date);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        public System.Data.DataSet GetDoingOrder(string ShopID, int DoingType)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_GetDoingOrder(ShopID, DoingType);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        /// <summary>
        /// Year and Month select a single month and are sent without range checks.
        /// </summary>
        public System.Data.DataSet SalesRoomCalendar(string ShopID, int Year, int Month)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_SalesRoomCalendar(ShopID,Year,Month);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        public System.Data.DataSet BussinessIncomeStat(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_BussinessIncomeStat(ShopID, SmallDate.Date, LargeDate.Date);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        public System.Data.DataSet InComeIndagateAssay(string ShopID,DateTime SmallDate, DateTime LargeDate)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_InComeIndagateAssay(ShopID, SmallDate.Date, LargeDate.Date);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        /// <summary>
        /// Only the shop ID is sent, as in CustomerAreaOrder, and the reply takes the same
        /// unzip-then-deserialize path as every other method here.
        /// </summary>
        public System.Data.DataSet InsiderAddIntegralOrder(string ShopID)
        {
            string UnZipString = ConfigWebService.Stat_dal.Stat_InsiderAddIntegralOrder(ShopID);
            UnZipString = StringPlus.UnZip(UnZipString);
            return (System.Data.DataSet)Serialization.DeSerialize(UnZipString);
        }
        #endregion
    }
}
