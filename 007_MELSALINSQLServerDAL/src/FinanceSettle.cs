/*
 * Stores and reads settlement records in the FinanceSettle table. Each record is keyed by an ID
 * bound as Char(17) and ties a shop and an account name to a settle date and amount. The CRUD
 * methods bind typed SqlParameters and delegate to DbHelperSQL, and list reads map rows through
 * the private GetModel(DataRow). Settle and GetNewlyModel both pick, for one shop and account, the
 * record whose ID sorts highest. Settle returns only that record's SettleMoney, while
 * GetNewlyModel fetches its ID and reloads the full record through GetModel(string).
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
	/// 数据访问类:FinanceSettle
	/// </summary>
	public class FinanceSettle:IFinanceSettle
	{
		public FinanceSettle()
		{}


		#region  BasicMethod
		/// <summary>
		/// 表是否存在该记录
		/// </summary>        
		public bool Exists(string ID)
		{
			// Counts the rows carrying the given ID and leaves DbHelperSQL.Exists to turn that
			// count into the returned bool.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from FinanceSettle");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.FinanceSettle model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into FinanceSettle(");
			strSql.Append("ID,ShopID,AccountName,SettleDate,SettleMoney)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ShopID,@AccountName,@SettleDate,@SettleMoney)");
			// The five parameters are filled below by array index, so this array and the
			// assignments must stay in the same order; the SQL matches them by name.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@AccountName", SqlDbType.VarChar,50),
					new SqlParameter("@SettleDate", SqlDbType.DateTime),
					new SqlParameter("@SettleMoney", SqlDbType.Money,8)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.AccountName;
			parameters[3].Value = model.SettleDate;
			parameters[4].Value = model.SettleMoney;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.FinanceSettle model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update FinanceSettle set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("AccountName=@AccountName,");
			strSql.Append("SettleDate=@SettleDate,");
			strSql.Append("SettleMoney=@SettleMoney");
			strSql.Append(" where ID=@ID ");
			// @ID is declared first although it appears last in the SQL; binding is by name, so
			// index 0 must keep receiving model.ID, and the ID itself is never changed here.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@AccountName", SqlDbType.VarChar,50),
					new SqlParameter("@SettleDate", SqlDbType.DateTime),
					new SqlParameter("@SettleMoney", SqlDbType.Money,8)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.AccountName;
			parameters[3].Value = model.SettleDate;
			parameters[4].Value = model.SettleMoney;

			// The helper's result is not read, so an ID with no matching row updates nothing and
			// raises no error from this code.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete FinanceSettle ");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.FinanceSettle GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From FinanceSettle");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.FinanceSettle model=new MELSALIN.Model.FinanceSettle();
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
        /// 返回结算金额
        /// </summary>
        /// <param name="ShopID">门店ID</param>
        /// <returns></returns>
        public decimal Settle(string ShopID,string AccountName)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select SettleMoney ");
            strSql.Append(" FROM FinanceSettle ");
            strSql.Append(" Where ShopID = @ShopID");
            strSql.Append(" And AccountName = @AccountName");
            // Rows are ordered by ID descending and only the first is used, so the result is the
            // SettleMoney of the record whose ID sorts highest. With no record for this shop and
            // account, the method returns 0.
            strSql.Append(" Order By [ID] Desc");
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar),
					new SqlParameter("@AccountName", SqlDbType.VarChar)
			};
            parameters[0].Value = ShopID;
            parameters[1].Value = AccountName;

            DataTable dr = DbHelperSQL.Query(strSql.ToString(), parameters).Tables[0];
            if (dr.Rows.Count > 0)
            {
                // The cell goes through ToString and decimal.Parse; a NULL SettleMoney would give
                // an empty string, which decimal.Parse rejects with an exception.
                return decimal.Parse(dr.Rows[0][0].ToString());
            }
            return 0;
        }

        /// <summary>
        /// 获取最新的一条结算记录
        /// </summary>
        /// <param name="ShopID">门店ID</param>
        /// <param name="AccountName">用户帐号</param>
        /// <returns></returns>
        public MELSALIN.Model.FinanceSettle GetNewlyModel(string ShopID, string AccountName)
        {

            StringBuilder strSql = new StringBuilder();
            // Only the ID is selected here, and the full row is loaded by a second query in
            // GetModel(string). If that record is gone by the second query, the result is null.
            strSql.Append("select ID ");
            strSql.Append(" FROM FinanceSettle ");
            strSql.Append(" Where ShopID = @ShopID");
            strSql.Append(" And AccountName = @AccountName");
            strSql.Append(" Order By [ID] Desc");
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar),
					new SqlParameter("@AccountName", SqlDbType.VarChar)
			};
            parameters[0].Value = ShopID;
            parameters[1].Value = AccountName;

            DataTable dr = DbHelperSQL.Query(strSql.ToString(), parameters).Tables[0];
            if (dr.Rows.Count > 0)
            {
                return GetModel(dr.Rows[0][0].ToString());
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
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM FinanceSettle ");
			// strWhere is appended verbatim after "where" and must be valid SQL for this table. An
			// empty or whitespace-only string returns every row, and a null string throws at Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		public IList<MELSALIN.Model.FinanceSettle> GetList(string strWhere)
		{
			// Chains GetDataSet and the private GetList(DataSet); no matching rows gives an empty
			// list, not null.
			return GetList(GetDataSet(strWhere));
		}
		private IList<MELSALIN.Model.FinanceSettle> GetList(DataSet ds)
		{
			
			List<MELSALIN.Model.FinanceSettle> items = new List<MELSALIN.Model.FinanceSettle>();
			foreach (DataRow row in ds.Tables[0].Rows)
			{
				items.Add(GetModel(row));
			}
			return items;
		}

		#endregion  BasicMethod

		#region 对象生成
		private MELSALIN.Model.FinanceSettle GetModel(DataRow row)
		{
            // Reads the five columns by name, so a result missing any of them makes the DataRow
            // indexer throw. ConvertObject converts each cell to the property's string, DateTime
            // or decimal type.
            MELSALIN.Model.FinanceSettle model = new MELSALIN.Model.FinanceSettle();
            model.ID = ConvertObject.GetString(row["ID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.AccountName = ConvertObject.GetString(row["AccountName"]);
            model.SettleDate = ConvertObject.GetDateTime(row["SettleDate"]);
            model.SettleMoney = ConvertObject.GetDecimal(row["SettleMoney"]);
			return model;	
		}
		#endregion
	}
}
