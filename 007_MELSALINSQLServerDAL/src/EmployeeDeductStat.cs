/*
 * Reads commission statistics for one shop and date range by running one of three stored
 * procedures, picked from the deduct type, and turns the first result table into a list of
 * employee commission models. The public GetList calls GetDataSet and passes the DataSet to the
 * private GetList, which maps each row through GetModel. Every procedure's result therefore has to
 * carry EmployeeName, Achievement and DeductMoney columns.
 */
using System;
using System.Text;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Model;
using MELSALIN.Common;

namespace MELSALIN.SQLServerDAL
{
    public class EmployeeDeductStat : IEmployeeDeductStat
    {

        /// <summary>
        /// 获得提成统计数据
        /// DeductType 为1：初次跟进提成，2：二次跟进提成，3：办卡提成
        /// </summary>
        public DataSet GetDataSet(string ShopID, DateTime SmallDate, DateTime LargeDate, int DeductType)
        {
            string PcdName = "";
            // Maps DeductType to a procedure name. For example, 1 runs AchievementFirst and 3 runs
            // AchievementSingle. All three get the same shop and date parameters.
            switch (DeductType)
            {
                case 1:
                    PcdName = "AchievementFirst";
                    break;
                case 2:
                    PcdName = "AchievementSecond";
                    break;
                case 3:
                    PcdName = "AchievementSingle";
                    break;
            }

            // Values are set by index below, so reordering this array without moving the
            // assignments would bind the shop ID and the dates to the wrong parameters.
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.Char,50),
					new SqlParameter("@SmallDate", SqlDbType.DateTime),
					new SqlParameter("@LargeDate", SqlDbType.DateTime)};
            parameters[0].Value = ShopID;
            parameters[1].Value = SmallDate;
            parameters[2].Value = LargeDate;

            return DbHelperSQL.RunProcedure(PcdName, parameters, "Deduct");
        }

        /// <summary>
        /// 获得对象实体列表
        /// DeductType 为1：初次跟进提成，2：二次跟进提成，3：办卡提成
        /// </summary>
        public IList<MELSALIN.Model.EmployeeDeductStat> GetList(string ShopID, DateTime SmallDate, DateTime LargeDate, int DeductType)
        {
            return GetList(GetDataSet(ShopID, SmallDate, LargeDate, DeductType));
        }

        /// <summary>
        /// 获得对象实体列表
        /// </summary>
        private IList<MELSALIN.Model.EmployeeDeductStat> GetList(DataSet ds)
        {
            List<MELSALIN.Model.EmployeeDeductStat> list = new List<MELSALIN.Model.EmployeeDeductStat>();
            // Only the first table is read. A procedure that returns no rows yields an empty list,
            // not null.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        private MELSALIN.Model.EmployeeDeductStat GetModel(DataRow row)
        {
            MELSALIN.Model.EmployeeDeductStat model = new MELSALIN.Model.EmployeeDeductStat();
            // Only these three columns are copied into the model. Any other column the procedure
            // returns is ignored.
            model.EmployeeName = ConvertObject.GetString(row["EmployeeName"]);
            model.Achievement = ConvertObject.GetDecimal(row["Achievement"]);
            model.DeductMoney = ConvertObject.GetDecimal(row["DeductMoney"]);
            return model;
        }


    }
}
