/*
 * Reads and writes the ServerParameter table as one record, and asks the database server for its
 * current time and for a disk identifier. Update rewrites every column with no where clause.
 * GetModel reads the first row that an unfiltered select returns. ServerIP, DBName, UserName,
 * UserPwd and DBVersion are stored as given. The thirteen Inf columns go through
 * StringPlus.DesEncrypt on the way in and StringPlus.DesDecrypt on the way out, each column with
 * its own key string, so a column's key in Update must match that column's key in the private
 * GetModel.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Model;
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:ServerParameter
	/// </summary>
	public class ServerParameter:IServerParameter
	{
		public ServerParameter()
		{}

		#region  BasicMethod


		#region GetData
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.ServerParameter model)
		{
			// The statement has no where clause, so every row in ServerParameter receives the same
			// values.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update ServerParameter set ");
			strSql.Append("ServerIP=@ServerIP,");
			strSql.Append("DBName=@DBName,");
			strSql.Append("UserName=@UserName,");
			strSql.Append("UserPwd=@UserPwd,");
			strSql.Append("DBVersion=@DBVersion,");
			strSql.Append("Inf1=@Inf1,");
			strSql.Append("Inf2=@Inf2,");
			strSql.Append("Inf3=@Inf3,");
			strSql.Append("Inf4=@Inf4,");
			strSql.Append("Inf5=@Inf5,");
			strSql.Append("Inf6=@Inf6,");
			strSql.Append("Inf7=@Inf7,");
			strSql.Append("Inf8=@Inf8,");
			strSql.Append("Inf9=@Inf9,");
			strSql.Append("Inf10=@Inf10,");
			strSql.Append("Inf11=@Inf11,");
			strSql.Append("Inf12=@Inf12,");
			strSql.Append("Inf13=@Inf13");
			// The index assignments below depend on this order: index 4 is DBVersion, and indexes
			// 5 to 17 are Inf1 to Inf13.
			SqlParameter[] parameters = {
					new SqlParameter("@ServerIP", SqlDbType.VarChar,50),
					new SqlParameter("@DBName", SqlDbType.VarChar,50),
					new SqlParameter("@UserName", SqlDbType.VarChar,50),
					new SqlParameter("@UserPwd", SqlDbType.VarChar,50),
                    new SqlParameter("@DBVersion", SqlDbType.Int,4),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50),
					new SqlParameter("@Inf4", SqlDbType.VarChar,50),
					new SqlParameter("@Inf5", SqlDbType.VarChar,50),
					new SqlParameter("@Inf6", SqlDbType.VarChar,50),
					new SqlParameter("@Inf7", SqlDbType.VarChar,50),
					new SqlParameter("@Inf8", SqlDbType.VarChar,50),
					new SqlParameter("@Inf9", SqlDbType.VarChar,50),
					new SqlParameter("@Inf10", SqlDbType.VarChar,50),
					new SqlParameter("@Inf11", SqlDbType.VarChar,50),
					new SqlParameter("@Inf12", SqlDbType.VarChar,50),
					new SqlParameter("@Inf13", SqlDbType.VarChar,50)};
			parameters[0].Value = model.ServerIP;
			parameters[1].Value = model.DBName;
			parameters[2].Value = model.UserName;
			parameters[3].Value = model.UserPwd;
            parameters[4].Value = model.DBVersion;
            // Each Inf value is encrypted with its own key before it is stored. The private
            // GetModel decrypts that column with the matching key, so if a key changes here but
            // not there, that column no longer reads back as the original text.
            parameters[5].Value = StringPlus.DesEncrypt(model.Inf1, "<KEY_01>");
            parameters[6].Value = StringPlus.DesEncrypt(model.Inf2, "<KEY_02>");
            parameters[7].Value = StringPlus.DesEncrypt(model.Inf3, "<KEY_03>");
            parameters[8].Value = StringPlus.DesEncrypt(model.Inf4, "<KEY_04>");
            parameters[9].Value = StringPlus.DesEncrypt(model.Inf5, "<KEY_05>");
            parameters[10].Value = StringPlus.DesEncrypt(model.Inf6, "<KEY_06>");
            parameters[11].Value = StringPlus.DesEncrypt(model.Inf7, "<KEY_07>");
            parameters[12].Value = StringPlus.DesEncrypt(model.Inf8, "<KEY_08>");
            parameters[13].Value = StringPlus.DesEncrypt(model.Inf9, "<KEY_09>");
            parameters[14].Value = StringPlus.DesEncrypt(model.Inf10, "<KEY_10>");
            parameters[15].Value = StringPlus.DesEncrypt(model.Inf11, "<KEY_11>");
            parameters[16].Value = StringPlus.DesEncrypt(model.Inf12, "<KEY_12>");
            parameters[17].Value = StringPlus.DesEncrypt(model.Inf13, "<KEY_13>");
			

			// The affected row count is not used, so an empty table makes the update change
			// nothing without any signal.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
	
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.ServerParameter GetModel()
		{
			// No filter or ordering is applied, so when the table holds several rows the one
			// returned is whichever the server lists first.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from ServerParameter ");
			
			MELSALIN.Model.ServerParameter model=new MELSALIN.Model.ServerParameter();
			DataSet ds=DbHelperSQL.Query(strSql.ToString());
			// An empty table gives null rather than a default object, so callers have to check for
			// null.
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
        /// Maps one row to a model. ConvertObject converts each cell to the property's type, and
        /// the Inf columns are decrypted with the same per-column keys Update used to encrypt them.
        /// </summary>
        private MELSALIN.Model.ServerParameter GetModel(DataRow row)
		{
			MELSALIN.Model.ServerParameter model=new MELSALIN.Model.ServerParameter();
            model.ServerIP = ConvertObject.GetString(row["ServerIP"]);
            model.DBName = ConvertObject.GetString(row["DBName"]);
            model.UserName = ConvertObject.GetString(row["UserName"]);
            model.UserPwd = ConvertObject.GetString(row["UserPwd"]);
            model.DBVersion = ConvertObject.GetInt(row["DBVersion"]);
            model.Inf1 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf1"]), "<KEY_01>");
            model.Inf2 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf2"]), "<KEY_02>");
            model.Inf3 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf3"]), "<KEY_03>");
            model.Inf4 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf4"]), "<KEY_04>");
            model.Inf5 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf5"]), "<KEY_05>");
            model.Inf6 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf6"]), "<KEY_06>");
            model.Inf7 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf7"]), "<KEY_07>");
            model.Inf8 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf8"]), "<KEY_08>");
            model.Inf9 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf9"]), "<KEY_09>");
            model.Inf10 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf10"]), "<KEY_10>");
            model.Inf11 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf11"]), "<KEY_11>");
            model.Inf12 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf12"]), "<KEY_12>");
            model.Inf13 = StringPlus.DesDecrypt(ConvertObject.GetString(row["Inf13"]), "<KEY_13>");

			return model;
		}

        /// <summary>
        /// Returns the database server's clock from GETDATE(), which can differ from the local
        /// machine's time.
        /// </summary>
        public DateTime GetServerDateTime()
        {
            string strSql = "Select GetDate()";
            // The direct cast relies on GETDATE() returning one row whose first cell is a
            // datetime. Any failure inside Query propagates to the caller.
            return (DateTime)DbHelperSQL.Query(strSql.ToString()).Tables[0].Rows[0][0];

        }

        /// <summary>
        /// Calls the scalar database function dbo.GetServerDisk and returns its first cell,
        /// trimmed.
        /// </summary>
        public string GetServerDiskID()
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select dbo.GetServerDisk() ");
            try
            {
                DataSet ds = DbHelperSQL.Query(strSql.ToString());
                if (ds.Tables[0].Rows.Count > 0)
                {
                    return ds.Tables[0].Rows[0][0].ToString().Trim();
                }
                else
                {
                    // An empty result comes back as the literal string error.
                    return "error";
                }
            }
            catch
            {
                // Any exception from the query also comes back as error, so callers cannot tell a
                // failure from an empty result and must compare against that literal.
                return "error";
            }

        }
		
		#endregion

		#endregion  BasicMethod
	}
}
