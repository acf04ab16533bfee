/*
 * Persists stock-check headers in the StockCheck table, keyed by the 17-character OrderID, with
 * BillID as a separate number tested by ExistsBillID. Inserts and updates are first built as
 * DbHelperSQL.SQLTranText objects holding the SQL and its parameters. A caller can queue these
 * with other statements and run the whole list through ExecSqlTran. Add and Update reuse the same
 * builders but execute at once. Single lookups and filtered listings both end in one private
 * DataRow mapper.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.DBUtility;
using MELSALIN.Common;
namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:StockCheck（库存盘点单）
	/// </summary>
	public class StockCheck
	{
		public StockCheck()
		{
		}

        #region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string OrderID)
		{
			StringBuilder strSql=new StringBuilder();
			// This tests the OrderID key only. ExistsBillID is the check on the BillID column.
			strSql.Append("select count(1) from StockCheck");
			strSql.Append(" where OrderID= @OrderID");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17)			};
			parameters[0].Value = OrderID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

        /// <summary>
        /// 是否存在该单据编号
        /// </summary>
        public bool ExistsBillID(string BillID)
        {
            StringBuilder strSql = new StringBuilder();
            // This queries BillID instead of the key, so a match on any row returns true, whatever
            // that row's OrderID is.
            strSql.Append("select count(1) from StockCheck");
            strSql.Append(" where BillID= @BillID");
            SqlParameter[] parameters = {
					new SqlParameter("@BillID", SqlDbType.VarChar,50)			};
            parameters[0].Value = BillID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }

		/// <summary>
        /// 增加一条数据
        /// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionAdd(MELSALIN.Model.StockCheck model)
        {
            // This only builds the statement. Nothing reaches the database until the returned
            // SQLTranText is executed, either by Add or as part of a list given to ExecSqlTran.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into StockCheck(");
            strSql.Append("OrderID,BillID,CheckDate,CheckMan,DealDate,DealMan,Remark)");
            strSql.Append(" values (");
            strSql.Append("@OrderID,@BillID,@CheckDate,@CheckMan,@DealDate,@DealMan,@Remark)");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17),
					new SqlParameter("@BillID", SqlDbType.VarChar,50),
					new SqlParameter("@CheckDate", SqlDbType.DateTime,8),
					new SqlParameter("@CheckMan", SqlDbType.VarChar,50),
					new SqlParameter("@DealDate", SqlDbType.DateTime,8),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,500)};
            // Values are assigned by index, so each line must match the position of its parameter
            // in the array above.
            parameters[0].Value = model.OrderID;
            parameters[1].Value = model.BillID;
            parameters[2].Value = model.CheckDate;
            parameters[3].Value = model.CheckMan;
            parameters[4].Value = model.DealDate;
            parameters[5].Value = model.DealMan;
            parameters[6].Value = model.Remark;
            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 修改一条数据
        /// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionUpdate(MELSALIN.Model.StockCheck model)
        {
            StringBuilder strSql = new StringBuilder();
            // OrderID appears only in the where clause, so the key cannot be changed here. A model
            // whose OrderID matches no row updates nothing. Every other column is overwritten, so
            // the model must carry the full row, not just the changed fields.
            strSql.Append("update StockCheck set ");
            strSql.Append("BillID=@BillID,");
            strSql.Append("CheckDate=@CheckDate,");
            strSql.Append("CheckMan=@CheckMan,");
            strSql.Append("DealDate=@DealDate,");
            strSql.Append("DealMan=@DealMan,");
            strSql.Append("Remark=@Remark");
            strSql.Append(" where OrderID=@OrderID");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17),
					new SqlParameter("@BillID", SqlDbType.VarChar,50),
					new SqlParameter("@CheckDate", SqlDbType.DateTime,8),
					new SqlParameter("@CheckMan", SqlDbType.VarChar,50),
					new SqlParameter("@DealDate", SqlDbType.DateTime,8),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,500)};
            parameters[0].Value = model.OrderID;
            parameters[1].Value = model.BillID;
            parameters[2].Value = model.CheckDate;
            parameters[3].Value = model.CheckMan;
            parameters[4].Value = model.DealDate;
            parameters[5].Value = model.DealMan;
            parameters[6].Value = model.Remark;

            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 执行事务
        /// </summary>
        public bool ExecSqlTran(System.Collections.Generic.List<DbHelperSQL.SQLTranText> MySQLHs)
        {
            // The bool comes straight from DbHelperSQL.ExecuteSqlTran. A SqlException is rethrown
            // as a plain Exception that carries only its message, so callers catch Exception
            // rather than SqlException. Other exception types pass through unchanged.
            try
            {
                return DbHelperSQL.ExecuteSqlTran(MySQLHs);
            }
            catch (SqlException E)
            {
                throw new Exception(E.Message);
            }
        }
        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.StockCheck model)
        {
            // This runs the same statement SqlToTransactionAdd builds, but on its own rather than
            // inside a list given to ExecSqlTran.
            DbHelperSQL.SQLTranText MySQLH = SqlToTransactionAdd(model);
            DbHelperSQL.ExecuteSql(MySQLH.SQL, MySQLH.cmdParms);
        }

        /// <summary>
        /// 修改一条数据
        /// </summary>
        public void Update(MELSALIN.Model.StockCheck model)
        {
            DbHelperSQL.SQLTranText MySQLH = SqlToTransactionUpdate(model);
            DbHelperSQL.ExecuteSql(MySQLH.SQL, MySQLH.cmdParms);
        }

		/// <summary>
		/// 删除一条数据
		/// </summary>
        public void Delete(string OrderID)
        {
            StringBuilder strSql = new StringBuilder();
            // Only the header row is deleted. Detail rows for the same OrderID are removed
            // separately, and StockCheckDetail.SqlToTransactionDelete builds that statement.
            strSql.Append("delete StockCheck ");
            strSql.Append(" where OrderID=@OrderID");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17)			};
            parameters[0].Value = OrderID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.StockCheck GetModel(string OrderID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From StockCheck");
			strSql.Append(" where OrderID=@OrderID ");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17)			};
			parameters[0].Value = OrderID;

			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// No matching row gives null. A found row is handed to the private DataRow mapper
			// below.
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
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM StockCheck ");
			// strWhere is appended raw after where, so it must be valid SQL for this table. Blank
			// text selects every row, and null throws in Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public System.Collections.Generic.IList<Model.StockCheck> GetList(string strWhere)
		{
            System.Collections.Generic.List<Model.StockCheck> myData = new System.Collections.Generic.List<Model.StockCheck>();
			// Each row goes through the same mapper as GetModel(string). An empty result gives an
			// empty list, not null.
			foreach(DataRow row in GetDataSet(strWhere).Tables[0].Rows)
			{
				myData.Add(GetModel(row));
			}
			return myData;
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        MELSALIN.Model.StockCheck GetModel(DataRow row)
		{
            // This mapper is shared by GetModel(string) and GetList. The select * must return
            // every column named here, or the DataRow indexer throws ArgumentException.
            MELSALIN.Model.StockCheck model = new MELSALIN.Model.StockCheck();
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.BillID = ConvertObject.GetString(row["BillID"]);
            model.CheckDate = ConvertObject.GetDateTime(row["CheckDate"]);
            model.CheckMan = ConvertObject.GetString(row["CheckMan"]);
            model.DealDate = ConvertObject.GetDateTime(row["DealDate"]);
            model.DealMan = ConvertObject.GetString(row["DealMan"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            return model;
		}
		#endregion  BasicMethod
	}
}
