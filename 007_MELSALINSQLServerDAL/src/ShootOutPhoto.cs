/*
 * Reads and writes rows of the ShootOutPhoto table, keyed by a 17-character ID, with parameterized
 * SQL run through DbHelperSQL for existence checks, inserts, updates, deletes and single-row
 * lookups. List retrieval builds a select from a caller-supplied filter. The private GetList and
 * GetModel(DataRow) turn the first result table into models, and GetModel(string) uses the same
 * row mapping for its one row. Add and Update bind the same ten columns in the same order, so a
 * new column has to be added to both statements, both parameter arrays and the row mapper.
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
	public class ShootOutPhoto : IShootOutPhoto
	{

		#region  Method
		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			// Only a count of rows with this ID is fetched. DbHelperSQL.Exists turns that result
			// into the boolean.
			strSql.Append("select count(1) from ShootOutPhoto");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.ShootOutPhoto model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into ShootOutPhoto(");
			strSql.Append("ID,OrderID,OutDate,OutMan,FileSize,PhotoAmount,SavePath,Remark,Inf1,Inf2)");
			strSql.Append(" values (");
			strSql.Append("@ID,@OrderID,@OutDate,@OutMan,@FileSize,@PhotoAmount,@SavePath,@Remark,@Inf1,@Inf2)");
			// Each slot is filled by index below, so this array, the column list and the values
			// list must stay in the same order. Otherwise fields land in the wrong columns.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@OutDate", SqlDbType.DateTime),
					new SqlParameter("@OutMan", SqlDbType.VarChar,50),
					new SqlParameter("@FileSize", SqlDbType.VarChar,50),
					new SqlParameter("@PhotoAmount", SqlDbType.Int,4),
					new SqlParameter("@SavePath", SqlDbType.VarChar,100),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
					new SqlParameter("@Inf1", SqlDbType.Char,1),
					new SqlParameter("@Inf2", SqlDbType.Char,1)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.OutDate;
			parameters[3].Value = model.OutMan;
			parameters[4].Value = model.FileSize;
			parameters[5].Value = model.PhotoAmount;
			parameters[6].Value = model.SavePath;
			parameters[7].Value = model.Remark;
			parameters[8].Value = model.Inf1;
			parameters[9].Value = model.Inf2;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.ShootOutPhoto model)
		{
			StringBuilder strSql=new StringBuilder();
			// Every non-key column is overwritten from the model, so callers should start from a
			// record loaded through GetModel and change only what they mean to. ID is used only to
			// pick the row and is never rewritten.
			strSql.Append("update ShootOutPhoto set ");
			strSql.Append("OrderID=@OrderID,");
			strSql.Append("OutDate=@OutDate,");
			strSql.Append("OutMan=@OutMan,");
			strSql.Append("FileSize=@FileSize,");
			strSql.Append("PhotoAmount=@PhotoAmount,");
			strSql.Append("SavePath=@SavePath,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("Inf1=@Inf1,");
			strSql.Append("Inf2=@Inf2");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@OutDate", SqlDbType.DateTime),
					new SqlParameter("@OutMan", SqlDbType.VarChar,50),
					new SqlParameter("@FileSize", SqlDbType.VarChar,50),
					new SqlParameter("@PhotoAmount", SqlDbType.Int,4),
					new SqlParameter("@SavePath", SqlDbType.VarChar,100),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
					new SqlParameter("@Inf1", SqlDbType.Char,1),
					new SqlParameter("@Inf2", SqlDbType.Char,1)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.OutDate;
			parameters[3].Value = model.OutMan;
			parameters[4].Value = model.FileSize;
			parameters[5].Value = model.PhotoAmount;
			parameters[6].Value = model.SavePath;
			parameters[7].Value = model.Remark;
			parameters[8].Value = model.Inf1;
			parameters[9].Value = model.Inf2;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// T-SQL allows delete without FROM. Every row whose ID equals the argument is removed,
			// and an ID that matches nothing deletes nothing.
			strSql.Append("delete ShootOutPhoto ");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.ShootOutPhoto GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From ShootOutPhoto");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// When no row matches, null is returned rather than an empty model, so callers must
			// test for null. If more than one row matched, only the first would be mapped.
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
			strSql.Append(" FROM ShootOutPhoto ");
			// An empty or whitespace-only filter returns the whole table, and a null filter throws
			// on Trim. Any other text is appended after where exactly as given, so it must be a
			// complete SQL condition such as OrderID='A1'.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		#endregion  Method

		#region  ExtensionMethod

		/// <summary>
		/// 获得对象实体列表
		/// </summary>
		public IList<MELSALIN.Model.ShootOutPhoto> GetList(string strWhere)
		{
			// Chains GetDataSet with the private row mapper, so it takes the same filter text and
			// returns an empty list when nothing matches.
			return GetList(GetDataSet(strWhere));
		}

		/// <summary>
		/// 获得对象实体列表
		/// </summary>
		private IList<MELSALIN.Model.ShootOutPhoto> GetList(DataSet ds)
		{
			List< MELSALIN.Model.ShootOutPhoto> list=new List< MELSALIN.Model.ShootOutPhoto>();
			// Only the first table of the DataSet is walked, which is the single select GetDataSet
			// issues.
			foreach(DataRow row in ds.Tables[0].Rows)
			{
				list.Add(GetModel(row));	
			}
			return list;
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		private MELSALIN.Model.ShootOutPhoto GetModel(DataRow row)
		{
			MELSALIN.Model.ShootOutPhoto model=new MELSALIN.Model.ShootOutPhoto();
			// Each name must be a column of the select * result; otherwise the DataRow indexer
			// throws ArgumentException. ConvertObject converts each value to the property's type.
			model.ID=ConvertObject.GetString(row["ID"]);
			model.OrderID=ConvertObject.GetString(row["OrderID"]);
			model.OutDate=ConvertObject.GetDateTime(row["OutDate"]);
			model.OutMan=ConvertObject.GetString(row["OutMan"]);
			model.FileSize=ConvertObject.GetString(row["FileSize"]);
			model.PhotoAmount=ConvertObject.GetInt(row["PhotoAmount"]);
			model.SavePath=ConvertObject.GetString(row["SavePath"]);
			model.Remark=ConvertObject.GetString(row["Remark"]);
			model.Inf1=ConvertObject.GetString(row["Inf1"]);
			model.Inf2=ConvertObject.GetString(row["Inf2"]);
				
			return model;
		}

		#endregion  ExtensionMethod
	}
}
