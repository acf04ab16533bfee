/*
 * Moves rows of the EditPicType table to and from MELSALIN.Model.EditPicType objects through
 * DbHelperSQL. Each row is keyed by EditPicTypeID and also holds ShopID and EditPicTypeName.
 * Exists, Add, Update, Delete and GetModel send parameterized statements keyed by that ID.
 * GetDataSet selects the whole table with an optional caller-written filter, and GetList passes
 * that DataSet through the private GetList and the row-level GetModel.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:EditPicType
	/// </summary>
	public class EditPicType:IEditPicType
	{
		/// <summary>
		/// The class has no fields, so every call builds its own SQL and parameters and nothing
		/// carries over between calls.
		/// </summary>
		public EditPicType()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string EditPicTypeID)
		{
			// The count query goes to DbHelperSQL.Exists, and its answer is returned unchanged.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from EditPicType");
			strSql.Append(" where EditPicTypeID=@EditPicTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@EditPicTypeID", SqlDbType.Char,17)			};
			parameters[0].Value = EditPicTypeID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.EditPicType model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into EditPicType(");
			strSql.Append("EditPicTypeID,ShopID,EditPicTypeName)");
			strSql.Append(" values (");
			strSql.Append("@EditPicTypeID,@ShopID,@EditPicTypeName)");
			// SqlClient binds parameters by name, so the array order need not follow the column
			// list, but the indexes set below must match this array.
			SqlParameter[] parameters = {
					new SqlParameter("@EditPicTypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@EditPicTypeName", SqlDbType.VarChar,50)};
			parameters[0].Value = model.EditPicTypeID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.EditPicTypeName;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.EditPicType model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update EditPicType set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("EditPicTypeName=@EditPicTypeName");
			// Both non-key columns are overwritten from the model, so a half-filled model replaces
			// stored values; an ID with no row updates nothing.
			strSql.Append(" where EditPicTypeID=@EditPicTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@EditPicTypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@EditPicTypeName", SqlDbType.VarChar,50)};
			parameters[0].Value = model.EditPicTypeID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.EditPicTypeName;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string EditPicTypeID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete EditPicType ");
			strSql.Append(" where EditPicTypeID=@EditPicTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@EditPicTypeID", SqlDbType.Char,17)			};
			parameters[0].Value = EditPicTypeID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.EditPicType GetModel(string EditPicTypeID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From EditPicType");
			strSql.Append(" where EditPicTypeID=@EditPicTypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@EditPicTypeID", SqlDbType.Char)			};
			parameters[0].Value = EditPicTypeID;

			MELSALIN.Model.EditPicType model=new MELSALIN.Model.EditPicType();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// No match returns null, so callers must check; if several rows matched, only the
			// first is mapped.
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
			strSql.Append(" FROM EditPicType ");
			// strWhere must not be null because Trim is called on it; a blank string selects every
			// row, and otherwise "ShopID='A'" gives select * FROM EditPicType where ShopID='A'.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.EditPicType> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}
				private IList<MELSALIN.Model.EditPicType> GetList(DataSet ds)
		{
			List<MELSALIN.Model.EditPicType> list = new List<MELSALIN.Model.EditPicType>();
			// Only the first table is read, with no ORDER BY on the query; an empty result gives
			// an empty list, not null.
			foreach (DataRow row in ds.Tables[0].Rows) 
			{
			   list.Add(GetModel(row)); 
			}
			return list;
		}

		/// <summary>
		/// 根据一行构造一个对象实体
		/// </summary>
		private MELSALIN.Model.EditPicType GetModel(DataRow row)
		{
			MELSALIN.Model.EditPicType model=new MELSALIN.Model.EditPicType();
				// These column names must match the result set, since DataRow throws on an unknown
				// column name.
				model.EditPicTypeID= ConvertObject.GetString(row["EditPicTypeID"]);
				model.ShopID= ConvertObject.GetString(row["ShopID"]);
				model.EditPicTypeName= ConvertObject.GetString(row["EditPicTypeName"]);

			return model;
		}	
		#endregion  BasicMethod
	}
}
