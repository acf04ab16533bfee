/*
 * Reads and writes rows of the FinanceCommonMoneyOut table through parameterised SQL passed to
 * DbHelperSQL, and maps each row to and from a MELSALIN.Model.FinanceCommonMoneyOut object. Each
 * row carries a WhetherSettle flag. GetThisMoney sums the MoneyValue of a shop's rows still at 0.
 * Settle flips those same rows to 1 and returns the same kind of sum, so calling GetThisMoney and
 * then Settle first reports and then collects a shop's open amount. Every read, whether one row by
 * ID or a filtered list, ends in the private GetModel(DataRow). The class holds no state between
 * calls.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Common;
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:FinanceCommonMoneyOut
	/// </summary>
	public class FinanceCommonMoneyOut:IFinanceCommonMoneyOut
	{
		public FinanceCommonMoneyOut()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// Counts the rows whose ID equals the argument; DbHelperSQL.Exists turns that count
			// query into the bool that is returned.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from FinanceCommonMoneyOut");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.FinanceCommonMoneyOut model)
        {
            // All eight columns are written, including ID, so the caller supplies the key. Add
            // does not call Exists, so what happens with a repeated ID is left to the table
            // itself.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("insert into FinanceCommonMoneyOut(");
            strSql.Append("ID,ShopID,MoneyDate,MoneyType,MoneyValue,DealMan,WhetherSettle,Remark)");
            strSql.Append(" values (");
            strSql.Append("@ID,@ShopID,@MoneyDate,@MoneyType,@MoneyValue,@DealMan,@WhetherSettle,@Remark)");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyDate", SqlDbType.DateTime),
					new SqlParameter("@MoneyType", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyValue", SqlDbType.Money,8),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherSettle", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            // Values are placed by array index, so index n here must match the n-th SqlParameter
            // declared above; reordering one list without the other sends a value under the wrong
            // name.
            parameters[0].Value = model.ID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.MoneyDate;
            parameters[3].Value = model.MoneyType;
            parameters[4].Value = model.MoneyValue;
            parameters[5].Value = model.DealMan;
            parameters[6].Value = model.WhetherSettle;
            parameters[7].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.FinanceCommonMoneyOut model)
        {
            // ID appears only in the WHERE clause, so Update never changes a row's key. An ID with
            // no row leaves the table as it was, and the statement raises no error.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("update FinanceCommonMoneyOut set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("MoneyDate=@MoneyDate,");
            strSql.Append("MoneyType=@MoneyType,");
            strSql.Append("MoneyValue=@MoneyValue,");
            strSql.Append("DealMan=@DealMan,");
            strSql.Append("WhetherSettle=@WhetherSettle,");
            strSql.Append("Remark=@Remark");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyDate", SqlDbType.DateTime),
					new SqlParameter("@MoneyType", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyValue", SqlDbType.Money,8),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherSettle", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@ID", SqlDbType.Char,17)};
            parameters[0].Value = model.ShopID;
            parameters[1].Value = model.MoneyDate;
            parameters[2].Value = model.MoneyType;
            parameters[3].Value = model.MoneyValue;
            parameters[4].Value = model.DealMan;
            parameters[5].Value = model.WhetherSettle;
            parameters[6].Value = model.Remark;
            parameters[7].Value = model.ID;

            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Removes the rows whose ID matches; an unknown ID deletes nothing.
			strSql.Append("delete FinanceCommonMoneyOut ");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


        public decimal Settle(string ShopID)
        {
            decimal MoneyValue = 0;


            StringBuilder strSql=new StringBuilder();
            strSql.Append("update FinanceCommonMoneyOut set ");
            strSql.Append(" WhetherSettle = 1");
            // The OUTPUT clause returns one row for each updated row, carrying its MoneyValue as
            // it was before the update. This way the update and the read of the rows it touched
            // happen in one statement rather than in a separate select.
            strSql.Append(" output deleted.MoneyValue");
            // Only rows still at WhetherSettle = 0 are touched, so a second call straight after
            // the first finds none. For example, open rows of 30.00 and 12.50 return 42.50 the
            // first time and 0 the next.
            strSql.Append(" Where ShopID = @ShopID And WhetherSettle = 0");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)};
			parameters[0].Value = ShopID;

			// The OUTPUT rows arrive as the DataSet's first table, and each adds its single column
			// to the total; the total stays 0 when no row matched.
			foreach (DataRow row in DbHelperSQL.Query(strSql.ToString(), parameters).Tables[0].Rows)
			{
				MoneyValue += ConvertObject.GetDecimal(row[0]);
			}
			return MoneyValue;
        }

        public decimal GetThisMoney(string ShopID)
        {
            

			StringBuilder strSql=new StringBuilder();
			// Sums the shop's unsettled rows, which is the amount Settle would collect at this
			// moment, without changing any row.
			strSql.Append("select Sum([MoneyValue]) ");
			strSql.Append(" FROM FinanceCommonMoneyOut ");
			strSql.Append(" Where WhetherSettle = 0");
			strSql.Append(" And ShopID = @ShopID");
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)};
            parameters[0].Value = ShopID;
			
            // When no row matches, SUM yields NULL, and DBNull's ToString gives an empty string,
            // which the check below maps to 0. Any other text is parsed back into a decimal.
            string Money = DbHelperSQL.Query(strSql.ToString(), parameters).Tables[0].Rows[0][0].ToString();
            decimal decMoney = new decimal(0);
            if (Money.Trim() == "")
            {
                decMoney = new decimal(0);
            }
            else
            {
                decMoney = Decimal.Parse(Money);
            }
            return decMoney;
        }


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.FinanceCommonMoneyOut GetModel(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From FinanceCommonMoneyOut");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
            parameters[0].Value = ID;

            MELSALIN.Model.FinanceCommonMoneyOut model = new MELSALIN.Model.FinanceCommonMoneyOut();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first matching row is mapped; when no row has that ID the method returns
            // null, so callers must check before use.
            if (ds.Tables[0].Rows.Count > 0)
            {
                return GetModel(ds.Tables[0].Rows[0]);
            }
            else
            {
                return null;
            }
        }

		#endregion  BasicMethod

		#region  ExtensionMethod
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			// strWhere is appended verbatim after " where ", so it must be a complete SQL
			// condition. An empty or all-blank string selects every row, and a null one throws
			// when Trim is called.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM FinanceCommonMoneyOut ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

        public DataSet GetDataSetMoneyOutType(string ShopID)
        {
			// Lists each MoneyType the shop has used once, across settled and unsettled rows
			// alike.
			string strSql = "select distinct MoneyType FROM FinanceCommonMoneyOut Where ShopID = @ShopID";
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)};
            parameters[0].Value = ShopID;

			return DbHelperSQL.Query(strSql,parameters);
        }

        public IList<MELSALIN.Model.FinanceCommonMoneyOut> GetList(string strWhere)
        {
            // Chains GetDataSet and the private GetList, so it takes the same strWhere text and
            // returns an empty list, not null, when nothing matches.
            return GetList(GetDataSet(strWhere));
        }


        private IList<MELSALIN.Model.FinanceCommonMoneyOut> GetList(DataSet ds)
        {
            List<MELSALIN.Model.FinanceCommonMoneyOut> list = new List<MELSALIN.Model.FinanceCommonMoneyOut>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;
        }

		#endregion  ExtensionMethod



        private MELSALIN.Model.FinanceCommonMoneyOut GetModel(DataRow row)
        {
            MELSALIN.Model.FinanceCommonMoneyOut model = new MELSALIN.Model.FinanceCommonMoneyOut();
            // Columns are read by name, so the row must come from a query that returns all eight
            // of them, as select * does here; ConvertObject does each type conversion.
            model.ID = ConvertObject.GetString(row["ID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.MoneyDate = ConvertObject.GetDateTime(row["MoneyDate"]);
            model.MoneyType = ConvertObject.GetString(row["MoneyType"]);
            model.MoneyValue = ConvertObject.GetDecimal(row["MoneyValue"]);
            model.DealMan = ConvertObject.GetString(row["DealMan"]);
            model.WhetherSettle = ConvertObject.GetBool(row["WhetherSettle"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            return model;
        }
	}
}
