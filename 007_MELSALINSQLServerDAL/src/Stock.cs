/*
 * Reads and writes rows of the Stock table through DbHelperSQL. Each row is keyed by StockID and
 * can also be found by its WareID and ShopID pair. Each public method builds a parameterized SQL
 * string or names a stored procedure, fills an SqlParameter array by position, and hands both to
 * DbHelperSQL. Query results come back as DataSets. The private GetModel(DataRow) turns each row
 * into a Model.Stock, and GetList and both public GetModel overloads go through it, so a column
 * change must be made in the insert, the update and the row mapping together.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Model;
using MELSALIN.Common;

namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Stock
	/// </summary>
	public class Stock:IStock
	{
		public Stock()
		{
		}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string StockID)
		{
			// Counts the rows whose StockID equals the argument; the count query and its parameter
			// go to DbHelperSQL.Exists, which produces the bool.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from Stock");
			strSql.Append(" where StockID=@StockID ");
			SqlParameter[] parameters = {
					new SqlParameter("@StockID", SqlDbType.VarChar,50)			};
			parameters[0].Value = StockID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareID,string ShopID)
        {
            // Checks by the ware and shop pair instead of the key, telling whether any row already
            // links this ware to this shop whatever its StockID.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from Stock");
            strSql.Append(" where WareID=@WareID");
            strSql.Append(" and ShopID=@ShopID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)	};
            parameters[0].Value = WareID;
            parameters[1].Value = ShopID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.Stock model)
        {
            StringBuilder strSql = new StringBuilder();
            // StockID is not generated here: the value comes straight from model.StockID, so the
            // caller must set it before calling Add.
            strSql.Append("insert into Stock(");
            strSql.Append("StockID,ShopID,WareID,WareName,ShortName,Spec,Unit,CurAmount,LeastAmount)");
            strSql.Append(" values (");
            strSql.Append("@StockID,@ShopID,@WareID,@WareName,@ShortName,@Spec,@Unit,@CurAmount,@LeastAmount)");
            // Values are assigned by array index below, so this order must stay in step with those
            // lines: parameters[0] is StockID and parameters[8] is LeastAmount; moving one entry
            // without the matching assignment sends a value to the wrong placeholder.
            SqlParameter[] parameters = {
					new SqlParameter("@StockID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,100),
					new SqlParameter("@ShortName", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@CurAmount", SqlDbType.Decimal,9),
					new SqlParameter("@LeastAmount", SqlDbType.Decimal,9)};
            parameters[0].Value = model.StockID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.WareID;
            parameters[3].Value = model.WareName;
            parameters[4].Value = model.ShortName;
            parameters[5].Value = model.Spec;
            parameters[6].Value = model.Unit;
            parameters[7].Value = model.CurAmount;
            parameters[8].Value = model.LeastAmount;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Stock model)
        {
            StringBuilder strSql = new StringBuilder();
            // Every column except StockID is overwritten from the model, so fields left unset on
            // the model replace what is stored; StockID only selects the row, and a StockID that
            // matches no row changes nothing.
            strSql.Append("update Stock set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("WareID=@WareID,");
            strSql.Append("WareName=@WareName,");
            strSql.Append("ShortName=@ShortName,");
            strSql.Append("Spec=@Spec,");
            strSql.Append("Unit=@Unit,");
            strSql.Append("CurAmount=@CurAmount,");
            strSql.Append("LeastAmount=@LeastAmount");
            strSql.Append(" where StockID=@StockID ");
            SqlParameter[] parameters = {
					new SqlParameter("@StockID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,100),
					new SqlParameter("@ShortName", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@CurAmount", SqlDbType.Decimal,9),
					new SqlParameter("@LeastAmount", SqlDbType.Decimal,9)};
            parameters[0].Value = model.StockID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.WareID;
            parameters[3].Value = model.WareName;
            parameters[4].Value = model.ShortName;
            parameters[5].Value = model.Spec;
            parameters[6].Value = model.Unit;
            parameters[7].Value = model.CurAmount;
            parameters[8].Value = model.LeastAmount;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string StockID)
        {
            StringBuilder strSql = new StringBuilder();
            // Deletes by key only; an unknown StockID removes no rows.
            strSql.Append("delete Stock ");
            strSql.Append(" where StockID=@StockID ");
            SqlParameter[] parameters = {
					new SqlParameter("@StockID", SqlDbType.Char,50)			};
            parameters[0].Value = StockID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

         /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Stock GetModel(string StockID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * from Stock ");
            strSql.Append(" where StockID=@StockID ");
            SqlParameter[] parameters = {
					new SqlParameter("@StockID", SqlDbType.Char,50)			};
            parameters[0].Value = StockID;

            MELSALIN.Model.Stock model = new MELSALIN.Model.Stock();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first returned row is mapped; with no match the method returns null rather
            // than an empty model, so callers must check for null before using the result.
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
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Stock GetModel(string WareID, string ShopID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * from Stock ");
            strSql.Append(" where WareID=@WareID");
            strSql.Append(" and ShopID=@ShopID");
            SqlParameter[] parameters = {
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			};
            parameters[0].Value = WareID;
            parameters[1].Value = ShopID;

            MELSALIN.Model.Stock model = new MELSALIN.Model.Stock();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // The query has no ORDER BY, so if several rows share this ware and shop pair, which
            // one is mapped is up to SQL Server; no match returns null.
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
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM Stock ");
            // strWhere is appended as raw SQL text, for example "ShopID='S1'" gives select * FROM
            // Stock where ShopID='S1'; an empty or whitespace-only string selects every row, and a
            // null strWhere throws at Trim.
            if (strWhere.Trim()!="")
            {
                strSql.Append(" where "+strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// 获取允许入库的商品
        /// </summary>
        public DataSet GetAllowStockInWareIDDataSet(string ShopID)
        {
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			};
            parameters[0].Value = ShopID;

            // The stored procedure decides which wares qualify; this method only supplies @ShopID
            // and returns the DataSet that DbHelperSQL builds from the call.
            return DbHelperSQL.RunProcedure("AllowStockInWareID", parameters, "WareIDAndName");
        }
        /// <summary>
        /// 获取允许出库的商品
        /// </summary>
        public DataSet GetAllowStockOutWareIDDataSet(string ShopID)
        {
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			};
            parameters[0].Value = ShopID;

            // Same shape as the stock-in lookup but calls AllowStockOutWareID, so the two lists
            // can differ for the same shop.
            return DbHelperSQL.RunProcedure("AllowStockOutWareID", parameters, "WareIDAndName");
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
		/// <param name="strWhere">查询条件</param>
		/// <returns>返回数据列表</returns>
		public IList<MELSALIN.Model.Stock> GetList(string strWhere)
		{
            // Uses the same raw filter as GetDataSet, then maps each row; a filter that matches
            // nothing gives an empty list, not null.
            return GetList(GetDataSet(strWhere));
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <param name="ds">数据集</param>
        /// <returns>返回数据列表</returns>
        private IList<MELSALIN.Model.Stock> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.Stock> list = new List<MELSALIN.Model.Stock>();
            // Only the first table of the DataSet is read, which is the one the select in
            // GetDataSet fills.
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                list.Add(GetModel(dr));
            }
            return list;
        }

        /// <summary>
        /// 填充对象实体
        /// </summary>
        private MELSALIN.Model.Stock GetModel(DataRow row)
        {
            // Columns are read by name, so each must be present in the select * result; a missing
            // column makes the DataRow indexer throw, while turning each raw cell value into the
            // model's type is left to ConvertObject.
            MELSALIN.Model.Stock model = new MELSALIN.Model.Stock();
            model.StockID = ConvertObject.GetString(row["StockID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.WareID = ConvertObject.GetString(row["WareID"]);
            model.WareName = ConvertObject.GetString(row["WareName"]);
            model.ShortName = ConvertObject.GetString(row["ShortName"]);
            model.Spec = ConvertObject.GetString(row["Spec"]);
            model.Unit = ConvertObject.GetString(row["Unit"]);
            model.CurAmount = ConvertObject.GetDecimal(row["CurAmount"]);
            model.LeastAmount = ConvertObject.GetDecimal(row["LeastAmount"]);
            return model;
        }
		#endregion  BasicMethod
	}
}
