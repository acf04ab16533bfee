/*
 * Reads and writes rows of the FinanceCommonMoneyIn table through parameterized SQL handed to
 * DbHelperSQL. Add, Update, Delete, Exists and GetModel work on a single row keyed by its
 * 17-character ID, while GetDataSet and GetList return many rows filtered by a where clause the
 * caller supplies. Rows become model objects through the private GetModel(DataRow), which both
 * GetModel(string) and GetList use. For each shop, the WhetherSettle flag splits records into
 * unsettled and settled: GetThisMoney sums the unsettled MoneyValue without changing anything, and
 * Settle marks those same rows as settled and returns their sum. Calling GetThisMoney just before
 * Settle therefore shows the total Settle would return at that moment.
 */
using System;
using System.Collections.Generic;
using MELSALIN.Common;
using System.Text;
using System.Data.SqlClient;

using System.Data;
using System.Data.Common;
using MELSALIN.DBUtility;

namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:FinanceCommonMoneyIn
	/// </summary>
    public class FinanceCommonMoneyIn : MELSALIN.IDAL.IFinanceCommonMoneyIn
    {
        public FinanceCommonMoneyIn()
        { }
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            // Counts the rows whose ID matches and leaves it to DbHelperSQL.Exists to turn that
            // count into a bool.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from FinanceCommonMoneyIn");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
            parameters[0].Value = ID;

            return MELSALIN.DBUtility.DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.FinanceCommonMoneyIn model)
        {
            // Inserts one row with all eight columns. The parameter array, the column list, the
            // values list and the parameters[n] assignments share one order, so adding a column
            // means changing all four together.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into FinanceCommonMoneyIn(");
            strSql.Append("ID,ShopID,MoneyDate,MoneyInType,MoneyValue,DealMan,WhetherSettle,Remark)");
            strSql.Append(" values (");
            strSql.Append("@ID,@ShopID,@MoneyDate,@MoneyInType,@MoneyValue,@DealMan,@WhetherSettle,@Remark)");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyDate", SqlDbType.DateTime),
					new SqlParameter("@MoneyInType", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyValue", SqlDbType.Money,8),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherSettle", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.MoneyDate;
            parameters[3].Value = model.MoneyInType;
            parameters[4].Value = model.MoneyValue;
            parameters[5].Value = model.DealMan;
            parameters[6].Value = model.WhetherSettle;
            parameters[7].Value = model.Remark;

            MELSALIN.DBUtility.DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.FinanceCommonMoneyIn model)
        {
            // Overwrites every column except ID, which only locates the row; if no row has that ID
            // the statement changes nothing and no error is raised here.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update FinanceCommonMoneyIn set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("MoneyDate=@MoneyDate,");
            strSql.Append("MoneyInType=@MoneyInType,");
            strSql.Append("MoneyValue=@MoneyValue,");
            strSql.Append("DealMan=@DealMan,");
            strSql.Append("WhetherSettle=@WhetherSettle,");
            strSql.Append("Remark=@Remark");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyDate", SqlDbType.DateTime),
					new SqlParameter("@MoneyInType", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyValue", SqlDbType.Money,8),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherSettle", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.MoneyDate;
            parameters[3].Value = model.MoneyInType;
            parameters[4].Value = model.MoneyValue;
            parameters[5].Value = model.DealMan;
            parameters[6].Value = model.WhetherSettle;
            parameters[7].Value = model.Remark;

            MELSALIN.DBUtility.DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {

            // Removes the row with the given ID; an ID that is not present simply affects no rows.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete FinanceCommonMoneyIn ");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
            parameters[0].Value = ID;

            MELSALIN.DBUtility.DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.FinanceCommonMoneyIn GetModel(string ID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From FinanceCommonMoneyIn");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
            parameters[0].Value = ID;

            MELSALIN.Model.FinanceCommonMoneyIn model = new MELSALIN.Model.FinanceCommonMoneyIn();
            // Only the first returned row is mapped, and with no match the method returns null, so
            // callers must check the result before using it.
            DataSet ds = MELSALIN.DBUtility.DbHelperSQL.Query(strSql.ToString(), parameters);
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
        /// 结算
        /// </summary>
        /// <param name="ShopID"></param>
        /// <returns></returns>
        public decimal Settle(string ShopID)
        {
            // The running total starts at zero, so a shop with no unsettled rows gets 0.
            decimal a = new decimal(0);
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update FinanceCommonMoneyIn set ");
            strSql.Append(" WhetherSettle = 1");
            // The OUTPUT clause returns the old MoneyValue of every row the update switches from 0
            // to 1, so marking and reading happen in one statement. Query is used rather than
            // ExecuteSql because OUTPUT produces a result set. A second call finds no rows left
            // with WhetherSettle = 0 and returns 0.
            strSql.Append(" output deleted.MoneyValue");
            strSql.Append(" Where ShopID = @ShopID And WhetherSettle = 0");

            SqlParameter[] parameters = { new SqlParameter("@ShopID",SqlDbType.VarChar,50)};
            parameters[0].Value = ShopID;
            foreach (DataRow row in DbHelperSQL.Query(strSql.ToString(), parameters).Tables[0].Rows)
            {
                // For example, unsettled rows of 100.50 and 20 give 120.50, and both rows end up
                // with WhetherSettle = 1.
                a += ConvertObject.GetDecimal(row[0]);
            }
            return a;

        }

        /// <summary>
        /// 根据门店获取收入金额
        /// </summary>
        /// <param name="ShopID"></param>
        /// <returns></returns>
        public decimal GetThisMoney(string ShopID)
        {
            StringBuilder strSql = new StringBuilder();
            // Sums the same rows that Settle would mark, but only reads them.
            strSql.Append("select Sum([MoneyValue]) ");
            strSql.Append(" FROM FinanceCommonMoneyIn ");
            strSql.Append(" Where WhetherSettle = 0");
            strSql.Append(" And ShopID = @ShopID");

            SqlParameter[] parameters = { new SqlParameter("@ShopID",SqlDbType.VarChar,50)};
            parameters[0].Value = ShopID;

            // With no unsettled rows SUM yields NULL, yet one result row still comes back.
            // DBNull's ToString gives an empty string, which the check below turns into 0. With
            // rows of 100.50 and 20 the string is "120.50", which is parsed to 120.50.
            string s = DbHelperSQL.Query(strSql.ToString(), parameters).Tables[0].Rows[0][0].ToString();
            decimal  d =new decimal(0);
            if (s.Trim() == "")
                d = new decimal(0);
            else
                d = decimal.Parse(s);
            return d;
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM FinanceCommonMoneyIn ");
            // strWhere is appended as SQL text after " where ", so it must be a valid condition on
            // this table's columns. An empty or blank string returns every row, and a null one
            // throws at Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return MELSALIN.DBUtility.DbHelperSQL.Query(strSql.ToString());
        }
        /// <summary>
        /// 获取门店财务收入的类型
        /// </summary>
        /// <param name="ShopID"></param>
        /// <returns></returns>
        public DataSet GetDataSetMoneyInType(string ShopID)
        {
            StringBuilder strSql = new StringBuilder();
            // Lists each money-in type the shop has used, once, whether its rows are settled or
            // not.
            strSql.Append("select distinct MoneyInType");
            strSql.Append(" FROM FinanceCommonMoneyIn ");
            strSql.Append(" Where ShopID = @ShopID");

            SqlParameter[] parameters = { new SqlParameter("@ShopID",SqlDbType.VarChar,50) };
            parameters[0].Value = ShopID;
            return DbHelperSQL.Query(strSql.ToString(),parameters);
        }
        /// <summary>
        /// Loads rows with GetDataSet and maps them with the private overload, so the same strWhere
        /// rules apply.
        /// </summary>
        public IList<MELSALIN.Model.FinanceCommonMoneyIn> GetList(string strWhere)
        {
            return GetList(GetDataSet(strWhere));
        }


        /// <summary>
        /// 获得对象列表
        /// </summary>
        private IList<MELSALIN.Model.FinanceCommonMoneyIn> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.FinanceCommonMoneyIn> List = new List<MELSALIN.Model.FinanceCommonMoneyIn>();
            // Maps each row in turn; an empty table yields an empty list rather than null.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                List.Add(GetModel(row));
            }
            return List;
        }

        private MELSALIN.Model.FinanceCommonMoneyIn GetModel(DataRow row)
        {
            // Reads the columns by name, so the DataRow must come from a query that selects all
            // eight columns, as the select * queries here do. ConvertObject does the per-type
            // conversion of each value.
            MELSALIN.Model.FinanceCommonMoneyIn model = new MELSALIN.Model.FinanceCommonMoneyIn();
            model.ID = ConvertObject.GetString(row["ID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.MoneyDate = ConvertObject.GetDateTime(row["MoneyDate"]);
            model.MoneyInType = ConvertObject.GetString(row["MoneyInType"]);
            model.MoneyValue = ConvertObject.GetDecimal(row["MoneyValue"]);
            model.DealMan = ConvertObject.GetString(row["DealMan"]);
            model.WhetherSettle = ConvertObject.GetBool(row["WhetherSettle"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            return model;
        }
        #endregion  BasicMethod
    }
}
