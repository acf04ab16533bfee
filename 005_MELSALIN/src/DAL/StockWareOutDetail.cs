/*
 * Maps the StockWareOutDetail table, which holds the lines of outbound orders, to and from
 * MELSALIN.Model.StockWareOutDetail. Creating an instance first runs ExecUpdateSQL, which creates
 * the table and the GetStockWareOutCount SQL function when they are missing. The SqlToTransaction
 * methods build a statement with its parameters without running it. Add and Update run those same
 * statements at once, while Delete removes one line by ID. Read methods either return raw DataSets
 * or convert rows through the private GetModel(DataRow). The report query uses the function
 * together with the StockWareOut table's DealDate to total outbound quantities over a date range.
 */
using System;
using System.Text;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using MELSALIN.Model;
using MELSALIN.DBUtility;//Please add references
using MELSALIN.Common;
namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:StockWareOutDetail
	/// </summary>
	public class StockWareOutDetail
	{
        public StockWareOutDetail()
        {
            // The schema check runs for every new instance, before any other method.
            this.ExecUpdateSQL();
        }

        #region 更新数据库
        /// <summary>
        /// 更新数据库数据
        /// </summary>
        public void ExecUpdateSQL()
        {
            StringBuilder strSql = new StringBuilder();
            // CREATE TABLE runs only when sysobjects has no user table named
            // dbo.StockWareOutDetail.
            strSql.Append("select count(1) from dbo.sysobjects where id = object_id(N'[dbo].[StockWareOutDetail]') and OBJECTPROPERTY(id, N'IsUserTable') = 1");
            if (!DbHelperSQL.Exists(strSql.ToString()))
            {
                strSql = new StringBuilder();
                strSql.AppendLine(" CREATE TABLE [dbo].[StockWareOutDetail] (");
                // ID and OrderID are fixed-width char(17), so shorter values are padded with
                // spaces. All twelve columns are NOT NULL, so inserts and updates must supply
                // every value.
                strSql.AppendLine("     [ID] [char] (17) COLLATE Chinese_PRC_CI_AS NOT NULL  PRIMARY KEY,");
                strSql.AppendLine("     [OrderID] [char] (17) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [WareID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [WareName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [Unit] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [Material] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL , ");
                strSql.AppendLine("     [Spec] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [WareCount] [money] NOT NULL ,");
                strSql.AppendLine("     [Price] [money] NOT NULL ,");
                strSql.AppendLine("     [SumMoney] [money] NOT NULL ,");
                strSql.AppendLine("     [Useing] [varchar] (100) COLLATE Chinese_PRC_CI_AS NOT NULL , ");
                strSql.AppendLine("     [Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NOT NULL   ");
                strSql.AppendLine(")");
                DbHelperSQL.ExecuteSql(strSql.ToString());  
            }

            strSql = new StringBuilder();       
            // The existence test accepts scalar, inline and table-valued functions, so any
            // existing function of that name prevents the CREATE.
            strSql.Append("select count(1) from dbo.sysobjects where id = object_id(N'[dbo].[GetStockWareOutCount]') and xtype in (N'FN', N'IF', N'TF')");
            if (!DbHelperSQL.Exists(strSql.ToString()))
            {
                strSql = new StringBuilder();        
                // GetStockWareOutCount sums WareCount over detail lines with the given WareName
                // whose OrderID belongs to a StockWareOut order dated within the range. It ignores
                // Spec and Material.
                strSql.AppendLine("CREATE FUNCTION GetStockWareOutCount(@WareName varchar(50),@SmallDate datetime,@LargeDate datetime)");
                strSql.AppendLine("RETURNS money  AS ");
                strSql.AppendLine("BEGIN ");
                strSql.AppendLine("	Declare @ReturnValue Money");
                strSql.AppendLine("	Set @ReturnValue = (SELECT SUM(WareCount) ");
                strSql.AppendLine("                     FROM StockWareOutDetail");
                // Both bounds are inclusive. Because DealDate is compared as a datetime, a
                // LargeDate at midnight leaves out orders later that same day.
                strSql.AppendLine("                     WHERE (OrderID In (Select OrderID From StockWareOut Where DealDate >= @SmallDate And DealDate <= @LargeDate))");
                strSql.AppendLine("                     AND (WareName = @WareName))");
                // If no line matches, SUM yields NULL, which becomes 0 here, so the function
                // always returns a number.
                strSql.AppendLine("	if @ReturnValue is null Set @ReturnValue=0");
                strSql.AppendLine("	return @ReturnValue");
                strSql.AppendLine("END");
                DbHelperSQL.ExecuteSql(strSql.ToString());
            }
        }
        #endregion

        #region  BasicMethod

		/// <summary>
		/// Checks for a single detail line by its primary key.
		/// </summary>
		public bool Exists(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from StockWareOutDetail");
			strSql.Append(" where ID= @ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}
        #endregion

		#region  Method With Transaction
		/// <summary>
		/// 增加一条数据
		/// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionAdd(MELSALIN.Model.StockWareOutDetail model)
		{
			// Builds the INSERT for all twelve columns without running it. Add uses this same
			// builder.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into StockWareOutDetail(");
			strSql.Append("ID,OrderID,WareID,WareName,Unit,Material,Spec,WareCount,Price,SumMoney,Useing,Remark)");
			strSql.Append(" values (");
			strSql.Append("@ID,@OrderID,@WareID,@WareName,@Unit,@Material,@Spec,@WareCount,@Price,@SumMoney,@Useing,@Remark)");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@OrderID", SqlDbType.Char,17),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Material", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@WareCount", SqlDbType.Money,8),
					new SqlParameter("@Price", SqlDbType.Money,8),
					new SqlParameter("@SumMoney", SqlDbType.Money,8),
					new SqlParameter("@Useing", SqlDbType.VarChar,100),
					new SqlParameter("@Remark", SqlDbType.VarChar,500)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.WareID;
			parameters[3].Value = model.WareName;
			parameters[4].Value = model.Unit;
			parameters[5].Value = model.Material;
			parameters[6].Value = model.Spec;
			parameters[7].Value = model.WareCount;
			parameters[8].Value = model.Price;
			parameters[9].Value = model.SumMoney;
			parameters[10].Value = model.Useing;
			parameters[11].Value = model.Remark;
            return new DbHelperSQL.SQLTranText(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionUpdate(MELSALIN.Model.StockWareOutDetail model)
		{
			// Overwrites every non-key column of the line with the given ID. SumMoney is stored as
			// supplied and is not recomputed from WareCount and Price.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update StockWareOutDetail set ");
			strSql.Append("OrderID=@OrderID,");
			strSql.Append("WareID=@WareID,");
			strSql.Append("WareName=@WareName,");
			strSql.Append("Unit=@Unit,");
			strSql.Append("Material=@Material,");
			strSql.Append("Spec=@Spec,");
			strSql.Append("WareCount=@WareCount,");
			strSql.Append("Price=@Price,");
			strSql.Append("SumMoney=@SumMoney,");
			strSql.Append("Useing=@Useing,");
			strSql.Append("Remark=@Remark");
			strSql.Append(" where ID=@ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@OrderID", SqlDbType.Char,17),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Material", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@WareCount", SqlDbType.Money,8),
					new SqlParameter("@Price", SqlDbType.Money,8),
					new SqlParameter("@SumMoney", SqlDbType.Money,8),
					new SqlParameter("@Useing", SqlDbType.VarChar,100),
					new SqlParameter("@Remark", SqlDbType.VarChar,500)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.WareID;
			parameters[3].Value = model.WareName;
			parameters[4].Value = model.Unit;
			parameters[5].Value = model.Material;
			parameters[6].Value = model.Spec;
			parameters[7].Value = model.WareCount;
			parameters[8].Value = model.Price;
			parameters[9].Value = model.SumMoney;
			parameters[10].Value = model.Useing;
			parameters[11].Value = model.Remark;
            return new DbHelperSQL.SQLTranText(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionDelete(string OrderID)
		{			
			// Matches on OrderID, so it removes every line of one order, unlike Delete, which
			// removes a single line by ID.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete StockWareOutDetail ");
			strSql.Append(" where OrderID=@OrderID");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17)			};
			parameters[0].Value = OrderID;

            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
		}                

        /// <summary>
        /// Runs the same INSERT that SqlToTransactionAdd builds, straight away and on its own.
        /// </summary>
        public void Add(MELSALIN.Model.StockWareOutDetail model)
        {
            DbHelperSQL.SQLTranText cmdParms = SqlToTransactionAdd(model);
            DbHelperSQL.ExecuteSql(cmdParms.SQL, cmdParms.cmdParms);
        }

        /// <summary>
        /// Runs the UPDATE built by SqlToTransactionUpdate at once.
        /// </summary>
        public void Update(MELSALIN.Model.StockWareOutDetail model)
        {
            DbHelperSQL.SQLTranText cmdParms = SqlToTransactionUpdate(model);
            DbHelperSQL.ExecuteSql(cmdParms.SQL, cmdParms.cmdParms);
        }

        public void Delete(string ID)
        {
            // Removes only the line whose ID matches, and runs at once.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete StockWareOutDetail ");
            strSql.Append(" where ID=@ID");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
            parameters[0].Value = ID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        } 
		
		#endregion

        #region  获得对象实体
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.StockWareOutDetail GetModel(string ID)
        {

            StringBuilder strSql = new StringBuilder();
            // Selects all columns, which GetModel(DataRow) needs because it reads twelve of them
            // by name.
            strSql.Append("select * From StockWareOutDetail");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
            parameters[0].Value = ID;

            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Returns null when no line has the ID. Otherwise it maps the first row.
            if (ds.Tables[0].Rows.Count > 0)
            {
                return GetModel(ds.Tables[0].Rows[0]);
            }
            else
                return null;
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM StockWareOutDetail ");
            // strWhere is appended as written. A blank string returns every line, and a null
            // string throws because Trim is called on it.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// 得到物资出库统计报表集
        /// </summary>
        public DataSet GetStockWareOutDetailReport(DateTime SmallDate, DateTime LargeDate)
        {
            StringBuilder strSql = new StringBuilder();
            // There is one row per WareName, Spec and Material in the range, and SumAmount is that
            // group's total. SumWareOutCount comes from the function and totals the whole WareName
            // across every Spec and Material. For example, Bolt M8 with 3 and Bolt M10 with 2 give
            // SumAmount values of 3 and 2, and both rows show SumWareOutCount 5.
            strSql.Append("select [WareName],dbo.GetStockWareOutCount([WareName],@SmallDate,@LargeDate) as SumWareOutCount,[Spec],[Material],Sum([WareCount]) as SumAmount");
            strSql.Append(" FROM StockWareOutDetail ");
            // This date filter is the same inclusive range the function uses, so both totals count
            // the same orders.
            strSql.Append(" Where [OrderID] In(Select OrderID From StockWareOut Where [DealDate] >= @SmallDate And [DealDate] <= @LargeDate )");
            strSql.Append(" Group By [WareName],[Spec],[Material]");
            strSql.Append(" Order By [WareName],[Spec],[Material]");

            SqlParameter[] parameters = {
					new SqlParameter("@SmallDate",SqlDbType.DateTime),
                    new SqlParameter("@LargeDate",SqlDbType.DateTime),
            };
            parameters[0].Value = SmallDate;
            parameters[1].Value = LargeDate;
            return DbHelperSQL.Query(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.StockWareOutDetail> GetList(string strWhere)
        {
            // Runs GetDataSet with the same filter and converts each row into an entity.
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 根据DataSet 数据集　获取实体 List列表
        /// </summary>
        private IList<MELSALIN.Model.StockWareOutDetail> GetList(DataSet ds)
        {
            List<MELSALIN.Model.StockWareOutDetail> EntityList = new List<MELSALIN.Model.StockWareOutDetail>();
            MELSALIN.Model.StockWareOutDetail model;
            // An empty result gives an empty list, not null.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                model = GetModel(row);
                EntityList.Add(model);
            }
            return EntityList;
        }

        /// <summary>
        /// 根据DataRow对象得到 实体对象
        /// </summary>
        private MELSALIN.Model.StockWareOutDetail GetModel(DataRow row)
        {
            MELSALIN.Model.StockWareOutDetail model = new MELSALIN.Model.StockWareOutDetail();            
			// Each column must exist in the row, so only the table's full column set, as returned
			// by select *, can be mapped.
			model.ID=ConvertObject.GetString(row["ID"]);
			model.OrderID=ConvertObject.GetString(row["OrderID"]);
			model.WareID=ConvertObject.GetString(row["WareID"]);
			model.WareName=ConvertObject.GetString(row["WareName"]);
			model.Unit=ConvertObject.GetString(row["Unit"]);
			model.Material=ConvertObject.GetString(row["Material"]);
			model.Spec=ConvertObject.GetString(row["Spec"]);
			model.WareCount=ConvertObject.GetDecimal(row["WareCount"]);
			model.Price=ConvertObject.GetDecimal(row["Price"]);
			model.SumMoney=ConvertObject.GetDecimal(row["SumMoney"]);
			model.Useing=ConvertObject.GetString(row["Useing"]);
			model.Remark=ConvertObject.GetString(row["Remark"]);

            return model;
        } 
        #endregion
	}
}
