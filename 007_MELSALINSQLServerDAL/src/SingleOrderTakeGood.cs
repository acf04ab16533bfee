/*
 * Keeps rows of the SingleOrderTakeGood table, keyed by ServiceID, with parameterized SQL through
 * DbHelperSQL for existence checks, inserts, updates, deletes and single-row lookups. A second
 * read path queries ViewSingleTake, which returns the same record columns plus customer and order
 * fields, and maps those rows into ViewSingleTake models. Both read paths follow one chain: a
 * public list method builds a select from a caller filter, a private list method walks the first
 * result table, and each row goes through GetModel or GetViewModel. Add and Update bind the same
 * eleven columns in the same order, so a new column must be added to both statements, both
 * parameter arrays and both mappers.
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
    public class SingleOrderTakeGood : ISingleOrderTakeGood
    {

        #region  Method
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ServiceID)
        {
            StringBuilder strSql = new StringBuilder();
            // Only a count of rows with this ServiceID is fetched, and DbHelperSQL.Exists turns it
            // into the boolean. The record itself is never loaded.
            strSql.Append("select count(1) from SingleOrderTakeGood");
            strSql.Append(" where ServiceID=@ServiceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
            parameters[0].Value = ServiceID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SingleOrderTakeGood model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into SingleOrderTakeGood(");
            strSql.Append("ServiceID,OrderID,SerialNumber,TakeGoodType,GiveGoodMan,TakeGoodMan,TakeDate,TakeShouldMoney,Remark,Inf1,Inf2)");
            strSql.Append(" values (");
            strSql.Append("@ServiceID,@OrderID,@SerialNumber,@TakeGoodType,@GiveGoodMan,@TakeGoodMan,@TakeDate,@TakeShouldMoney,@Remark,@Inf1,@Inf2)");
            // Slots are filled by index below, so this array, the column list and the values list
            // must keep one order. With eleven entries, a shifted slot would, for example, write
            // the Remark text into Inf1. SerialNumber is bound as int and TakeShouldMoney as SQL
            // money.
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@SerialNumber", SqlDbType.Int,4),
					new SqlParameter("@TakeGoodType", SqlDbType.VarChar,50),
					new SqlParameter("@GiveGoodMan", SqlDbType.VarChar,50),
					new SqlParameter("@TakeGoodMan", SqlDbType.VarChar,50),
					new SqlParameter("@TakeDate", SqlDbType.DateTime),
					new SqlParameter("@TakeShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf1", SqlDbType.Char,1),
					new SqlParameter("@Inf2", SqlDbType.Char,1)};
            parameters[0].Value = model.ServiceID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.SerialNumber;
            parameters[3].Value = model.TakeGoodType;
            parameters[4].Value = model.GiveGoodMan;
            parameters[5].Value = model.TakeGoodMan;
            parameters[6].Value = model.TakeDate;
            parameters[7].Value = model.TakeShouldMoney;
            parameters[8].Value = model.Remark;
            parameters[9].Value = model.Inf1;
            parameters[10].Value = model.Inf2;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SingleOrderTakeGood model)
        {
            StringBuilder strSql = new StringBuilder();
            // Every column except ServiceID is rewritten from the model, so callers should start
            // from a record read through GetModel and change only the fields they intend. A model
            // with unset properties would overwrite the stored values with whatever those
            // properties hold.
            strSql.Append("update SingleOrderTakeGood set ");
            strSql.Append("OrderID=@OrderID,");
            strSql.Append("SerialNumber=@SerialNumber,");
            strSql.Append("TakeGoodType=@TakeGoodType,");
            strSql.Append("GiveGoodMan=@GiveGoodMan,");
            strSql.Append("TakeGoodMan=@TakeGoodMan,");
            strSql.Append("TakeDate=@TakeDate,");
            strSql.Append("TakeShouldMoney=@TakeShouldMoney,");
            strSql.Append("Remark=@Remark,");
            strSql.Append("Inf1=@Inf1,");
            strSql.Append("Inf2=@Inf2");
            // ServiceID only selects the row here and is bound as the first parameter even though
            // it appears last in the SQL. Parameters match by name, not by position in the text.
            strSql.Append(" where ServiceID=@ServiceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@SerialNumber", SqlDbType.Int,4),
					new SqlParameter("@TakeGoodType", SqlDbType.VarChar,50),
					new SqlParameter("@GiveGoodMan", SqlDbType.VarChar,50),
					new SqlParameter("@TakeGoodMan", SqlDbType.VarChar,50),
					new SqlParameter("@TakeDate", SqlDbType.DateTime),
					new SqlParameter("@TakeShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf1", SqlDbType.Char,1),
					new SqlParameter("@Inf2", SqlDbType.Char,1)};
            parameters[0].Value = model.ServiceID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.SerialNumber;
            parameters[3].Value = model.TakeGoodType;
            parameters[4].Value = model.GiveGoodMan;
            parameters[5].Value = model.TakeGoodMan;
            parameters[6].Value = model.TakeDate;
            parameters[7].Value = model.TakeShouldMoney;
            parameters[8].Value = model.Remark;
            parameters[9].Value = model.Inf1;
            parameters[10].Value = model.Inf2;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ServiceID)
        {

            StringBuilder strSql = new StringBuilder();
            // Removes every row whose ServiceID equals the argument. Rows are not matched by
            // OrderID, so other records of the same order stay.
            strSql.Append("delete SingleOrderTakeGood ");
            strSql.Append(" where ServiceID=@ServiceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
            parameters[0].Value = ServiceID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SingleOrderTakeGood GetModel(string ServiceID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From SingleOrderTakeGood");
            strSql.Append(" where ServiceID=@ServiceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.Char)			};
            parameters[0].Value = ServiceID;

            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // No match returns null, so callers must check for it. If the key ever matched several
            // rows, only the first would be mapped.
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
            strSql.Append(" FROM SingleOrderTakeGood ");
            // An empty or whitespace-only filter returns every row, and a null filter throws on
            // Trim. Other text is appended after where exactly as given, so it must be a whole SQL
            // condition, for example OrderID='A1' and SerialNumber=2.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        #endregion  Method

        #region  ExtensionMethod

        /// <summary>
        /// 获得对象实体列表
        /// </summary>
        public IList<MELSALIN.Model.SingleOrderTakeGood> GetList(string strWhere)
        {
            // Returns an empty list, not null, when the filter matches no rows.
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 获得对象实体列表
        /// </summary>
        private IList<MELSALIN.Model.SingleOrderTakeGood> GetList(DataSet ds)
        {
            List<MELSALIN.Model.SingleOrderTakeGood> list = new List<MELSALIN.Model.SingleOrderTakeGood>();
            // Only the first table is walked, which holds the result of the single select
            // GetDataSet issues.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        private MELSALIN.Model.SingleOrderTakeGood GetModel(DataRow row)
        {
            MELSALIN.Model.SingleOrderTakeGood model = new MELSALIN.Model.SingleOrderTakeGood();
            // Each name must be a column of the select * result; otherwise the DataRow indexer
            // throws ArgumentException. Renaming a table column therefore needs the matching
            // change here.
            model.ServiceID = ConvertObject.GetString(row["ServiceID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            // SerialNumber goes through GetInt and TakeShouldMoney through GetDecimal, matching
            // the int and money types Add and Update bind them as, so a record read here can be
            // passed back to Update unchanged.
            model.SerialNumber = ConvertObject.GetInt(row["SerialNumber"]);
            model.TakeGoodType = ConvertObject.GetString(row["TakeGoodType"]);
            model.GiveGoodMan = ConvertObject.GetString(row["GiveGoodMan"]);
            model.TakeGoodMan = ConvertObject.GetString(row["TakeGoodMan"]);
            model.TakeDate = ConvertObject.GetDateTime(row["TakeDate"]);
            model.TakeShouldMoney = ConvertObject.GetDecimal(row["TakeShouldMoney"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            model.Inf1 = ConvertObject.GetString(row["Inf1"]);
            model.Inf2 = ConvertObject.GetString(row["Inf2"]);

            return model;
        }
        #endregion  ExtensionMethod


        #region Method
        /// <summary>
        ///  获得数据列表
        /// </summary>
        public DataSet GetViewDataSet(string strWhere)
        {
            // Follows the same filter rules as GetDataSet but reads ViewSingleTake. The filter may
            // therefore also name the customer and order columns the view exposes, such as
            // CustomerPhone or BookingDate.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM ViewSingleTake ");
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }
        #endregion  Method

        #region  ExtensionMethod

        /// <summary>
        /// 获得对象实体列表
        /// </summary>
        public IList<MELSALIN.Model.ViewSingleTake> GetViewList(string strWhere)
        {
            // Chains GetViewDataSet and the private GetViewList, returning an empty list when the
            // filter matches nothing.
            return GetViewList(GetViewDataSet(strWhere));
        }

        /// <summary>
        /// 获得对象实体列表
        /// </summary>
        private IList<MELSALIN.Model.ViewSingleTake> GetViewList(DataSet ds)
        {
            // Only the first table is read, which holds the single select GetViewDataSet issues.
            List<MELSALIN.Model.ViewSingleTake> list = new List<MELSALIN.Model.ViewSingleTake>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetViewModel(row));
            }
            return list;
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        private MELSALIN.Model.ViewSingleTake GetViewModel(DataRow row)
        {
            MELSALIN.Model.ViewSingleTake model = new MELSALIN.Model.ViewSingleTake();
            // The first nine assignments repeat GetModel's mapping of the shared columns, and the
            // rest read the customer and order fields. A change to a shared column must be made in
            // both mappers.
            model.ServiceID = ConvertObject.GetString(row["ServiceID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.SerialNumber = ConvertObject.GetInt(row["SerialNumber"]);
            model.TakeGoodType = ConvertObject.GetString(row["TakeGoodType"]);
            model.GiveGoodMan = ConvertObject.GetString(row["GiveGoodMan"]);
            model.TakeGoodMan = ConvertObject.GetString(row["TakeGoodMan"]);
            model.TakeDate = ConvertObject.GetDateTime(row["TakeDate"]);
            model.TakeShouldMoney = ConvertObject.GetDecimal(row["TakeShouldMoney"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            model.CustomerID = ConvertObject.GetString(row["CustomerID"]);
            // WhetherInsider and WhetherOver pass through GetBool, and BookingDate through
            // GetDateTime. The view's columns must hold values those converters accept.
            model.WhetherInsider = ConvertObject.GetBool(row["WhetherInsider"]);
            model.CustomerName1 = ConvertObject.GetString(row["CustomerName1"]);
            model.CustomerName2 = ConvertObject.GetString(row["CustomerName2"]);
            model.CustomerPhone = ConvertObject.GetString(row["CustomerPhone"]);
            model.BookingDate = ConvertObject.GetDateTime(row["BookingDate"]);
            // SumShouldMoney and SumFactMoney are copied as the view supplies them, and this
            // mapper does no arithmetic on them.
            model.SumShouldMoney = ConvertObject.GetDecimal(row["SumShouldMoney"]);
            model.SumFactMoney = ConvertObject.GetDecimal(row["SumFactMoney"]);
            model.OrderMan = ConvertObject.GetString(row["OrderMan"]);
            model.WhetherOver = ConvertObject.GetBool(row["WhetherOver"]);
            return model;
        }
        #endregion  ExtensionMethod
    }
}
