/*
 * Stores and loads rows of the FinalType table, keyed by FinalTypeID, through DbHelperSQL and
 * MELSALIN.Model.FinalType objects. Writes and key lookups use named SqlParameters, while
 * GetDataSet appends a caller-supplied filter text to its select. Both read paths, the single
 * lookup and the list, share the private GetModel(DataRow) mapper. Adding a column therefore means
 * changing Add, Update and that mapper in step.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.DBUtility;
using MELSALIN.IDAL;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:FinalType
	/// </summary>
	public class FinalType:IFinalType
	{
		public FinalType()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string FinalTypeID)
		{
			// Counts rows with the given FinalTypeID and lets DbHelperSQL.Exists turn that count
			// into the boolean result. The id is bound as a parameter rather than spliced into the
			// text.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from FinalType");
			strSql.Append(" where FinalTypeID=@FinalTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@FinalTypeID", SqlDbType.Char,17)			};
			parameters[0].Value = FinalTypeID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.FinalType model)
		{
			// Inserts FinalTypeID, ShopID and FinalTypeName as one row. Parameters are matched to
			// placeholders by name, so only the positions used in the assignments below have to
			// line up with this array.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into FinalType(");
			strSql.Append("FinalTypeID,ShopID,FinalTypeName)");
			strSql.Append(" values (");
			strSql.Append("@FinalTypeID,@ShopID,@FinalTypeName)");
			SqlParameter[] parameters = {
					new SqlParameter("@FinalTypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@FinalTypeName", SqlDbType.VarChar,50)};
			// Index 0 is the key, 1 the shop and 2 the name, mirroring the array order.
			parameters[0].Value = model.FinalTypeID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.FinalTypeName;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.FinalType model)
		{
			// Rewrites ShopID and FinalTypeName on the row found by FinalTypeID. The key itself is
			// never updated, and whatever the model holds, including empty fields, replaces the
			// stored values.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update FinalType set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("FinalTypeName=@FinalTypeName");
			strSql.Append(" where FinalTypeID=@FinalTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@FinalTypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@FinalTypeName", SqlDbType.VarChar,50)};
			parameters[0].Value = model.FinalTypeID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.FinalTypeName;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string FinalTypeID)
		{
			
			// Deletes the row or rows with this FinalTypeID. A missing id is not an error; it
			// simply removes nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete FinalType ");
			strSql.Append(" where FinalTypeID=@FinalTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@FinalTypeID", SqlDbType.Char,17)			};
			parameters[0].Value = FinalTypeID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.FinalType GetModel(string FinalTypeID)
		{
			
			// Returns the first row the query yields, mapped to a model, or null when the id is
			// not found.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From FinalType");
			strSql.Append(" where FinalTypeID=@FinalTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@FinalTypeID", SqlDbType.Char)			};
			parameters[0].Value = FinalTypeID;

			MELSALIN.Model.FinalType model=new MELSALIN.Model.FinalType();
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
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM FinalType ");
			// An empty or all-space filter selects the whole table. Otherwise the filter is added
			// after " where " exactly as given, e.g. "FinalTypeName='A'" gives select * FROM
			// FinalType where FinalTypeName='A'. Passing null throws at Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.FinalType> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}
		/// <summary>
		/// Builds one model per row of the first table, keeping row order. No rows give an empty
		/// list.
		/// </summary>
		private IList<MELSALIN.Model.FinalType> GetList(DataSet ds)
		{
			List<Model.FinalType> modelList = new List<Model.FinalType>();
			foreach (DataRow dr in ds.Tables[0].Rows)
			{
				modelList.Add(GetModel(dr));
			}
			return modelList;
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		private MELSALIN.Model.FinalType GetModel(DataRow row)
		{
			// Each column is fetched by name, so a column missing from the result set makes the
			// DataRow indexer throw. ConvertObject.GetString converts each raw cell value.
			MELSALIN.Model.FinalType model=new MELSALIN.Model.FinalType();
			model.FinalTypeID=MELSALIN.Common.ConvertObject.GetString(row["FinalTypeID"]);
			model.ShopID=MELSALIN.Common.ConvertObject.GetString(row["ShopID"]);
			model.FinalTypeName=MELSALIN.Common.ConvertObject.GetString(row["FinalTypeName"]);
			return model;
		}

		#endregion  BasicMethod
	}
}
