/*
 * Reads and writes FinanceMainMoneyIn rows, each a money-in record with an amount, pay type,
 * customer, serial number, date and two flags, WhetherInsider and WhetherSettle. It follows the
 * same add, update, delete and lookup pattern as the other data classes, and it also uses
 * WhetherSettle to mark the end of a settlement period. GetThisMoney sums MoneyValue over a shop's
 * rows still at WhetherSettle = 0, and Settle sets those same rows to 1 and returns the sum of the
 * amounts it changed. So GetThisMoney called before Settle previews the amount Settle will return,
 * and after Settle both report 0 until new rows with WhetherSettle = 0 are added.
 * GetAllNotFinishService calls a stored procedure instead of running inline SQL.
 */
using System;
using System.Data;
using System.Text;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using System.Data.SqlClient;
using MELSALIN.Common;
using MELSALIN.Model;

namespace MELSALIN.SQLServerDAL
{
    /// <summary>
    /// 在柜收银:数据访问类:FinanceMainMoneyIn
    /// </summary>
    public class FinanceMainMoneyIn : IFinanceMainMoneyIn
    {
        public FinanceMainMoneyIn()
        { }
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string FinanceID)
        {
            // FinanceID is sent as VarChar(50), and the result of the count query comes back
            // unchanged from DbHelperSQL.Exists.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from FinanceMainMoneyIn");
            strSql.Append(" where FinanceID=@FinanceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@FinanceID", SqlDbType.VarChar,50)			};
            parameters[0].Value = FinanceID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.FinanceMainMoneyIn model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into FinanceMainMoneyIn(");
            strSql.Append("FinanceID,ShopID,OrderID,ServiceID,MoneyInType,MoneyValue,PayType,ReceiptMoneyMan,PayMoneyMan,IntegralValue,SerialNumber,MoneyDate,Remark,CustomerID,WhetherInsider,WhetherSettle)");
            strSql.Append(" values (");
            strSql.Append("@FinanceID,@ShopID,@OrderID,@ServiceID,@MoneyInType,@MoneyValue,@PayType,@ReceiptMoneyMan,@PayMoneyMan,@IntegralValue,@SerialNumber,@MoneyDate,@Remark,@CustomerID,@WhetherInsider,@WhetherSettle)");
            // Sixteen parameters, filled by index 0 to 15 in the same order as the column list.
            // MoneyValue is sent as Money, IntegralValue and SerialNumber as Int, MoneyDate as
            // DateTime and the two flags as Bit, so the model's property values must convert to
            // those types.
            SqlParameter[] parameters = {
					new SqlParameter("@FinanceID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyInType", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyValue", SqlDbType.Money,8),
					new SqlParameter("@PayType", SqlDbType.VarChar,50),
					new SqlParameter("@ReceiptMoneyMan", SqlDbType.VarChar,50),
					new SqlParameter("@PayMoneyMan", SqlDbType.VarChar,50),
					new SqlParameter("@IntegralValue", SqlDbType.Int,4),
					new SqlParameter("@SerialNumber", SqlDbType.Int,4),
					new SqlParameter("@MoneyDate", SqlDbType.DateTime),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherInsider", SqlDbType.Bit,1),
					new SqlParameter("@WhetherSettle", SqlDbType.Bit,1)};
            parameters[0].Value = model.FinanceID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.OrderID;
            parameters[3].Value = model.ServiceID;
            parameters[4].Value = model.MoneyInType;
            parameters[5].Value = model.MoneyValue;
            parameters[6].Value = model.PayType;
            parameters[7].Value = model.ReceiptMoneyMan;
            parameters[8].Value = model.PayMoneyMan;
            parameters[9].Value = model.IntegralValue;
            parameters[10].Value = model.SerialNumber;
            parameters[11].Value = model.MoneyDate;
            parameters[12].Value = model.Remark;
            parameters[13].Value = model.CustomerID;
            parameters[14].Value = model.WhetherInsider;
            parameters[15].Value = model.WhetherSettle;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.FinanceMainMoneyIn model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update FinanceMainMoneyIn set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("OrderID=@OrderID,");
            strSql.Append("ServiceID=@ServiceID,");
            strSql.Append("MoneyInType=@MoneyInType,");
            strSql.Append("MoneyValue=@MoneyValue,");
            strSql.Append("PayType=@PayType,");
            strSql.Append("ReceiptMoneyMan=@ReceiptMoneyMan,");
            strSql.Append("PayMoneyMan=@PayMoneyMan,");
            strSql.Append("IntegralValue=@IntegralValue,");
            strSql.Append("SerialNumber=@SerialNumber,");
            strSql.Append("MoneyDate=@MoneyDate,");
            strSql.Append("Remark=@Remark,");
            strSql.Append("CustomerID=@CustomerID,");
            strSql.Append("WhetherInsider=@WhetherInsider,");
            strSql.Append("WhetherSettle=@WhetherSettle");
            // FinanceID only selects the row, and all fifteen other columns are overwritten from
            // the model. Whatever the model holds, default or not, replaces the stored value,
            // including WhetherSettle, which decides whether the row counts in GetThisMoney and
            // Settle.
            strSql.Append(" where FinanceID=@FinanceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@FinanceID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyInType", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyValue", SqlDbType.Money,8),
					new SqlParameter("@PayType", SqlDbType.VarChar,50),
					new SqlParameter("@ReceiptMoneyMan", SqlDbType.VarChar,50),
					new SqlParameter("@PayMoneyMan", SqlDbType.VarChar,50),
					new SqlParameter("@IntegralValue", SqlDbType.Int,4),
					new SqlParameter("@SerialNumber", SqlDbType.Int,4),
					new SqlParameter("@MoneyDate", SqlDbType.DateTime),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherInsider", SqlDbType.Bit,1),
					new SqlParameter("@WhetherSettle", SqlDbType.Bit,1)};
            parameters[0].Value = model.FinanceID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.OrderID;
            parameters[3].Value = model.ServiceID;
            parameters[4].Value = model.MoneyInType;
            parameters[5].Value = model.MoneyValue;
            parameters[6].Value = model.PayType;
            parameters[7].Value = model.ReceiptMoneyMan;
            parameters[8].Value = model.PayMoneyMan;
            parameters[9].Value = model.IntegralValue;
            parameters[10].Value = model.SerialNumber;
            parameters[11].Value = model.MoneyDate;
            parameters[12].Value = model.Remark;
            parameters[13].Value = model.CustomerID;
            parameters[14].Value = model.WhetherInsider;
            parameters[15].Value = model.WhetherSettle;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string FinanceID)
        {

            StringBuilder strSql = new StringBuilder();
            // Deletes by FinanceID whatever WhetherSettle holds, so an unsettled row deleted here
            // drops out of the next GetThisMoney and Settle totals.
            strSql.Append("delete FinanceMainMoneyIn ");
            strSql.Append(" where FinanceID=@FinanceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@FinanceID", SqlDbType.VarChar,50)			};
            parameters[0].Value = FinanceID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 结账
        /// </summary>
        public decimal Settle(string ShopID)
        {
            // Running total of the MoneyValue amounts returned by the update below; it stays 0
            // when the shop has no unsettled rows.
            decimal DerThismoneycount = 0;

            StringBuilder strSql = new StringBuilder();
            // Sets every unsettled row of the shop to settled. Through the SQL Server OUTPUT
            // clause, it also returns deleted.MoneyValue, the value each changed row held before
            // the update. Because of the WhetherSettle = 0 filter, a row already set to 1 is not
            // picked up again by a later call.
            strSql.Append("update FinanceMainMoneyIn set ");
            strSql.Append(" WhetherSettle = 1");
            strSql.Append(" output deleted.MoneyValue");
            strSql.Append(" Where ShopID = @ShopID And WhetherSettle = 0");
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			
			};
            parameters[0].Value = ShopID;
            // Query is used because the OUTPUT rows are the result to read. They arrive in
            // Tables[0], one per settled row, with MoneyValue in column 0. Example: unsettled rows
            // of 100, 50.50 and 20 give 170.50, and an immediate second call finds no rows and
            // returns 0.
            foreach (DataRow row in DbHelperSQL.Query(strSql.ToString(), parameters).Tables[0].Rows)
            {
                DerThismoneycount += ConvertObject.GetDecimal(row[0]);
            }
            return DerThismoneycount;
        }
        /// <summary>
        /// 统计本次现金
        /// </summary>
        public decimal GetThisMoney(string ShopID)
        {
            StringBuilder strSql = new StringBuilder();
            // SUM over no matching rows gives SQL NULL rather than 0; the empty-string check below
            // handles that case.
            strSql.Append("select Sum([MoneyValue]) ");
            strSql.Append(" FROM FinanceMainMoneyIn ");
            strSql.Append(" Where WhetherSettle = 0");
            strSql.Append(" And ShopID = @ShopID");
            SqlParameter[] parameters = {
 					new SqlParameter("@ShopID", SqlDbType.VarChar,50)
			};
            parameters[0].Value = ShopID;

            // A NULL sum arrives as DBNull, whose ToString is an empty string, so the first branch
            // returns 0; otherwise the text is parsed back to decimal. Example: unsettled rows of
            // 30 and 45.5 give 75.5, while a shop with no unsettled rows gives 0.
            String StrThisMoney = DbHelperSQL.Query(strSql.ToString(), parameters).Tables[0].Rows[0][0].ToString();
            decimal DerThisMoney = new decimal(0);
            if (StrThisMoney.Trim() == "")
            {
                DerThisMoney = 0;
            }
            else
            {
                DerThisMoney = decimal.Parse(StrThisMoney);
            }
            return DerThisMoney;
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.FinanceMainMoneyIn GetModel(string FinanceID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From FinanceMainMoneyIn");
            strSql.Append(" where FinanceID=@FinanceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@FinanceID", SqlDbType.Char)			};
            // Looks up one record by FinanceID; only the first row is used, and null comes back
            // when nothing matches.
            parameters[0].Value = FinanceID;

            MELSALIN.Model.FinanceMainMoneyIn model = new MELSALIN.Model.FinanceMainMoneyIn();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            if (ds.Tables[0].Rows.Count > 0)
            {
                return GetModel(ds.Tables[0].Rows[0]);
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM FinanceMainMoneyIn ");
            // An empty or whitespace-only filter returns every row, settled or not. Other text is
            // appended after where as SQL, and a null filter throws at Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }
        /// <summary>
        /// 在柜收银-查询所有未完成的美容项目
        /// </summary>
        /// <param name="ShopID"></param>
        /// <returns></returns>
        public DataSet GetAllNotFinishService(string ShopID)
        {
            // Choosing the unfinished service items is left entirely to the GetAllNotFinishService
            // stored procedure, which gets the shop as @ShopID. The string "AllNotFinishService"
            // is the third argument to RunProcedure, and the DataSet it builds is returned as is.
            SqlParameter[] parameters ={
                                    new SqlParameter("@ShopID",SqlDbType.VarChar)
                                  };
            parameters[0].Value = ShopID;
            return DbHelperSQL.RunProcedure("GetAllNotFinishService", parameters, "AllNotFinishService");
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceMainMoneyIn> GetList(string strWhere)
        {
            // Follows the same filter rules as GetDataSet, and each row becomes a model through
            // GetModel(DataRow).
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        private IList<MELSALIN.Model.FinanceMainMoneyIn> GetList(DataSet ds)
        {
            List<MELSALIN.Model.FinanceMainMoneyIn> list = new List<MELSALIN.Model.FinanceMainMoneyIn>();
            // Only Tables[0] is read, and no rows give an empty list.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;
        }

        /// <summary>
        /// 根据一行数据得到一个对象实体
        /// </summary>
        private MELSALIN.Model.FinanceMainMoneyIn GetModel(DataRow row)
        {
            MELSALIN.Model.FinanceMainMoneyIn model = new MELSALIN.Model.FinanceMainMoneyIn();

            // All sixteen columns are read by name, so any result passed in here must include
            // every one of them or the DataRow indexer throws. The numeric, date and flag columns
            // each go through the matching typed ConvertObject helper.
            model.FinanceID = ConvertObject.GetString(row["FinanceID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.ServiceID = ConvertObject.GetString(row["ServiceID"]);
            model.MoneyInType = ConvertObject.GetString(row["MoneyInType"]);
            model.MoneyValue = ConvertObject.GetDecimal(row["MoneyValue"]);
            model.PayType = ConvertObject.GetString(row["PayType"]);
            model.ReceiptMoneyMan = ConvertObject.GetString(row["ReceiptMoneyMan"]);
            model.PayMoneyMan = ConvertObject.GetString(row["PayMoneyMan"]);
            model.IntegralValue = ConvertObject.GetInt(row["IntegralValue"]);
            model.SerialNumber = ConvertObject.GetInt(row["SerialNumber"]);
            model.MoneyDate = ConvertObject.GetDateTime(row["MoneyDate"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            model.CustomerID = ConvertObject.GetString(row["CustomerID"]);
            model.WhetherInsider = ConvertObject.GetBool(row["WhetherInsider"]);
            model.WhetherSettle = ConvertObject.GetBool(row["WhetherSettle"]);
            return model;
        }
        #endregion  BasicMethod
    }
}
