/*
 * Stores and retrieves user records in the Users table on SQL Server via DbHelperSQL, translating
 * between table rows and the Users model. UserID is the key for lookup, update and delete, and
 * each of those puts it in the WHERE clause. Single-record calls bind values through SqlParameter,
 * while GetDataSet splices the caller's filter text directly into the SELECT. GetList(string)
 * feeds GetDataSet's result to the private GetList, which hands each row of the first table to the
 * private GetModel(DataRow).
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Model;
using MELSALIN.Common;
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Users
	/// </summary>
	public class Users:IUsers
	{
		/// <summary>
		/// Holds no fields, so one instance can be shared and its methods called in any order.
		/// </summary>
		public Users()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string UserID)
		{
			// Queries the count of rows with this UserID and passes it to DbHelperSQL.Exists,
			// whose boolean is returned unchanged.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from Users");
			strSql.Append(" where UserID=@UserID ");
			SqlParameter[] parameters = {
					new SqlParameter("@UserID", SqlDbType.Char,50)			};
			parameters[0].Value = UserID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Users model)
		{
			// Inserts a user row with all ten columns. The column list, the placeholders, the
			// parameter array and the Value assignments must stay the same length and order.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into Users(");
			strSql.Append("UserID,ShopID,UserName,UserPwd,TrueName,Headship,WhetherFreeze,WhetherAdmin,Remark,Inf2)");
			strSql.Append(" values (");
			strSql.Append("@UserID,@ShopID,@UserName,@UserPwd,@TrueName,@Headship,@WhetherFreeze,@WhetherAdmin,@Remark,@Inf2)");
			SqlParameter[] parameters = {
					new SqlParameter("@UserID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@UserName", SqlDbType.VarChar,50),
					new SqlParameter("@UserPwd", SqlDbType.VarChar,50),
					new SqlParameter("@TrueName", SqlDbType.VarChar,50),
					new SqlParameter("@Headship", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherFreeze", SqlDbType.Bit,1),
					new SqlParameter("@WhetherAdmin", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50)};
			parameters[0].Value = model.UserID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.UserName;
			parameters[3].Value = model.UserPwd;
			parameters[4].Value = model.TrueName;
			parameters[5].Value = model.Headship;
			// Both flags are sent as Bit parameters and are read back through
			// ConvertObject.GetBool in GetModel(DataRow).
			parameters[6].Value = model.WhetherFreeze;
			parameters[7].Value = model.WhetherAdmin;
			parameters[8].Value = model.Remark;
			parameters[9].Value = model.Inf2;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Users model)
		{
			// Overwrites every column except UserID, UserPwd included, for the matching row. A
			// model loaded by GetModel, edited and passed back keeps its other values, while a
			// freshly built model writes whatever defaults it holds.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update Users set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("UserName=@UserName,");
			strSql.Append("UserPwd=@UserPwd,");
			strSql.Append("TrueName=@TrueName,");
			strSql.Append("Headship=@Headship,");
			strSql.Append("WhetherFreeze=@WhetherFreeze,");
			strSql.Append("WhetherAdmin=@WhetherAdmin,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("Inf2=@Inf2");
			strSql.Append(" where UserID=@UserID ");
			// The key parameter comes last so that index 9 below fills the WHERE value. Binding
			// itself is by name, but the Value lines are by position.
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@UserName", SqlDbType.VarChar,50),
					new SqlParameter("@UserPwd", SqlDbType.VarChar,50),
					new SqlParameter("@TrueName", SqlDbType.VarChar,50),
					new SqlParameter("@Headship", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherFreeze", SqlDbType.Bit,1),
					new SqlParameter("@WhetherAdmin", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@UserID", SqlDbType.Char,17)};
			parameters[0].Value = model.ShopID;
			parameters[1].Value = model.UserName;
			parameters[2].Value = model.UserPwd;
			parameters[3].Value = model.TrueName;
			parameters[4].Value = model.Headship;
			parameters[5].Value = model.WhetherFreeze;
			parameters[6].Value = model.WhetherAdmin;
			parameters[7].Value = model.Remark;
			parameters[8].Value = model.Inf2;
			parameters[9].Value = model.UserID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string UserID)
		{
			
			// Removes rows whose UserID equals the argument; if no row matches, nothing is
			// deleted.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete Users ");
			strSql.Append(" where UserID=@UserID ");
			SqlParameter[] parameters = {
					new SqlParameter("@UserID", SqlDbType.Char,50)			};
			parameters[0].Value = UserID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Users GetModel(string UserID)
		{
			
			// Returns the first row for this UserID mapped to a model, or null when no row exists;
			// callers use the null to tell that the user is missing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from Users ");
			strSql.Append(" where UserID=@UserID ");
			SqlParameter[] parameters = {
					new SqlParameter("@UserID", SqlDbType.Char,50)			};
			parameters[0].Value = UserID;

			MELSALIN.Model.Users model=new MELSALIN.Model.Users();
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
			// strWhere is placed after WHERE verbatim. For example, "ShopID='S1' and
			// WhetherFreeze=0" yields select * FROM Users where ShopID='S1' and WhetherFreeze=0.
			// Blank text returns all users, and null throws on Trim.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM Users ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}


        /// <summary>
        /// 获得数据实体类列表
        /// </summary>
        public IList<Model.Users> GetList(string strWhere)
        {
            // Never returns null; an empty result gives an empty list.
            return GetList(GetDataSet(strWhere));
        }
        /// <summary>
        /// 对象实体绑定数据
        /// </summary>
        private IList<Model.Users> GetList(DataSet ds)
        {
            // Builds one model per row of the first table only, in query order.
            IList<Model.Users> ls = new List<Model.Users>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                ls.Add(GetModel(dr));
            }
            return ls;
        }
		/// <summary>
		/// 对象实体绑定数据
		/// </summary>
		private MELSALIN.Model.Users GetModel(DataRow row)
		{
			// Maps by column name, so each listed column must exist in the select * result or the
			// DataRow indexer throws ArgumentException. The two flags go through GetBool to match
			// the Bit values written by Add and Update.
			MELSALIN.Model.Users model=new MELSALIN.Model.Users();
			model.UserID=ConvertObject.GetString(row["UserID"]);
			model.ShopID=ConvertObject.GetString(row["ShopID"]);
			model.UserName=ConvertObject.GetString(row["UserName"]);
			model.UserPwd=ConvertObject.GetString(row["UserPwd"]);
			model.TrueName=ConvertObject.GetString(row["TrueName"]);
			model.Headship=ConvertObject.GetString(row["Headship"]);
			model.WhetherFreeze=ConvertObject.GetBool(row["WhetherFreeze"]);
			model.WhetherAdmin=ConvertObject.GetBool(row["WhetherAdmin"]);
			model.Remark=ConvertObject.GetString(row["Remark"]);
			model.Inf2=ConvertObject.GetString(row["Inf2"]);
			return model;
		}


		#endregion  BasicMethod
	}
}
