/*
 * Report queries pass shop, date and period arguments to one IStat data object, made once per
 * instance, and return its data sets unchanged. Every DateTime argument is cut to its Date part
 * first, so any time of day reaches the data layer as midnight. Year, month and type numbers pass
 * through with no range check here. No method keeps state between calls.
 */
using System;
using System.Data;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 业务层
    /// </summary>
    public class Stat
    {
        #region 构造函数
        private readonly IStat dal = DataAccess.CreateStat();
        public Stat()
        { }
        #endregion  成员方法

        #region 具体方法


        /// <summary>
        /// 婚纱订单报表
        /// </summary>
        public DataSet WareSellOrder(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            // A LargeDate holding an afternoon time arrives as that day's midnight. Whether that
            // last day counts in full depends on how the data layer compares the end of the range.
            return dal.WareSellOrder(ShopID, SmallDate.Date, LargeDate.Date);
        }
        /// <summary>
        /// 婚飞订单报表
        /// </summary>
        public DataSet SuiteSellOrder(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            return dal.SuiteSellOrder(ShopID, SmallDate.Date, LargeDate.Date);
        }


        /// <summary>
        /// 婚纱月度考核表
        /// </summary>
        public DataSet SuiteSellAssay(string ShopID, int SmallYear, int SmallMonth, int LargeYear, int LargeMonth)
        {
            // The period is given as two year-and-month pairs and forwarded as they are. A month
            // of 13, or a start after the end, is not rejected here.
            return dal.SuiteSellAssay(ShopID, SmallYear, SmallMonth, LargeYear, LargeMonth);
        }
        /// <summary>
        /// 婚纱退单分析报表
        /// </summary>
        public DataSet SuiteBackAnalyse(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            return dal.SuiteBackAnalyse(ShopID, SmallDate.Date, LargeDate.Date);
        }
        /// <summary>
        /// 客户消费金额排名报表
        /// </summary>
        public DataSet CustomerConsumeMoneyOrder(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            return dal.CustomerConsumeMoneyOrder(ShopID, SmallDate.Date, LargeDate.Date);
        }
        /// <summary>
        /// 客户消费次数排名报表
        /// </summary>
        public DataSet CustomerConsumeCountOrder(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            return dal.CustomerConsumeCountOrder(ShopID, SmallDate.Date, LargeDate.Date);
        }
        /// <summary>
        /// 客户区域统计报表
        /// </summary>
        public DataSet CustomerAreaOrder(string ShopID)
        {
            // Takes only the shop, so this layer sets no period on the report.
            return dal.CustomerAreaOrder(ShopID);
        }
        /// <summary>
        /// 员工接待记录报表
        /// </summary>
        public DataSet EmployeeWelcomedOrder(string ShopID, int EmployeeType, DateTime SmallDate, DateTime LargeDate)
        {
            // EmployeeType is a bare number whose meaning is set by the data layer. It is passed
            // unchecked, while both dates are cut to midnight.
            return dal.EmployeeWelcomedOrder(ShopID, EmployeeType, SmallDate.Date, LargeDate.Date);
        }
        /// <summary>
        /// 员工奖罚记录报表
        /// </summary>
        public DataSet EmployeeHortatePunishStat(string ShopID, int HortatePunishType, DateTime SmallDate, DateTime LargeDate)
        {
            // HortatePunishType is forwarded as given. Only the dates are changed, losing their
            // time of day.
            return dal.EmployeeHortatePunishStat(ShopID, HortatePunishType, SmallDate.Date, LargeDate.Date);
        }
        /// <summary>
        /// 婚纱订单成本测算
        /// </summary>
        public DataSet SuiteCostCalc(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            return dal.SuiteCostCalc(ShopID, SmallDate.Date, LargeDate.Date);
        }
        /// <summary>
        /// 客户正在进行的订单
        /// </summary>
        public DataSet GetDoingOrder(string ShopID, int DoingType)
        {
            // DoingType is a bare number passed through, and no dates are involved.
            return dal.GetDoingOrder(ShopID, DoingType);
        }
        /// <summary>
        /// 试衣间安排报表
        /// </summary>
        public DataSet SalesRoomCalendar(string ShopID, int Year, int Month)
        {
            // Year and Month select a single month and are passed unchecked.
            return dal.SalesRoomCalendar(ShopID, Year, Month);
        }
        /// <summary>
        /// 营业收入统计报表
        /// </summary>
        public DataSet BussinessIncomeStat(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            return dal.BussinessIncomeStat(ShopID, SmallDate.Date, LargeDate.Date);
        }
        /// <summary>
        /// 收入分析报表
        /// </summary>
        public DataSet InComeIndagateAssay(string ShopID,  DateTime SmallDate, DateTime LargeDate)
        {
            return dal.InComeIndagateAssay(ShopID, SmallDate.Date, LargeDate.Date);
        }

        /// <summary>
        /// 会员加积分订单统计表
        /// </summary>
        public DataSet InsiderAddIntegralOrder(string ShopID)
        {
            // Only the shop ID is sent; this report takes no dates or types.
            return dal.InsiderAddIntegralOrder(ShopID);
        }
        #endregion
    }
}
