/*
 * Stores and reads points-consumption records in the InsiderIntegralConsume table, one row per
 * OrderID. Each write method builds a parameterized SQL statement in a StringBuilder, fills a
 * SqlParameter array by index from the model, and passes both to DbHelperSQL. Reads take one of
 * two paths: GetModel(string) for a single key, or GetList(string) through GetDataSet and the
 * private GetList(DataSet) for a filtered set. In both cases each row becomes a model through the
 * private GetModel(DataRow). The class keeps no state, so calls can come in any order.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;//Please add references
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:InsiderIntegralConsume
	/// </summary>
	public class InsiderIntegralConsume:IInsiderIntegralConsume
	{
		public InsiderIntegralConsume()
		{}
		#region  BasicMethod



		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string OrderID)
		{
			// Counts the rows with this OrderID and hands that count query to DbHelperSQL.Exists,
			// which supplies the boolean result.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from InsiderIntegralConsume");
			strSql.Append(" where OrderID=@OrderID ");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
			parameters[0].Value = OrderID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.InsiderIntegralConsume model)
		{
			// The column list and the values list name the same eight fields in the same order, so
			// adding a column means extending both lists, the parameter array and the value
			// assignments together.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into InsiderIntegralConsume(");
			strSql.Append("OrderID,InsiderID,ShopID,ConsumeDate,ConsumeIntegral,DealMan,Remark,Inf1)");
			strSql.Append(" values (");
			strSql.Append("@OrderID,@InsiderID,@ShopID,@ConsumeDate,@ConsumeIntegral,@DealMan,@Remark,@Inf1)");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@ConsumeDate", SqlDbType.DateTime),
					new SqlParameter("@ConsumeIntegral", SqlDbType.Int,4),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf1", SqlDbType.Char,10)};
			// Values are set by array index, so each index must match the position of its
			// parameter in the array above; for example, index 4 is @ConsumeIntegral.
			parameters[0].Value = model.OrderID;
			parameters[1].Value = model.InsiderID;
			parameters[2].Value = model.ShopID;
			parameters[3].Value = model.ConsumeDate;
			parameters[4].Value = model.ConsumeIntegral;
			parameters[5].Value = model.DealMan;
			parameters[6].Value = model.Remark;
			parameters[7].Value = model.Inf1;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.InsiderIntegralConsume model)
		{
			// Overwrites every non-key column of the row whose OrderID matches; OrderID itself is
			// only used to find the row and cannot be changed through this method.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update InsiderIntegralConsume set ");
			strSql.Append("InsiderID=@InsiderID,");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("ConsumeDate=@ConsumeDate,");
			strSql.Append("ConsumeIntegral=@ConsumeIntegral,");
			strSql.Append("DealMan=@DealMan,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("Inf1=@Inf1");
			strSql.Append(" where OrderID=@OrderID ");
			SqlParameter[] parameters = {
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@ConsumeDate", SqlDbType.DateTime),
					new SqlParameter("@ConsumeIntegral", SqlDbType.Int,4),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf1", SqlDbType.Char,10),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)};
			parameters[0].Value = model.InsiderID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.ConsumeDate;
			parameters[3].Value = model.ConsumeIntegral;
			parameters[4].Value = model.DealMan;
			parameters[5].Value = model.Remark;
			parameters[6].Value = model.Inf1;
			// OrderID sits last, at index 7, because it feeds the WHERE clause; SqlClient binds
			// parameters by name, so the array order only has to agree with these index
			// assignments.
			parameters[7].Value = model.OrderID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
		}

		/// <summary>
		/// Removes the row with this OrderID; if no row matches, the statement affects no rows.
		/// </summary>
		public void Delete(string OrderID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete InsiderIntegralConsume ");
			strSql.Append(" where OrderID=@OrderID ");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
			parameters[0].Value = OrderID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
		}
		/// <summary>
		/// Returns the matching row mapped to a model, or null when the query returns no rows.
		/// </summary>
		public MELSALIN.Model.InsiderIntegralConsume GetModel(string OrderID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From InsiderIntegralConsume");
			strSql.Append(" where OrderID=@OrderID ");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char)			};
			parameters[0].Value = OrderID;

            MELSALIN.Model.InsiderIntegralConsume model = new MELSALIN.Model.InsiderIntegralConsume();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only Rows[0] is read, so if several rows shared an OrderID the others would be
			// ignored.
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
		/// Selects all columns and appends the caller's text after "where" exactly as given, so it
		/// must be a valid condition on this table; for example, "ShopID='S01'" yields "select *
		/// FROM InsiderIntegralConsume  where ShopID='S01'". An empty or whitespace-only strWhere
		/// returns the whole table, and strWhere must not be null because Trim is called on it.
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM InsiderIntegralConsume ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}
		public IList<MELSALIN.Model.InsiderIntegralConsume> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}
		
	    /// <summary>
	    /// Maps the rows of the first table in order, so the list keeps the query's row order and
	    /// is empty, not null, when no rows come back.
	    /// </summary>
	    private IList<MELSALIN.Model.InsiderIntegralConsume> GetList(DataSet ds)
		{
			List<MELSALIN.Model.InsiderIntegralConsume> list = new List<MELSALIN.Model.InsiderIntegralConsume>();
			foreach (DataRow row in ds.Tables[0].Rows)
                list.Add(GetModel(row));
			return list;
		}

        #endregion
        /// <summary>
        /// Copies each column by name through the Common.ConvertObject helpers; every named column
        /// must be present in the result, which select * provides.
        /// </summary>
        private MELSALIN.Model.InsiderIntegralConsume GetModel(DataRow row)
        {
            MELSALIN.Model.InsiderIntegralConsume model = new MELSALIN.Model.InsiderIntegralConsume();
            model.OrderID = Common.ConvertObject.GetString(row["OrderID"]);
            model.InsiderID = Common.ConvertObject.GetString(row["InsiderID"]);
            model.ShopID = Common.ConvertObject.GetString(row["ShopID"]);
            model.ConsumeDate = Common.ConvertObject.GetDateTime(row["ConsumeDate"]);
            model.ConsumeIntegral = Common.ConvertObject.GetInt(row["ConsumeIntegral"]);
            model.DealMan = Common.ConvertObject.GetString(row["DealMan"]);
            model.Remark = Common.ConvertObject.GetString(row["Remark"]);
            model.Inf1 = Common.ConvertObject.GetString(row["Inf1"]);
            return model;
        }
    }
}
