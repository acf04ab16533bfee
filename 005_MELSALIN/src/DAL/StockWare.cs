/*
 * Maps the StockWare table to and from MELSALIN.Model.StockWare objects. Creating an instance runs
 * ExecUpdateSQL first, which creates the StockWare table and the GetWarePrice SQL function when
 * they are absent. Every read query adds a computed Price column from that function, and the
 * private GetModel(DataRow) copies each row, Price included, into an entity. SqlToTransactionAdd
 * and SqlToTransactionUpdate only build a statement with its parameters for the caller to run.
 * Exists, ExistsUniteField, Update and Delete run their statements at once through DbHelperSQL.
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
	/// 数据访问类。
	/// </summary>
	public class StockWare
	{
		public StockWare()
		{
         // Each new instance repeats the two existence checks, so the schema is in place before
         // any other method of this object runs.
         this.ExecUpdateSQL();
        }

        /// <summary>
        /// 更新SQL
        /// </summary>
        public void ExecUpdateSQL()
        {
            StringBuilder strSql = new StringBuilder();         
            // sysobjects is queried for a user table named dbo.StockWare, so CREATE TABLE runs
            // only when that table is missing.
            strSql.Append("select count(1) from dbo.sysobjects where id = object_id(N'[dbo].[StockWare]') and OBJECTPROPERTY(id, N'IsUserTable') = 1");
            if (!DbHelperSQL.Exists(strSql.ToString()))
            {
                strSql = new StringBuilder();
                strSql.AppendLine(" CREATE TABLE [dbo].[StockWare] (");
                // Every column is NOT NULL, so an insert must supply a non-null value for each of
                // the eight columns. The key is ID, a varchar of up to 17 characters.
                strSql.AppendLine("     [ID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY,");
                strSql.AppendLine("     [WareID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [WareName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [Unit] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [Material] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [Spec] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,");
                strSql.AppendLine("     [ACount] [money] NOT NULL , ");
                strSql.AppendLine("     [UniteField] [varchar] (500) COLLATE Chinese_PRC_CI_AS NOT NULL  ");
                strSql.AppendLine(")");
                DbHelperSQL.ExecuteSql(strSql.ToString());  
            }

            //GetWarePrice---根据物资的UniteField得到物资的当前单价
            strSql = new StringBuilder();       
            // The xtype list covers scalar, inline table-valued and table-valued functions, so an
            // existing GetWarePrice of any of those kinds stops the CREATE from running.
            strSql.Append("select count(1) from dbo.sysobjects where id = object_id(N'[dbo].[GetWarePrice]') and xtype in (N'FN', N'IF', N'TF')");
            if (!DbHelperSQL.Exists(strSql.ToString()))
            {
                strSql = new StringBuilder();        
                // GetWarePrice returns EveryPrice from the StockWareInDetail row with the largest
                // ID whose WareName, Material and Spec, joined with no separator, equal
                // @UniteField. For example, "Bolt", "Steel" and "M8" match a UniteField of
                // "BoltSteelM8". A StockWare row therefore gets a price only when its UniteField
                // is built the same way.
                strSql.AppendLine("CREATE FUNCTION [dbo].[GetWarePrice](@UniteField varchar(500))");
                strSql.AppendLine("RETURNS money  AS ");
                strSql.AppendLine("BEGIN ");
                strSql.AppendLine("	Declare @ReturnValue Money");
                strSql.AppendLine("	Set @ReturnValue = (SELECT top 1 EveryPrice ");
                strSql.AppendLine("                                             FROM StockWareInDetail");
                strSql.AppendLine("			    Where (WareName +  Material + Spec = @UniteField) Order by [ID] desc)");
                // If no detail row matches, the function returns 0 instead of NULL, so callers
                // always receive a number for Price.
                strSql.AppendLine("	if @ReturnValue is null Set @ReturnValue=0");
                strSql.AppendLine("	");
                strSql.AppendLine("	return @ReturnValue");
                strSql.AppendLine("END");
                DbHelperSQL.ExecuteSql(strSql.ToString());
            }
        }
        
		#region  Method With Transaction

		#region Exists

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from StockWare");
			strSql.Append(" where ID= @ID");
            SqlParameter[] parameters ={
					new SqlParameter("@ID", SqlDbType.VarChar,17)			}; 
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool ExistsUniteField(string UniteField)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from StockWare");
            // UniteField has no unique constraint in the schema, so several rows may match. The
            // result only tells whether at least one exists.
            strSql.Append(" where UniteField= @UniteField");
            SqlParameter[] parameters ={
					new SqlParameter("@UniteField", SqlDbType.VarChar,500)			}; 
            parameters[0].Value = UniteField;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        } 

		#endregion
		
		#region  Add

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionAdd(MELSALIN.Model.StockWare model)
		{
			// Builds the INSERT for all eight columns without running it. Running it twice with
			// the same ID fails on the primary key.
			StringBuilder strSql=new StringBuilder();
            strSql.Append("insert into StockWare(");
			strSql.Append("ID,WareID,WareName,Unit,Material,Spec,ACount,UniteField)");
			strSql.Append(" values (");
			strSql.Append("@ID,@WareID,@WareName,@Unit,@Material,@Spec,@ACount,@UniteField)");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Material", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@ACount", SqlDbType.Money,8),
					new SqlParameter("@UniteField", SqlDbType.VarChar,500)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.WareID;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.Unit;
			parameters[4].Value = model.Material;
			parameters[5].Value = model.Spec;
			parameters[6].Value = model.ACount;
			parameters[7].Value = model.UniteField;
            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
        }


        public DbHelperSQL.SQLTranText SqlToTransactionUpdate(MELSALIN.Model.StockWare model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update StockWare set ");
            // ACount is increased by model.ACount rather than set to it, so the model carries a
            // change amount. For example, a stored 10 with model.ACount = -4 becomes 6. If no row
            // has the ID, nothing changes.
            strSql.Append("ACount= ACount + @ACount ");
			strSql.Append(" where ID=@ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17),
					new SqlParameter("@ACount", SqlDbType.Money,8)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ACount;
            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
        }

        /// <summary>
        /// Changes WareName on every row that shares the WareID. UniteField and the other columns
        /// keep their current values.
        /// </summary>
        public void Update(string WareID, string newWareName)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update StockWare set ");
            strSql.Append("WareName= @WareName ");
            strSql.Append(" where WareID=@WareID");
            SqlParameter[] parameters = {
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50)};
            parameters[0].Value = WareID;
            parameters[1].Value = newWareName;
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
		#endregion
		
		#region  Delete（只有数据库操作的方法）
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			// Runs at once rather than returning a statement, so it is not part of a caller's
			// batch.
			strSql.Append("delete StockWare ");
			strSql.Append(" where ID=@ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		#endregion
		
		#region  GetModel
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.StockWare GetModel(string ID)
		{	
			StringBuilder strSql=new StringBuilder();
			// Price is not stored; it is computed for the row's UniteField by dbo.GetWarePrice at
			// query time.
			strSql.Append("select ID,WareID,WareName,Unit,Material,Spec,ACount,UniteField,dbo.GetWarePrice(UniteField) as Price From StockWare");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			DataSet ds= DbHelperSQL.Query(strSql.ToString(),parameters);
			// Returns null when no row has the ID. Otherwise it maps the first row.
			if(ds.Tables[0].Rows.Count>0)
            {
				return GetModel(ds.Tables[0].Rows[0]);
            }
			else
                return null;
		}

        /// <summary>
        /// If several rows share the UniteField, the query has no ORDER BY, so which one is
        /// returned is not fixed.
        /// </summary>
        public MELSALIN.Model.StockWare GetModelUniteField(string UniteField)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select ID,WareID,WareName,Unit,Material,Spec,ACount,UniteField,dbo.GetWarePrice(UniteField) as Price From StockWare");
            strSql.Append(" where UniteField=@UniteField ");
            SqlParameter[] parameters = {
					new SqlParameter("@UniteField", SqlDbType.Char)			};
            parameters[0].Value = UniteField;

            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            if (ds.Tables[0].Rows.Count > 0)
            {
                return GetModel(ds.Tables[0].Rows[0]);
            }
            else
                return null;
        } 
		#endregion

        #region 对象实体绑定数据
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select ID,WareID,WareName,Unit,Material,Spec,ACount,UniteField,dbo.GetWarePrice(UniteField) as Price");
            strSql.Append(" FROM StockWare ");
            // strWhere is appended to the SQL as written. A blank or whitespace-only string
            // selects every row, and a null string throws because Trim is called on it.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.StockWare> GetList(string strWhere)
        {
            // Runs GetDataSet with the same filter and converts each resulting row into an entity.
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 根据DataSet 数据集　获取实体 List列表
        /// </summary>
        private IList<MELSALIN.Model.StockWare> GetList(DataSet ds)
        {
            List<MELSALIN.Model.StockWare> EntityList = new List<MELSALIN.Model.StockWare>();
            MELSALIN.Model.StockWare model;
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
        private MELSALIN.Model.StockWare GetModel(DataRow row)
        {
            MELSALIN.Model.StockWare model = new MELSALIN.Model.StockWare();
            // Each row must contain these nine column names, including the Price alias, which
            // every query in this class supplies.
            model.ID = ConvertObject.GetString(row["ID"]);
            model.WareID = ConvertObject.GetString(row["WareID"]);
            model.WareName = ConvertObject.GetString(row["WareName"]);
            model.Unit = ConvertObject.GetString(row["Unit"]);
            model.Material = ConvertObject.GetString(row["Material"]);
            model.Spec = ConvertObject.GetString(row["Spec"]);
            model.ACount = ConvertObject.GetDecimal(row["ACount"]);
            model.UniteField = ConvertObject.GetString(row["UniteField"]);
            model.Price = ConvertObject.GetDecimal(row["Price"]);

            return model;
        }
        #endregion



		#endregion
	}
}
