/*
 * Reads and writes rows of the FinanceMainMoneyOut table, keyed by FinanceID, and tracks which of
 * a shop's rows are settled through the WhetherSettle bit. The add, update, delete and lookup
 * methods bind typed SqlParameters and delegate execution to DbHelperSQL. Reads pass through
 * GetDataSet and the private GetList(DataSet) and GetModel(DataRow) mapping. GetThisMoney sums the
 * MoneyValue of a shop's unsettled rows without changing them, while Settle sums the same rows and
 * flips them to settled in one statement. GetAllBackService forwards a shop ID to a stored
 * procedure, and no state is held between calls.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Collections;
using System.Data.SqlClient;
using System.Text;
using System.Data.Common;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;		
using MELSALIN.Model;
using MELSALIN.Common;

namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:FinanceMainMoneyOut
	/// </summary>
	public class FinanceMainMoneyOut:IFinanceMainMoneyOut
	{
		public FinanceMainMoneyOut()
		{}


		#region  BasicMethod
		/// <summary>
		/// 表是否存在该记录
		/// </summary>        
		public bool Exists(string FinanceID)
		{
			// Counts the rows carrying the given FinanceID and leaves DbHelperSQL.Exists to turn
			// that count into the returned bool.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from FinanceMainMoneyOut");
			strSql.Append(" where FinanceID=@FinanceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@FinanceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = FinanceID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.FinanceMainMoneyOut model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into FinanceMainMoneyOut(");
			strSql.Append("FinanceID,ShopID,OrderID,ServiceID,MoneyOutCause,MoneyValue,PayType,ReceiptMoneyMan,PayMoneyMan,IntegralValue,SerialNumber,MoneyDate,Remark,CustomerID,WhetherInsider,WhetherSettle)");
			strSql.Append(" values (");
			strSql.Append("@FinanceID,@ShopID,@OrderID,@ServiceID,@MoneyOutCause,@MoneyValue,@PayType,@ReceiptMoneyMan,@PayMoneyMan,@IntegralValue,@SerialNumber,@MoneyDate,@Remark,@CustomerID,@WhetherInsider,@WhetherSettle)");
			// The sixteen parameters are filled below by array index, so the order of this array
			// and of the assignments must stay in step; the SQL matches them by name.
			SqlParameter[] parameters = {
					new SqlParameter("@FinanceID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyOutCause", SqlDbType.VarChar,50),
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
			parameters[4].Value = model.MoneyOutCause;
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

			// The helper's result is discarded, so callers cannot tell from this method how many
			// rows were inserted.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.FinanceMainMoneyOut model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update FinanceMainMoneyOut set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("OrderID=@OrderID,");
			strSql.Append("ServiceID=@ServiceID,");
			strSql.Append("MoneyOutCause=@MoneyOutCause,");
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
			strSql.Append(" where FinanceID=@FinanceID ");
			// @FinanceID is declared first although it appears last in the SQL; binding is by
			// name, so index 0 must keep receiving model.FinanceID. The key itself is never
			// changed by this update.
			SqlParameter[] parameters = {
					new SqlParameter("@FinanceID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyOutCause", SqlDbType.VarChar,50),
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
			parameters[4].Value = model.MoneyOutCause;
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

			// All fifteen non-key columns, including WhetherSettle, are overwritten from the
			// model. A FinanceID with no matching row changes nothing and raises no error here.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string FinanceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete FinanceMainMoneyOut ");
			strSql.Append(" where FinanceID=@FinanceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@FinanceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = FinanceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


        /// <summary>
        /// 结算账目
        /// </summary>
        /// <param name="ShopID">门店ID</param>
        public decimal Settle(string ShopID) 
        {
            // The total starts at 0, so a shop with no unsettled rows returns 0.
            decimal thisMoney = 0;
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update FinanceMainMoneyOut set ");
            strSql.Append(" WhetherSettle = 1");
            // The OUTPUT clause makes the UPDATE return one row per changed record, holding its
            // MoneyValue as it was before the update, which is why the statement runs through
            // Query rather than ExecuteSql. A row counted here is already marked settled, so a
            // later call does not count it again.
            strSql.Append(" output deleted.MoneyValue");
            strSql.Append(" Where ShopID = @ShopID And WhetherSettle = 0");
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			};
            parameters[0].Value = ShopID;

            // Example: unsettled rows of 100, 50.50 and 20 for the shop add up to 170.50, and all
            // three then have WhetherSettle = 1, so an immediate second call returns 0.
            foreach (DataRow row in DbHelperSQL.Query(strSql.ToString(), parameters).Tables[0].Rows)
            {
                thisMoney += ConvertObject.GetDecimal(row[0]);
            }
            return thisMoney;
        }

        //本次结算的金额
        public decimal GetThisMoney(string ShopID) 
        {
            StringBuilder strSql = new StringBuilder();
            // Filters on the same rows Settle would mark (matching ShopID and WhetherSettle = 0)
            // but only reads them, so it shows the amount Settle would return at that moment.
            strSql.Append("select Sum([MoneyValue]) ");
            strSql.Append(" FROM FinanceMainMoneyOut ");
            strSql.Append(" Where WhetherSettle = 0");
            strSql.Append(" And ShopID = @ShopID");
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			};
            parameters[0].Value = ShopID;

            // SUM yields NULL when no row matches; the resulting DBNull becomes an empty string
            // through ToString, which the branch below maps to 0.
            string value = DbHelperSQL.Query(strSql.ToString(), parameters).Tables[0].Rows[0][0].ToString();
            decimal result = 0;
            if (value.Trim() == "")
            {
                result = 0;
            }
            else
            {
                // Otherwise the text is parsed back into a decimal; for example, a sum of 170.50
                // is returned as 170.50.
                result = decimal.Parse(value);
            }
            return result;
        }

        /// <summary>
        ///  得到一个对象实体
        /// </summary>
        public MELSALIN.Model.FinanceMainMoneyOut GetModel(string FinanceID)
        {
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From FinanceMainMoneyOut");
			strSql.Append(" where FinanceID=@FinanceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@FinanceID", SqlDbType.Char)			};
			parameters[0].Value = FinanceID;

			MELSALIN.Model.FinanceMainMoneyOut model=new MELSALIN.Model.FinanceMainMoneyOut();
			// Only the first returned row is mapped; when nothing matches, null is returned rather
			// than an empty model.
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			if(ds.Tables[0].Rows.Count>0)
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
            strSql.Append(" FROM FinanceMainMoneyOut ");
            // strWhere is appended verbatim after "where" and must be valid SQL for this table. An
            // empty or whitespace-only string returns every row, and a null string throws at Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }
        /// <summary>
        /// 4.6 未完成服务（存储过程）
        /// </summary>
        /// <param name="ShopID">门店ID</param>
        /// <returns></returns>
        public DataSet GetAllBackService(string ShopID)
        {
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar)
                                        };
            parameters[0].Value = ShopID;
            // Runs the stored procedure GetAllBackService with the shop ID as its only parameter,
            // passing AllNotFinishService to the helper as the table name, and returns the
            // helper's DataSet.
            return DbHelperSQL.RunProcedure("GetAllBackService", parameters, "AllNotFinishService");
        }
		public IList<MELSALIN.Model.FinanceMainMoneyOut> GetList(string strWhere)
		{
			// Chains GetDataSet and the private GetList(DataSet), so the same where-clause rules
			// apply; no matching rows gives an empty list, not null.
			return GetList(GetDataSet(strWhere));
		}
		private IList<MELSALIN.Model.FinanceMainMoneyOut> GetList(DataSet ds)
		{
			
			List<MELSALIN.Model.FinanceMainMoneyOut> items = new List<MELSALIN.Model.FinanceMainMoneyOut>();
			foreach (DataRow row in ds.Tables[0].Rows)
			{
				items.Add(GetModel(row));
			}
			return items;
		}

		#endregion  BasicMethod

		#region 对象生成
		private MELSALIN.Model.FinanceMainMoneyOut GetModel(DataRow row)
		{
            // Reads sixteen columns by name, so a result missing any of them makes the DataRow
            // indexer throw. ConvertObject converts each cell to the property's string, decimal,
            // int, DateTime or bool type.
            MELSALIN.Model.FinanceMainMoneyOut model = new MELSALIN.Model.FinanceMainMoneyOut();
            model.FinanceID = ConvertObject.GetString(row["FinanceID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.ServiceID = ConvertObject.GetString(row["ServiceID"]);
            model.MoneyOutCause = ConvertObject.GetString(row["MoneyOutCause"]);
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
		#endregion
	}
}
