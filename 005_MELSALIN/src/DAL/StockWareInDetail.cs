/*
 * Stores and reads stock-in order detail lines in the StockWareInDetail table through DbHelperSQL,
 * and creates that table and the GetStockWareInCount SQL function on demand. Building an instance
 * runs ExecUpdateSQL first, so both schema objects exist before any other method touches them.
 * Insert, update and order-level delete are built as SQLTranText pairs of SQL text and parameters
 * that a caller can run inside a transaction, while Add and Update execute the same pairs at once.
 * Reads map each DataRow to a model through the private GetModel(DataRow). The report joins detail
 * rows to StockWareIn by OrderID and filters on its DealDate.
 */
namespace MELSALIN.DAL
{
	using System;
	using System.Collections.Generic;
	using System.Data;
	using System.Text;
	using System.Data.SqlClient;
	using MELSALIN.DBUtility;
    using  MELSALIN.Common;
    
    
	/// <summary>
	/// 数据访问类:StockWareInDetail
	/// </summary>
	public class StockWareInDetail
	{
		/// <summary>
		/// Every construction sends two sysobjects lookups, plus up to two CREATE statements, to
		/// the database before the object can be used.
		/// </summary>
		public StockWareInDetail()
		{
            ExecUpdateSQL();
		}

        #region 创建库存入库数据表

