/*
 * Data access for the StockWareOut table over DbHelperSQL. Constructing an instance first checks
 * sysobjects and creates the table if it is absent, so the schema written there and the column
 * names used by every query must stay in step. Writes come in two forms. The SqlToTransaction
 * methods only build a SQL text with its parameters, so callers can collect several and run them
 * together through ExecSqlTran, while Add and Update build the same text and execute it at once.
 * Reads return a DataSet for a raw filter, a list of entities mapped row by row, or a single
 * entity by OrderID.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.DBUtility;
namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:StockWareOut
	/// </summary>
	public class StockWareOut
	{
		/// <summary>
		/// The existence check, and possibly CREATE TABLE, runs on every construction. Each new
		/// instance therefore costs a database round trip, and it needs rights to create tables
		/// when the table is missing.
		/// </summary>
		public StockWareOut()
		{
            ExecUpdateSQL();
		}

        #region  BasicMethod
        public void ExecUpdateSQL()
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from dbo.sysobjects where id = object_id(N'[dbo].[StockWareOut]') and OBJECTPROPERTY(id, N'IsUserTable') = 1");

            if (!DbHelperSQL.Exists(strSql.ToString()))
            {
                strSql = new StringBuilder();
                strSql.AppendLine(" CREATE TABLE [dbo].[StockWareOut] (");
                // OrderID is the fixed-length primary key. The Char,17 parameters used for it
                // elsewhere match this length, and char pads shorter values with spaces.
                strSql.AppendLine("     [OrderID] [char] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY,");
                strSql.AppendLine("     [BillID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [SourceBillName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                // The column really is named SoruceBillID. The insert, update and row mapping all
                // use the same spelling, so renaming it in one place means renaming it everywhere.
                strSql.AppendLine("     [SoruceBillID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [MaterialDepartmentOut] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [MaterialDate] [datetime] NOT NULL ,");
                strSql.AppendLine("     [MaterialMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL , ");
                strSql.AppendLine("     [SendMaterialMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL , ");
                strSql.AppendLine("     [DealDate] [datetime] NOT NULL ,");
                strSql.AppendLine("     [DealMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL , ");
                // Every column, Remark included, is NOT NULL, so inserts and updates need a value
                // for each field of the model.
                strSql.AppendLine("     [Remark] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL  ");
                strSql.AppendLine(")");

                DbHelperSQL.ExecuteSql(strSql.ToString());
            }
        }

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string OrderID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from StockWareOut");
			strSql.Append(" where OrderID= @OrderID");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17)			};
			parameters[0].Value = OrderID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

        /// <summary>
        /// This checks BillID instead of the primary key. BillID is not declared unique in the
        /// table, so several rows may match.
        /// </summary>
        public bool ExistsBillID(string BillID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from StockWareOut");
            strSql.Append(" where BillID= @BillID");
            SqlParameter[] parameters = {
					new SqlParameter("@BillID", SqlDbType.Char,17)			};
            parameters[0].Value = BillID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }

		/// <summary>
        /// 增加一条数据
        /// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionAdd(MELSALIN.Model.StockWareOut model)
        {
            // This builds the insert but does not run it. The returned object carries the text and
            // parameters for a batch passed to ExecSqlTran, and Add reuses it for a single
            // immediate insert.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into StockWareOut(");
            strSql.Append("OrderID,BillID,SourceBillName,SoruceBillID,MaterialDepartmentOut,MaterialDate,MaterialMan,SendMaterialMan,DealDate,DealMan,Remark)");
            strSql.Append(" values (");
            strSql.Append("@OrderID,@BillID,@SourceBillName,@SoruceBillID,@MaterialDepartmentOut,@MaterialDate,@MaterialMan,@SendMaterialMan,@DealDate,@DealMan,@Remark)");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17),
					new SqlParameter("@BillID", SqlDbType.VarChar,50),
					new SqlParameter("@SourceBillName", SqlDbType.VarChar,50),
					new SqlParameter("@SoruceBillID", SqlDbType.VarChar,50),
					new SqlParameter("@MaterialDepartmentOut", SqlDbType.VarChar,50),
					new SqlParameter("@MaterialDate", SqlDbType.DateTime,8),
					new SqlParameter("@MaterialMan", SqlDbType.VarChar,50),
					new SqlParameter("@SendMaterialMan", SqlDbType.VarChar,50),
					new SqlParameter("@DealDate", SqlDbType.DateTime,8),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,50)};
            // Values are assigned by index, so each position must match the parameter declared at
            // the same place in the array above. A shift would write fields into the wrong
            // columns.
            parameters[0].Value = model.OrderID;
            parameters[1].Value = model.BillID;
            parameters[2].Value = model.SourceBillName;
            parameters[3].Value = model.SoruceBillID;
            parameters[4].Value = model.MaterialDepartmentOut;
            parameters[5].Value = model.MaterialDate;
            parameters[6].Value = model.MaterialMan;
            parameters[7].Value = model.SendMaterialMan;
            parameters[8].Value = model.DealDate;
            parameters[9].Value = model.DealMan;
            parameters[10].Value = model.Remark;
            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 修改一条数据
        /// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionUpdate(MELSALIN.Model.StockWareOut model)
        {
            StringBuilder strSql = new StringBuilder();
            // Every column except OrderID is overwritten from the model. OrderID only selects the
            // row, so this cannot change a record's key, and an unknown OrderID affects no rows.
            strSql.Append("update StockWareOut set ");
            strSql.Append("BillID=@BillID,");
            strSql.Append("SourceBillName=@SourceBillName,");
            strSql.Append("SoruceBillID=@SoruceBillID,");
            strSql.Append("MaterialDepartmentOut=@MaterialDepartmentOut,");
            strSql.Append("MaterialDate=@MaterialDate,");
            strSql.Append("MaterialMan=@MaterialMan,");
            strSql.Append("SendMaterialMan=@SendMaterialMan,");
            strSql.Append("DealDate=@DealDate,");
            strSql.Append("DealMan=@DealMan,");
            strSql.Append("Remark=@Remark");
            strSql.Append(" where OrderID=@OrderID");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17),
					new SqlParameter("@BillID", SqlDbType.VarChar,50),
					new SqlParameter("@SourceBillName", SqlDbType.VarChar,50),
					new SqlParameter("@SoruceBillID", SqlDbType.VarChar,50),
					new SqlParameter("@MaterialDepartmentOut", SqlDbType.VarChar,50),
					new SqlParameter("@MaterialDate", SqlDbType.DateTime,8),
					new SqlParameter("@MaterialMan", SqlDbType.VarChar,50),
					new SqlParameter("@SendMaterialMan", SqlDbType.VarChar,50),
					new SqlParameter("@DealDate", SqlDbType.DateTime,8),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,50)};
            parameters[0].Value = model.OrderID;
            parameters[1].Value = model.BillID;
            parameters[2].Value = model.SourceBillName;
            parameters[3].Value = model.SoruceBillID;
            parameters[4].Value = model.MaterialDepartmentOut;
            parameters[5].Value = model.MaterialDate;
            parameters[6].Value = model.MaterialMan;
            parameters[7].Value = model.SendMaterialMan;
            parameters[8].Value = model.DealDate;
            parameters[9].Value = model.DealMan;
            parameters[10].Value = model.Remark;

            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionDelete(string OrderID)
        {
            // This builds the same delete that Delete runs directly, for inclusion in a batch.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete StockWareOut ");
            strSql.Append(" where OrderID=@OrderID");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17)			};
            parameters[0].Value = OrderID;

            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 执行事务
        /// </summary>
        public bool ExecSqlTran(System.Collections.Generic.List<DbHelperSQL.SQLTranText> MySQLHs)
        {
            try
            {

                // All texts in the list go to DbHelperSQL.ExecuteSqlTran in one call, which is
                // what lets the SqlToTransaction methods be combined.
                return DbHelperSQL.ExecuteSqlTran(MySQLHs);
            }
            catch (SqlException E)
            {
                // A SqlException is rethrown as a plain Exception carrying only its message.
                // Callers therefore cannot catch SqlException or read its error number, and the
                // original stack trace is not kept.
                throw new Exception(E.Message);
            }
        }
        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.StockWareOut model)
        {
            // This is the same text as the batch form, executed immediately on its own.
            DbHelperSQL.SQLTranText MySQLH = SqlToTransactionAdd(model);
            DbHelperSQL.ExecuteSql(MySQLH.SQL, MySQLH.cmdParms);
        }

        /// <summary>
        /// 修改一条数据
        /// </summary>
        public void Update(MELSALIN.Model.StockWareOut model)
        {
            DbHelperSQL.SQLTranText MySQLH = SqlToTransactionUpdate(model);
            DbHelperSQL.ExecuteSql(MySQLH.SQL, MySQLH.cmdParms);
        }

		/// <summary>
		/// 删除一条数据
		/// </summary>
        public void Delete(string OrderID)
        {
            // This repeats the text of SqlToTransactionDelete, so a change to one should be made
            // in the other as well.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete StockWareOut ");
            strSql.Append(" where OrderID=@OrderID");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17)			};
            parameters[0].Value = OrderID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.StockWareOut GetModel(string OrderID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From StockWareOut");
			strSql.Append(" where OrderID=@OrderID ");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char)			};
			parameters[0].Value = OrderID;

			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only the first row is mapped; OrderID is the primary key, so at most one row can
			// match. No match gives null rather than an exception.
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
			strSql.Append(" FROM StockWareOut ");
			// strWhere is inserted as raw SQL after where, so it must be a complete condition.
			// Whitespace-only input means no filter, and a null strWhere throws when Trim is
			// called.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			// No parameters are passed, so any values in the condition must already be written
			// into the string.
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public System.Collections.Generic.IList<Model.StockWareOut> GetList(string strWhere)
		{
			// This runs the filtered query, then maps each row through GetModel(DataRow).
			return GetList(GetDataSet(strWhere));
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		private System.Collections.Generic.IList<Model.StockWareOut> GetList(DataSet ds)
		{
            System.Collections.Generic.List<Model.StockWareOut> myData = new System.Collections.Generic.List<Model.StockWareOut>();
			// Only the first table of the result is read. An empty result gives an empty list, not
			// null.
			foreach(DataRow row in ds.Tables[0].Rows)
			{
				myData.Add(GetModel(row));
			}
			return myData;
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        MELSALIN.Model.StockWareOut GetModel(DataRow row)
		{
            // Column names here must match the table created in ExecUpdateSQL, because a missing
            // column makes the row indexer throw. Conversion of each raw value, including any
            // DBNull handling, is left to ConvertObject.
            MELSALIN.Model.StockWareOut model = new MELSALIN.Model.StockWareOut();
            model.OrderID = Common.ConvertObject.GetString(row["OrderID"]);           
            model.BillID = Common.ConvertObject.GetString(row["BillID"]);           
            model.SourceBillName = Common.ConvertObject.GetString(row["SourceBillName"]);           
            model.SoruceBillID = Common.ConvertObject.GetString(row["SoruceBillID"]);           
            model.MaterialDepartmentOut = Common.ConvertObject.GetString(row["MaterialDepartmentOut"]);           
            model.MaterialDate = Common.ConvertObject.GetDateTime(row["MaterialDate"]);
            model.MaterialMan = Common.ConvertObject.GetString(row["MaterialMan"]);           
            model.SendMaterialMan = Common.ConvertObject.GetString(row["SendMaterialMan"]);           
            model.DealDate = Common.ConvertObject.GetDateTime(row["DealDate"]);           
            model.DealMan = Common.ConvertObject.GetString(row["DealMan"]);           
            model.Remark = Common.ConvertObject.GetString(row["Remark"]);
                       
            return model;
		}
		#endregion  BasicMethod

        
	}
}
