/*
 * Reads and writes the Users table, which holds the login password and trial-use data (setup date,
 * try date and today's try count) as one record. GetModel loads the first row into a
 * MELSALIN.Model.Users, Update writes a model back, and ExistsNoSetupDate asks whether any row
 * still lacks a SetupDate.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using MELSALIN.DBUtility;
using MELSALIN.Common;

namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:Users(单行:登录密码和试用信息)
	/// </summary>
	public class Users
	{
		public Users()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否还没有安装日期(第一次使用)
		/// </summary>
		public bool ExistsNoSetupDate()
		{
			// Counts rows whose SetupDate is null and leaves the true/false decision to
			// DbHelperSQL.Exists.
			return DbHelperSQL.Exists("select count(1) from Users where SetupDate is null");
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Users model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@UserPwd", SqlDbType.VarChar,50),
					new SqlParameter("@SetupDate", SqlDbType.DateTime),
					new SqlParameter("@TryDate", SqlDbType.DateTime),
					new SqlParameter("@TodayTryTimes", SqlDbType.Int)};
			parameters[0].Value = model.UserPwd;
			parameters[1].Value = model.SetupDate;
			parameters[2].Value = model.TryDate;
			parameters[3].Value = model.TodayTryTimes;
			// There is no where clause, so every row in Users receives these four values, while
			// GetModel reads only the first row.
			DbHelperSQL.ExecuteSql("update Users set UserPwd=@UserPwd,SetupDate=@SetupDate,TryDate=@TryDate,TodayTryTimes=@TodayTryTimes",parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Users GetModel()
		{
			DataSet ds=DbHelperSQL.Query("select UserPwd,SetupDate,TryDate,TodayTryTimes from Users");
			// An empty table yields null rather than an empty model.
			if(ds.Tables[0].Rows.Count>0)
			{
				DataRow row=ds.Tables[0].Rows[0];
				MELSALIN.Model.Users model=new MELSALIN.Model.Users();
				model.UserPwd=ConvertObject.GetString(row["UserPwd"]);
				model.SetupDate=ConvertObject.GetDateTime(row["SetupDate"]);
				model.TryDate=ConvertObject.GetDateTime(row["TryDate"]);
				model.TodayTryTimes=ConvertObject.GetInt(row["TodayTryTimes"]);
				return model;
			}
			else
			{
				return null;
			}
		}

		#endregion  BasicMethod
	}
}
