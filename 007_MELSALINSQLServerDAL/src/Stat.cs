/*
 * Each public method runs one stored procedure with the same name as the method and returns its
 * result as a DataSet. Every method follows the same steps: build a SqlParameter array whose names
 * and SQL types match the procedure's inputs, fill the values by array index, then call
 * DbHelperSQL.RunProcedure with the procedure name, the array and that name again as the third
 * argument. The class holds no fields, so calls share no state and may come in any order. The
 * rows, columns and any filtering or sorting of each result are decided by the procedure.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using MELSALIN.DBUtility;
using MELSALIN.IDAL;

namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Stat
	/// </summary>
	public class Stat:IStat
	{
		/// <summary>
		/// Empty constructor: the class keeps no state, so any instance works the same as any
		/// other.
		/// </summary>
		public Stat()
		{}
        #region  BasicMethod

        /// <summary>
        /// 商品销售数量列表
        /// </summary>
        public DataSet WareSellOrder(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            // The index assignments below depend on this order: @ShopID is slot 0, @SmallDate slot
            // 1 and @LargeDate slot 2. Reordering the array without changing those indexes would
            // bind the wrong values.
            SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                                      new SqlParameter("@SmallDate", SqlDbType.DateTime),
                                      new SqlParameter("@LargeDate", SqlDbType.DateTime)};
            // ShopID is declared as VarChar with size 50, so ADO.NET sends at most 50 characters
            // of it.
            parameters[0].Value = ShopID;
            parameters[1].Value = SmallDate;
            parameters[2].Value = LargeDate;

            // The procedure binds arguments by the "@" names, so each name must match a parameter
            // the procedure declares.
            return DbHelperSQL.RunProcedure("WareSellOrder", parameters, "WareSellOrder");
        }
        /// <summary>
        /// 套餐销售数量列表
        /// </summary>
        public DataSet SuiteSellOrder(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            // Same three-parameter shape as WareSellOrder: a shop and a date range, passed
            // unchanged.
            SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                                      new SqlParameter("@SmallDate", SqlDbType.DateTime),
                                      new SqlParameter("@LargeDate", SqlDbType.DateTime)};
            parameters[0].Value = ShopID;
            parameters[1].Value = SmallDate;
            parameters[2].Value = LargeDate;

            return DbHelperSQL.RunProcedure("SuiteSellOrder", parameters, "SuiteSellOrder");
        }
        /// <summary>
        /// 套餐销售分析
        /// </summary>
        public DataSet SuiteSellAssay(string ShopID, int SmallYear, int SmallMonth, int LargeYear, int LargeMonth)
		{
			// Unlike the date-range methods, the range here is given as two year/month pairs in
			// four Int parameters, and the procedure combines them.
			SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                    new SqlParameter("@SmallYear", SqlDbType.Int),
                    new SqlParameter("@SmallMonth", SqlDbType.Int),
                    new SqlParameter("@LargeYear", SqlDbType.Int),
                    new SqlParameter("@LargeMonth", SqlDbType.Int)};
			// Indexes 0 to 4 follow the array order: shop, then start year and month, then end
			// year and month.
			parameters[0].Value = ShopID;
			parameters[1].Value = SmallYear;
			parameters[2].Value = SmallMonth;
			parameters[3].Value = LargeYear;
			parameters[4].Value = LargeMonth;

			// The method checks nothing itself, so a start pair later than the end pair goes to
			// the procedure as given.
			return DbHelperSQL.RunProcedure("SuiteSellAssay",parameters,"SuiteSellAssay");
		}
		/// <summary>
		/// 退货分析
		/// </summary>
		public DataSet SuiteBackAnalyse(string ShopID, DateTime SmallDate, DateTime LargeDate)
		{
			// Shop plus date range, built the same way as the other date-range methods.
			SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                    new SqlParameter("@SmallDate", SqlDbType.DateTime),
                    new SqlParameter("@LargeDate", SqlDbType.DateTime)};
			parameters[0].Value = ShopID;
			parameters[1].Value = SmallDate;
			parameters[2].Value = LargeDate;

			return DbHelperSQL.RunProcedure("SuiteBackAnalyse",parameters,"SuiteBackAnalyse");
		}
		/// <summary>
		/// 客户消费金额排行
		/// </summary>
		public DataSet CustomerConsumeMoneyOrder(string ShopID, System.DateTime SmallDate, System.DateTime LargeDate)
		{
			// The ordering of customers by amount is left to the procedure; this method only
			// supplies the shop and the date bounds.
			SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                    new SqlParameter("@SmallDate", SqlDbType.DateTime),
                    new SqlParameter("@LargeDate", SqlDbType.DateTime)};
			parameters[0].Value = ShopID;
			parameters[1].Value = SmallDate;
			parameters[2].Value = LargeDate;

			return DbHelperSQL.RunProcedure("CustomerConsumeMoneyOrder",parameters,"CustomerConsumeMoneyOrder");
		}
		/// <summary>
		/// 客户消费次数排行
		/// </summary>
		public DataSet CustomerConsumeCountOrder(string ShopID, System.DateTime SmallDate, System.DateTime LargeDate)
		{
			// Same parameters as CustomerConsumeMoneyOrder and differs only in the procedure it
			// calls.
			SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                    new SqlParameter("@SmallDate", SqlDbType.DateTime),
                    new SqlParameter("@LargeDate", SqlDbType.DateTime)};
			parameters[0].Value = ShopID;
			parameters[1].Value = SmallDate;
			parameters[2].Value = LargeDate;

			return DbHelperSQL.RunProcedure("CustomerConsumeCountOrder",parameters,"CustomerConsumeCountOrder");
		}
		/// <summary>
		/// 客户消费地域排行
		/// </summary>
		public DataSet CustomerAreaOrder(string ShopID)
		{
			// Takes only the shop, with no date range, so the procedure decides which period it
			// covers.
			SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50)};
			parameters[0].Value = ShopID;

			return DbHelperSQL.RunProcedure("CustomerAreaOrder",parameters,"CustomerAreaOrder");
		}
		/// <summary>
		/// 迎宾等级员工统计
		/// </summary>
		public DataSet EmployeeWelcomedOrder(string ShopID, int EmployeeType, DateTime SmallDate, DateTime LargeDate)
		{
			// EmployeeType sits between the shop and the dates; which integer selects which kind
			// of employee is defined only by the procedure.
			SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                    new SqlParameter("@EmployeeType", SqlDbType.Int),
                    new SqlParameter("@SmallDate", SqlDbType.DateTime),
                    new SqlParameter("@LargeDate", SqlDbType.DateTime)};
			parameters[0].Value = ShopID;
			parameters[1].Value = EmployeeType;
			parameters[2].Value = SmallDate;
			parameters[3].Value = LargeDate;

			return DbHelperSQL.RunProcedure("EmployeeWelcomedOrder",parameters,"EmployeeWelcomedOrder");
		}
		/// <summary>
		/// 表彰处罚统计分析
		/// </summary>
		public DataSet EmployeeHortatePunishStat(string ShopID, System.Int32 HortatePunishType, System.DateTime SmallDate, System.DateTime LargeDate)
		{
			// HortatePunishType is passed through as an Int; the method gives no meaning to its
			// values.
			SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                    new SqlParameter("@HortatePunishType", SqlDbType.Int),
                    new SqlParameter("@SmallDate", SqlDbType.DateTime),
                    new SqlParameter("@LargeDate", SqlDbType.DateTime)};
			parameters[0].Value = ShopID;
			parameters[1].Value = HortatePunishType;
			parameters[2].Value = SmallDate;
			parameters[3].Value = LargeDate;

			return DbHelperSQL.RunProcedure("EmployeeHortatePunishStat",parameters,"EmployeeHortatePunishStat");
		}
		/// <summary>
		/// 套餐成本核算
		/// </summary>
		public DataSet SuiteCostCalc(string ShopID, DateTime SmallDate, DateTime LargeDate)
		{
			// Shop and date range, passed unchanged to the procedure.
			SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                    new SqlParameter("@SmallDate", SqlDbType.DateTime),
                    new SqlParameter("@LargeDate", SqlDbType.DateTime)};
			parameters[0].Value = ShopID;
			parameters[1].Value = SmallDate;
			parameters[2].Value = LargeDate;

			return DbHelperSQL.RunProcedure("SuiteCostCalc",parameters,"SuiteCostCalc");
		}
		/// <summary>
		/// 执行中服务，执行结束，未执行服务
		/// </summary>
		public DataSet GetDoingOrder(string ShopID, int DoingType)
		{
			// DoingType is passed through unchanged; which integer selects which service state is
			// defined only by the procedure.
			SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                    new SqlParameter("@DoingType", SqlDbType.Int)};
			parameters[0].Value = ShopID;
			parameters[1].Value = DoingType;

			return DbHelperSQL.RunProcedure("GetDoingOrder",parameters,"GetDoingOrder");
		}
		/// <summary>
		/// 营业日历
		/// </summary>
		public DataSet SalesRoomCalendar(string ShopID, int Year, int Month)
		{
			// Year and Month name a single month; no range is passed.
			SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                    new SqlParameter("@Year", SqlDbType.Int),
                    new SqlParameter("@Month", SqlDbType.Int)};
			parameters[0].Value = ShopID;
			parameters[1].Value = Year;
			parameters[2].Value = Month;

			return DbHelperSQL.RunProcedure("SalesRoomCalendar",parameters,"SalesRoomCalendar");
		}
        /// <summary>
        /// 营业收入统计
        /// </summary>
        public DataSet BussinessIncomeStat(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            // Shop and date range; the procedure name keeps its spelling because the call below
            // must match the name stored in the database.
            SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                    new SqlParameter("@SmallDate", SqlDbType.DateTime),
                    new SqlParameter("@LargeDate", SqlDbType.DateTime)};
            parameters[0].Value = ShopID;
            parameters[1].Value = SmallDate;
            parameters[2].Value = LargeDate;

            return DbHelperSQL.RunProcedure("BussinessIncomeStat", parameters, "BussinessIncomeStat");
        }
        /// <summary>
        /// 收入指标分析
        /// </summary>
        public DataSet InComeIndagateAssay(string ShopID, DateTime SmallDate, DateTime LargeDate)
        {
            // Same shape as BussinessIncomeStat, but calls a different procedure.
            SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50),
                    new SqlParameter("@SmallDate", SqlDbType.DateTime),
                    new SqlParameter("@LargeDate", SqlDbType.DateTime)};
            parameters[0].Value = ShopID;
            parameters[1].Value = SmallDate;
            parameters[2].Value = LargeDate;

            return DbHelperSQL.RunProcedure("InComeIndagateAssay", parameters, "InComeIndagateAssay");
        }
        /// <summary>
        /// 会员积分增长排行
        /// </summary>
        public DataSet InsiderAddIntegralOrder(string ShopID)
        {
            // Shop-only call like CustomerAreaOrder, with no date bounds.
            SqlParameter[] parameters = {
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50)};
            parameters[0].Value = ShopID;

            // As in every method here, any database error raised inside DbHelperSQL.RunProcedure
            // is not caught in this class.
            return DbHelperSQL.RunProcedure("InsiderAddIntegralOrder", parameters, "InsiderAddIntegralOrder");
        }
        #endregion  BasicMethod
    }
}