        /// <summary>
        /// Each object is created only when its sysobjects lookup finds no match, so once both
        /// exist, later calls send just the two lookups.
        /// </summary>
        public void ExecUpdateSQL()
        {
            //创建数据表
            StringBuilder strSql = new StringBuilder();
            // OBJECTPROPERTY IsUserTable limits the match to a user table, so a view or other
            // object with this name does not count as present.
            strSql.Append("select count(1) from dbo.sysobjects where id = object_id(N'[dbo].[StockWareInDetail]') and OBJECTPROPERTY(id, N'IsUserTable') = 1");
            if (!DbHelperSQL.Exists(strSql.ToString()))
            {
                strSql = new StringBuilder();
                strSql.AppendLine(" CREATE TABLE [dbo].[StockWareInDetail] (");
                // ID and OrderID are fixed-width char(17), matching the 17-character parameters
                // used below; every column is NOT NULL, so each insert must supply all thirteen
                // values.
                strSql.AppendLine("     [ID] [char] (17) COLLATE Chinese_PRC_CI_AS NOT NULL  PRIMARY KEY,");
                strSql.AppendLine("     [OrderID] [char] (17) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [Equipment] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [WareID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [WareName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [Unit] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [Material] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL , ");
                strSql.AppendLine("     [Spec] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL , ");
                // money columns keep four decimal places; the SqlDbType.Money parameters below map
                // onto them.
                strSql.AppendLine("     [SumCount] [money] NOT NULL , ");
                strSql.AppendLine("     [EveryCount] [money] NOT NULL , ");
                strSql.AppendLine("     [EveryWeight] [money] NOT NULL , ");
                strSql.AppendLine("     [EveryPrice] [money] NOT NULL , ");
                strSql.AppendLine("     [Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NOT NULL  ");
                strSql.AppendLine(")");

                DbHelperSQL.ExecuteSql(strSql.ToString());
            }

            //创建获得某个品名指定期间内的入库总数函数
            strSql = new StringBuilder();
            // xtype FN, IF and TF cover scalar, inline table-valued and multi-statement
            // table-valued functions, so a function of any of these kinds with this name prevents
            // creation.
            strSql.Append("select count(1) from dbo.sysobjects where id = object_id(N'[dbo].[GetStockWareInCount]') and xtype in (N'FN', N'IF', N'TF')");
            if (!DbHelperSQL.Exists(strSql.ToString()))
            {
                strSql = new StringBuilder();
                // CREATE FUNCTION must be the only statement in its batch, which is why it is sent
                // in its own ExecuteSql call rather than together with the lookup or the table
                // creation.
                strSql.AppendLine("CREATE FUNCTION GetStockWareInCount(@WareName varchar(50),@SmallDate datetime,@LargeDate datetime)");
                strSql.AppendLine("RETURNS money  AS ");
                strSql.AppendLine("BEGIN ");
                strSql.AppendLine("\tDeclare @ReturnValue Money");
                strSql.AppendLine("\tSet @ReturnValue = (SELECT SUM(SumCount) ");
                strSql.AppendLine("                     FROM StockWareInDetail");
                // Both date bounds are inclusive and apply to StockWareIn.DealDate, not to any
                // column of the detail table.
                strSql.AppendLine("                     WHERE (OrderID In (Select OrderID From StockWareIn Where DealDate >= @SmallDate And DealDate <= @LargeDate))");
                strSql.AppendLine("                     AND (WareName = @WareName))");
                // SUM over no matching rows yields NULL, so a ware with no stock-in in the period
                // gets 0 instead.
                strSql.AppendLine("\tif @ReturnValue is null Set @ReturnValue=0");
                strSql.AppendLine("\treturn @ReturnValue");
                strSql.AppendLine("END");

                DbHelperSQL.ExecuteSql(strSql.ToString());
            }
        }
        #endregion

        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            // ID is the primary key, so the count this query returns is 0 or 1.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from StockWareInDetail");
            strSql.Append(" where ID= @ID");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
            parameters[0].Value = ID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionAdd(MELSALIN.Model.StockWareInDetail model)
        {
            // Only builds the statement; nothing reaches the database until a caller executes the
            // returned SQLTranText, either alone as Add does or together with others in a
            // transaction.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into StockWareInDetail(");
            strSql.Append("ID,OrderID,Equipment,WareID,WareName,Unit,Material,Spec,SumCount,EveryCount,EveryWeight,EveryPrice,Remark)");
            strSql.Append(" values (");
            strSql.Append("@ID,@OrderID,@Equipment,@WareID,@WareName,@Unit,@Material,@Spec,@SumCount,@EveryCount,@EveryWeight,@EveryPrice,@Remark)");
            // Placeholders are bound by parameter name, but the index-based assignments below
            // depend on this array order, so adding a column means changing the SQL, this array
            // and the assignments together.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@OrderID", SqlDbType.Char,17),
					new SqlParameter("@Equipment", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Material", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@SumCount", SqlDbType.Money,8),
					new SqlParameter("@EveryCount", SqlDbType.Money,8),
					new SqlParameter("@EveryWeight", SqlDbType.Money,8),
					new SqlParameter("@EveryPrice", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,500)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.Equipment;
            parameters[3].Value = model.WareID;
            parameters[4].Value = model.WareName;
            parameters[5].Value = model.Unit;
            parameters[6].Value = model.Material;
            parameters[7].Value = model.Spec;
            parameters[8].Value = model.SumCount;
            parameters[9].Value = model.EveryCount;
            parameters[10].Value = model.EveryWeight;
            parameters[11].Value = model.EveryPrice;
            parameters[12].Value = model.Remark;

            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionUpdate(MELSALIN.Model.StockWareInDetail model)
        {
            // Every column except ID is overwritten from the model, so a model holding only some
            // fields replaces the rest of the row with whatever values it carries.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update StockWareInDetail set ");
            strSql.Append("OrderID=@OrderID,");
            strSql.Append("Equipment=@Equipment,");
            strSql.Append("WareID=@WareID,");
            strSql.Append("WareName=@WareName,");
            strSql.Append("Unit=@Unit,");
            strSql.Append("Material=@Material,");
            strSql.Append("Spec=@Spec,");
            strSql.Append("SumCount=@SumCount,");
            strSql.Append("EveryCount=@EveryCount,");
            strSql.Append("EveryWeight=@EveryWeight,");
            strSql.Append("EveryPrice=@EveryPrice,");
            strSql.Append("Remark=@Remark");
            // When no row has this ID the statement affects zero rows; the SQL itself raises no
            // error for that.
            strSql.Append(" where ID=@ID");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@OrderID", SqlDbType.Char,17),
					new SqlParameter("@Equipment", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Material", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@SumCount", SqlDbType.Money,8),
					new SqlParameter("@EveryCount", SqlDbType.Money,8),
					new SqlParameter("@EveryWeight", SqlDbType.Money,8),
					new SqlParameter("@EveryPrice", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,500)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.Equipment;
            parameters[3].Value = model.WareID;
            parameters[4].Value = model.WareName;
            parameters[5].Value = model.Unit;
            parameters[6].Value = model.Material;
            parameters[7].Value = model.Spec;
            parameters[8].Value = model.SumCount;
            parameters[9].Value = model.EveryCount;
            parameters[10].Value = model.EveryWeight;
            parameters[11].Value = model.EveryPrice;
            parameters[12].Value = model.Remark;

            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionDelete(string OrderID)
        {
            // Matches on OrderID, so every detail line of that order is removed in one statement,
            // whereas Delete below removes a single row by its ID.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete StockWareInDetail ");
            strSql.Append(" where OrderID=@OrderID");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17)			};
            parameters[0].Value = OrderID;

            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
		public void Add(MELSALIN.Model.StockWareInDetail model)
		{
			// Reuses the transaction builder, so Add and SqlToTransactionAdd send identical SQL
			// and parameters.
			DbHelperSQL.SQLTranText SQLString = SqlToTransactionAdd(model);
			DbHelperSQL.ExecuteSql(SQLString.SQL,SQLString.cmdParms);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.StockWareInDetail model)
		{
			DbHelperSQL.SQLTranText SQLString = SqlToTransactionUpdate(model);
			DbHelperSQL.ExecuteSql(SQLString.SQL,SQLString.cmdParms);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete StockWareInDetail ");
			strSql.Append(" where ID=@ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.StockWareInDetail GetModel(string ID)
		{
			
			// Returns null when no row matches; otherwise the single row, since ID is the primary
			// key, is mapped by GetModel(DataRow).
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From StockWareInDetail");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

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
			// strWhere is inserted after " where " as written; an empty or whitespace-only string
			// returns every row, and a null string throws at Trim.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM StockWareInDetail ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// Applies the same filter as GetDataSet and turns each row into a model; with no rows the
		/// result is an empty list, never null.
		/// </summary>
		public IList<MELSALIN.Model.StockWareInDetail> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}

		private IList<MELSALIN.Model.StockWareInDetail> GetList(DataSet ds)
		{
			List<MELSALIN.Model.StockWareInDetail> level=new List<MELSALIN.Model.StockWareInDetail>();
			foreach (DataRow row in ds.Tables[0].Rows)
			{
				level.Add(GetModel(row));
			}
			return level;
		}

		/// <summary>
		/// One row per WareName, Spec and Material for orders dealt in the range: SumAmount totals
		/// SumCount within that group, while SumWareInCount comes from GetStockWareInCount, which
		/// totals by WareName alone. Example: ware A with Spec S1 summing 10 and Spec S2 summing 5
		/// yields two rows, both with SumWareInCount 15, and SumAmount 10 and 5.
		/// </summary>
		public DataSet GetStockWareInDetailReport(DateTime SmallDate, DateTime LargeDate)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select [WareName],dbo.GetStockWareInCount([WareName],@SmallDate,@LargeDate) as SumWareInCount,[Spec],[Material],Sum([SumCount]) as SumAmount");
			strSql.Append(" FROM StockWareInDetail ");
			// The upper bound is inclusive on a datetime, so a LargeDate at midnight leaves out
			// DealDate values later on that same day.
			strSql.Append(" Where [OrderID] In(Select OrderID From StockWareIn Where [DealDate] >= @SmallDate And [DealDate] <= @LargeDate )");
			strSql.Append(" Group By [WareName],[Spec],[Material]");
			strSql.Append(" Order By [WareName],[Spec],[Material]");

			SqlParameter[] parameters={new SqlParameter("@SmallDate",SqlDbType.DateTime),
										 new SqlParameter("@LargeDate",SqlDbType.DateTime)};
			parameters[0].Value=SmallDate;
			parameters[1].Value=LargeDate;

			return DbHelperSQL.Query(strSql.ToString(),parameters);
		}


		/// <summary>
		/// Columns are read by name, so the column order of select * does not matter, but all
		/// thirteen must be in the row or the DataRow indexer throws.
		/// </summary>
		private MELSALIN.Model.StockWareInDetail GetModel(DataRow row)
		{
			MELSALIN.Model.StockWareInDetail Model=new MELSALIN.Model.StockWareInDetail();
			Model.ID=ConvertObject.GetString(row["ID"]);
			Model.OrderID=ConvertObject.GetString(row["OrderID"]);
			Model.Equipment=ConvertObject.GetString(row["Equipment"]);
			Model.WareID=ConvertObject.GetString(row["WareID"]);
			Model.WareName=ConvertObject.GetString(row["WareName"]);
			Model.Unit=ConvertObject.GetString(row["Unit"]);
			Model.Material=ConvertObject.GetString(row["Material"]);
			Model.Spec=ConvertObject.GetString(row["Spec"]);
			Model.SumCount=ConvertObject.GetDecimal(row["SumCount"]);
			Model.EveryCount=ConvertObject.GetDecimal(row["EveryCount"]);
			Model.EveryWeight=ConvertObject.GetDecimal(row["EveryWeight"]);
			Model.EveryPrice=ConvertObject.GetDecimal(row["EveryPrice"]);
			Model.Remark=ConvertObject.GetString(row["Remark"]);
			return Model;
		}

		#endregion  BasicMethod
	}
}
