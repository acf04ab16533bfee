/*
 * Maps rows of the InsiderSource table to and from MELSALIN.Model.InsiderSource objects through
 * DbHelperSQL. Single-row checks, inserts, updates, deletes and lookups use parameterized SQL
 * keyed on SourceID. Listing builds a select from a caller-supplied filter, runs it into a
 * DataSet, and turns each row into a model. Both lookup paths share the private GetModel(DataRow)
 * for that mapping. The class keeps no state, so its methods can be called in any order.
 */
using System;
using System.Text;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Collections;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Common;
using MELSALIN.Model;

namespace MELSALIN.SQLServerDAL
{
	public class InsiderSource : IInsiderSource
	{
		public InsiderSource()
		{
		}


		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string SourceID)
		{
			StringBuilder strSql=new StringBuilder();
			// Counts matching rows instead of fetching them; DbHelperSQL.Exists turns that query's
			// result into the returned bool.
			strSql.Append("select count(1) from InsiderSource");
			strSql.Append(" where SourceID= @SourceID");
			// SourceID is sent as fixed-length char of 17, matching the declaration used by Add,
			// Update and Delete.
			SqlParameter[] parameters = {
					new SqlParameter("@SourceID", SqlDbType.Char,17)			};
			parameters[0].Value = SourceID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.InsiderSource model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into InsiderSource(");
			strSql.Append("SourceID,ShopID,SourceName)");
			strSql.Append(" values (");
			strSql.Append("@SourceID,@ShopID,@SourceName)");
			SqlParameter[] parameters = {
					new SqlParameter("@SourceID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@SourceName", SqlDbType.VarChar,50)};
			// Values are assigned by array index, so the parameter array order must match these
			// assignments; the SQL binds them by name.
			parameters[0].Value = model.SourceID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.SourceName;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.InsiderSource model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update InsiderSource set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("SourceName=@SourceName");
			// SourceID only selects the row and is never changed here, so changing an ID means
			// Delete then Add.
			strSql.Append(" where SourceID=@SourceID");
			SqlParameter[] parameters = {
					new SqlParameter("@SourceID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@SourceName", SqlDbType.VarChar,50)};
			parameters[0].Value = model.SourceID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.SourceName;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string SourceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete InsiderSource ");
			strSql.Append(" where SourceID=@SourceID");
			SqlParameter[] parameters = {
					new SqlParameter("@SourceID", SqlDbType.Char,17)			};
			parameters[0].Value = SourceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.InsiderSource GetModel(string SourceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From InsiderSource");
			strSql.Append(" where SourceID=@SourceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@SourceID", SqlDbType.Char)			};
			parameters[0].Value = SourceID;

			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only the first row is used, and no match yields null, so callers must check before
			// using the result.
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
			strSql.Append(" FROM InsiderSource ");
			// Calling Trim on a null filter throws NullReferenceException, so pass "" to get every
			// row. Any other text is appended as raw SQL, e.g. "ShopID='A'" becomes "... FROM
			// InsiderSource  where ShopID='A'".
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			// No parameters are passed because any filter is already inline in the SQL text.
			return DbHelperSQL.Query(strSql.ToString());
		}
		
		/// <summary>
		/// 通过条件查询返回列表
		/// </summary>
		/// <returns>List泛型集合</returns>
		public IList<MELSALIN.Model.InsiderSource> GetList(string strWhere)
		{			
			return  GetList(GetDataSet(strWhere));
		}
		private IList<MELSALIN.Model.InsiderSource> GetList(DataSet ds)
		{
			IList<MELSALIN.Model.InsiderSource> ls = new List<MELSALIN.Model.InsiderSource>();
			// Reads only the first table; an empty result gives an empty list, not null.
			foreach (DataRow row in ds.Tables[0].Rows)
			{
				ls.Add(GetModel(row));

			}

			return ls;
		}
		private MELSALIN.Model.InsiderSource GetModel(DataRow row)
		{
			MELSALIN.Model.InsiderSource model = new MELSALIN.Model.InsiderSource();
			// Columns are read by name, so the column order from select * does not matter, but
			// these names must exist in the table.
			model.SourceID = ConvertObject.GetString(row["SourceID"]);
			model.ShopID = ConvertObject.GetString(row["ShopID"]);
			model.SourceName = ConvertObject.GetString(row["SourceName"]);

			return model;
		}
		#endregion  BasicMethod
	}
}
