/*
 * Manages UserPurview rows, each pairing a UserID with a PurviewID, through DbHelperSQL. A record
 * is identified by the two IDs together: Exists and DeleteUser match both. DeleteShop removes one
 * PurviewID from every user of a shop by looking the users up in the Users table. Reads join
 * Purview, so each model also carries that permission's Remark.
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
	/// 数据访问类:UserPurview
	/// </summary>
	public class UserPurview:IUserPurview
	{
		public UserPurview()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string UserID,string PurviewID)
		{
			// Both UserID and PurviewID must match for the count to include a row.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from UserPurview");
			strSql.Append(" where UserID=@UserID and PurviewID=@PurviewID ");
			SqlParameter[] parameters = {
					new SqlParameter("@UserID", SqlDbType.VarChar,50),
					new SqlParameter("@PurviewID", SqlDbType.Char,4)			};
			parameters[0].Value = UserID;
			parameters[1].Value = PurviewID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.UserPurview model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into UserPurview(");
			strSql.Append("UserID,PurviewID)");
			strSql.Append(" values (");
			strSql.Append("@UserID,@PurviewID)");
			SqlParameter[] parameters = {
					new SqlParameter("@UserID", SqlDbType.VarChar,17),
					new SqlParameter("@PurviewID", SqlDbType.Char,4)};
			parameters[0].Value = model.UserID;
			parameters[1].Value = model.PurviewID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void DeleteUser(string UserID,string PurviewID )
		{
			
			StringBuilder strSql=new StringBuilder();
			// Removes one user's single permission; other permissions of that user and other users
			// are untouched.
			strSql.Append("delete UserPurview ");
			strSql.Append(" where UserID=@UserID and PurviewID=@PurviewID ");
			SqlParameter[] parameters = {
					new SqlParameter("@UserID", SqlDbType.VarChar,50),
					new SqlParameter("@PurviewID", SqlDbType.Char,4)			};
			parameters[0].Value = UserID;
			parameters[1].Value = PurviewID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
        public void DeleteShop(string ShopID, string PurviewID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete UserPurview ");
            // The subquery picks every UserID whose Users.ShopID equals @ShopID, so one call
            // strips this PurviewID from all of that shop's users at once.
            strSql.Append(" where UserID in (Select UserID From Users Where ShopID = @ShopID) and PurviewID=@PurviewID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@PurviewID", SqlDbType.Char,4)			};
            parameters[0].Value = ShopID;
            parameters[1].Value = PurviewID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			StringBuilder strSql=new StringBuilder();
			// PurviewID is qualified because both joined tables have that column, and an
			// unqualified name would be ambiguous. Remark is taken from the join.
			strSql.Append("select UserID,UserPurview.PurviewID,Remark ");
			strSql.Append(" FROM UserPurview,Purview ");
            strSql.Append(" Where UserPurview.PurviewID = Purview.PurviewID ");
			if(strWhere.Trim()!="")
			{
                // The parentheses keep an OR in the caller's text inside the filter: a=1 or b=2
                // becomes ... and (a=1 or b=2), so the join condition still applies to every row.
                // strWhere must not be null.
                strSql.Append(" and (" + strWhere + ")");
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.UserPurview> GetList(string strWhere)
		{			
			// Maps each joined row; no matching rows gives an empty list.
			return GetList(GetDataSet(strWhere));
		}

		#endregion  BasicMethod
		#region  ExtensionMethod

		private IList<MELSALIN.Model.UserPurview> GetList(DataSet ds)
		{
            List<MELSALIN.Model.UserPurview> theList = new List<MELSALIN.Model.UserPurview>();
			foreach(DataRow row in ds.Tables[0].Rows)
			{
				theList.Add(GetModel(row));
			}
			return theList;
		}

        /// <summary>
        /// Reads exactly the three columns GetDataSet selects. Widening the model means widening
        /// that select list as well.
        /// </summary>
        private MELSALIN.Model.UserPurview GetModel(DataRow row)
		{
            MELSALIN.Model.UserPurview model = new MELSALIN.Model.UserPurview();
			model.UserID = Common.ConvertObject.GetString(row["UserID"]);
			model.PurviewID = Common.ConvertObject.GetString(row["PurviewID"]);
			model.Remark = Common.ConvertObject.GetString(row["Remark"]);
			return model;
		}

		#endregion  ExtensionMethod
	}
}
