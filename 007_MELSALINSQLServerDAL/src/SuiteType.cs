/*
 * Stores and reads suite-type rows in the SuiteType table, each keyed by SuiteTypeID and carrying
 * a ShopID and a name. Add, Update and Delete each build a parameterized statement and run it
 * through DbHelperSQL.ExecuteSql. Lookups use GetModel(string), while GetList(string) runs
 * GetDataSet and maps each row with the private GetModel(DataRow). No fields are kept, so every
 * call stands alone.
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
	/// 数据访问类:SuiteType
	/// </summary>
	public class SuiteType:ISuiteType
	{
		public SuiteType()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string SuiteTypeID)
		{
			// Counts the rows with this SuiteTypeID and lets DbHelperSQL.Exists produce the
			// boolean from that query.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteType");
			strSql.Append(" where SuiteTypeID=@SuiteTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@SuiteTypeID", SqlDbType.Char,50)			};
			parameters[0].Value = SuiteTypeID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.SuiteType model)
		{
			// Inserts the three columns in the same order as the values list; both lists and the
			// parameter array have to change together.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteType(");
			strSql.Append("SuiteTypeID,ShopID,SuiteTypeName)");
			strSql.Append(" values (");
			strSql.Append("@SuiteTypeID,@ShopID,@SuiteTypeName)");
			SqlParameter[] parameters = {
					new SqlParameter("@SuiteTypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@SuiteTypeName", SqlDbType.VarChar,50)};
			parameters[0].Value = model.SuiteTypeID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.SuiteTypeName;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.SuiteType model)
		{
			// Rewrites ShopID and SuiteTypeName for the row found by SuiteTypeID; the key is only
			// matched, never changed.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SuiteType set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("SuiteTypeName=@SuiteTypeName");
			strSql.Append(" where SuiteTypeID=@SuiteTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@SuiteTypeName", SqlDbType.VarChar,50),
					new SqlParameter("@SuiteTypeID", SqlDbType.Char,17)};
			parameters[0].Value = model.ShopID;
			parameters[1].Value = model.SuiteTypeName;
			// The key is the last parameter, at index 2, since it feeds the WHERE clause; values
			// are assigned by index, so these positions must follow the array above.
			parameters[2].Value = model.SuiteTypeID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
		}

		public void Delete(string SuiteTypeID)
		{
			// Deletes the row with this SuiteTypeID; an unknown key deletes nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete SuiteType ");
			strSql.Append(" where SuiteTypeID=@SuiteTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@SuiteTypeID", SqlDbType.Char,50)			};
			parameters[0].Value = SuiteTypeID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
		}
		public MELSALIN.Model.SuiteType GetModel(string SuiteTypeID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from SuiteType ");
			strSql.Append(" where SuiteTypeID=@SuiteTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@SuiteTypeID", SqlDbType.Char,50)			};
			parameters[0].Value = SuiteTypeID;

            MELSALIN.Model.SuiteType model = new MELSALIN.Model.SuiteType();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// A missing key yields null rather than an empty model, and when more than one row
			// matches only the first is used.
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
		/// An empty or blank strWhere selects the whole table; otherwise the text is appended after
		/// "where" as written, so it must be a valid condition on SuiteType columns. strWhere must
		/// not be null because Trim is called on it.
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM SuiteType ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}
		public IList<MELSALIN.Model.SuiteType> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}
		
	    /// <summary>
	    /// Keeps the row order of the first table, and no rows gives an empty list.
	    /// </summary>
	    private IList<MELSALIN.Model.SuiteType> GetList(DataSet ds)
		{
			List<MELSALIN.Model.SuiteType> list = new List<MELSALIN.Model.SuiteType>();
			foreach (DataRow row in ds.Tables[0].Rows)
                list.Add(GetModel(row));
			return list;
		}

        #endregion

        /// <summary>
        /// Reads the three columns by name, so renaming a column in the table means changing it
        /// here as well.
        /// </summary>
        private MELSALIN.Model.SuiteType GetModel(DataRow row)
        {
            MELSALIN.Model.SuiteType model = new MELSALIN.Model.SuiteType();
            model.SuiteTypeID = Common.ConvertObject.GetString(row["SuiteTypeID"]);
            model.ShopID = Common.ConvertObject.GetString(row["ShopID"]);
            model.SuiteTypeName = Common.ConvertObject.GetString(row["SuiteTypeName"]);
            return model;
        }
    }
}
