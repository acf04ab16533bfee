/*
 * Stores and fetches TakeGoodType rows, each made of a TakeTypeID key, a ShopID and a
 * TakeTypeName, and converts them to and from MELSALIN.Model.TakeGoodType. Each method builds its
 * SQL in a StringBuilder, binds its values as SqlParameters and runs it through DbHelperSQL,
 * keeping no state between calls. Single-row reads and list reads both finish in the private
 * GetModel(DataRow), which maps one result row to a model.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:TakeGoodType
	/// </summary>
	public class TakeGoodType:ITakeGoodType
	{
		public TakeGoodType()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string TakeTypeID)
		{
			// Counts rows with this TakeTypeID; DbHelperSQL.Exists turns the count into the
			// returned bool.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from TakeGoodType");
			strSql.Append(" where TakeTypeID=@TakeTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@TakeTypeID", SqlDbType.Char,17)			};
			parameters[0].Value = TakeTypeID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.TakeGoodType model)
		{
			// The three columns, the three placeholders and the three parameter indexes must stay
			// aligned when the table changes.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into TakeGoodType(");
			strSql.Append("TakeTypeID,ShopID,TakeTypeName)");
			strSql.Append(" values (");
			strSql.Append("@TakeTypeID,@ShopID,@TakeTypeName)");
			SqlParameter[] parameters = {
					new SqlParameter("@TakeTypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@TakeTypeName", SqlDbType.VarChar,50)};
			parameters[0].Value = model.TakeTypeID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.TakeTypeName;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.TakeGoodType model)
		{
			// TakeTypeID is only matched, never set, so the key cannot be changed through Update.
			// An ID with no row updates nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update TakeGoodType set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("TakeTypeName=@TakeTypeName");
			strSql.Append(" where TakeTypeID=@TakeTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@TakeTypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@TakeTypeName", SqlDbType.VarChar,50)};
			parameters[0].Value = model.TakeTypeID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.TakeTypeName;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string TakeTypeID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Deletes by key only; a TakeTypeID with no match removes zero rows.
			strSql.Append("delete TakeGoodType ");
			strSql.Append(" where TakeTypeID=@TakeTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@TakeTypeID", SqlDbType.Char,17)			};
			parameters[0].Value = TakeTypeID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// Maps the first returned row to a model, or returns null when the ID matches nothing.
		/// </summary>
		public MELSALIN.Model.TakeGoodType GetModel(string TakeTypeID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From TakeGoodType");
			strSql.Append(" where TakeTypeID=@TakeTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@TakeTypeID", SqlDbType.Char)			};
			parameters[0].Value = TakeTypeID;

            MELSALIN.Model.TakeGoodType model = new MELSALIN.Model.TakeGoodType();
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
			// strWhere must be non-null because of Trim. Blank text lists every row; other text is
			// placed verbatim after where.
			StringBuilder strSql=new StringBuilder();
            strSql.Append("select * ");
			strSql.Append(" FROM TakeGoodType ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.TakeGoodType> GetList(string strWhere)
		{			
			// Chains GetDataSet, the private GetList(DataSet) and GetModel(DataRow); no rows gives
			// an empty list.
			return GetList(GetDataSet(strWhere));
		}

		#endregion  BasicMethod
		#region  ExtensionMethod

		private IList<MELSALIN.Model.TakeGoodType> GetList(DataSet ds)
		{
            List<MELSALIN.Model.TakeGoodType> theList = new List<MELSALIN.Model.TakeGoodType>();
			foreach(DataRow row in ds.Tables[0].Rows)
			{
				theList.Add(GetModel(row));
			}
			return theList;
		}
		/// <summary>
		/// Reads the three columns by name from a select * row; any missing column makes the
		/// indexer throw.
		/// </summary>
		private MELSALIN.Model.TakeGoodType GetModel(DataRow row)
		{
            MELSALIN.Model.TakeGoodType model = new MELSALIN.Model.TakeGoodType();
			model.TakeTypeID = Common.ConvertObject.GetString(row["TakeTypeID"]);
			model.ShopID = Common.ConvertObject.GetString(row["ShopID"]);
			model.TakeTypeName = Common.ConvertObject.GetString(row["TakeTypeName"]);
			return model;
		}
		#endregion  ExtensionMethod
	}
}
