/*
 * Brings an existing database up to the schema the program expects, then records the version
 * number. Each step first looks for its column or table through sysobjects and syscolumns, and
 * alters or creates only when it is missing. Running the method again on an upgraded database
 * therefore changes nothing. The version is written last, after the first step has ensured the
 * DBVersion column exists.
 */
using System;
using System.Text;
using MELSALIN.DBUtility;

namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:UpdateDB(把旧版数据库升级到程序所需的结构)
	/// </summary>
	public class UpdateDB
	{
		/// <summary>
		/// 当前数据库版本
		/// </summary>
		public const decimal DBVersion = 1.00m;

		public UpdateDB()
		{}

		/// <summary>
		/// 执行数据升级的sql脚本
		/// </summary>
		public void ExecUpdateSQL()
		{
			StringBuilder strSql = new StringBuilder();
			// The subquery gathers the ids of all tables that have a DBVersion column, and
			// name='Parameter' narrows this to that one table. The count stays 0 until Parameter
			// has the column.
			strSql.Append("select Count(1) from sysobjects where id in (select id from syscolumns where name='DBVersion') and name='Parameter'");
			if (!DbHelperSQL.Exists(strSql.ToString()))
			{
				DbHelperSQL.ExecuteSql(" alter table Parameter Add DBVersion [decimal] (18, 2) null");
			}
			strSql = new StringBuilder();
			strSql.Append("select Count(1) from sysobjects where id in (select id from syscolumns where name='BackUpFile') and name='Parameter'");
			if (!DbHelperSQL.Exists(strSql.ToString()))
			{
				DbHelperSQL.ExecuteSql(" alter table Parameter Add BackUpFile [image] null");
			}
			strSql = new StringBuilder();
			// object_id with IsUserTable = 1 matches only a user table named ClientParameter, so
			// the create runs only while that table is absent.
			strSql.Append("select count(1) from dbo.sysobjects where id = object_id(N'[dbo].[ClientParameter]') and OBJECTPROPERTY(id, N'IsUserTable') = 1");
			if (!DbHelperSQL.Exists(strSql.ToString()))
			{
				strSql = new StringBuilder();
				strSql.AppendLine(" CREATE TABLE [dbo].[ClientParameter] (");
				strSql.AppendLine("     [ComputerID] [varchar] (100) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,");
				strSql.AppendLine("     [RegisterID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ");
				strSql.AppendLine(" ) ");
				DbHelperSQL.ExecuteSql(strSql.ToString());
			}
			strSql = new StringBuilder();
			strSql.Append("select count(1) from dbo.sysobjects where id = object_id(N'[dbo].[WareInMan]') and OBJECTPROPERTY(id, N'IsUserTable') = 1");
			if (!DbHelperSQL.Exists(strSql.ToString()))
			{
				strSql = new StringBuilder();
				strSql.AppendLine(" CREATE TABLE [dbo].[WareInMan] (");
				strSql.AppendLine("     [ID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,");
				strSql.AppendLine("     [ManName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ");
				strSql.AppendLine(" ) ");
				DbHelperSQL.ExecuteSql(strSql.ToString());
			}
			// The constant is written to every Parameter row only when the stored version is
			// lower. With DBVersion at 1.00, a database already at 1.00 is left as it is.
			if (new Parameter().GetDBVersion() < DBVersion)
			{
				DbHelperSQL.ExecuteSql("update Parameter set DBVersion=@DBVersion", new System.Data.SqlClient.SqlParameter[] { new System.Data.SqlClient.SqlParameter("@DBVersion", DBVersion) });
			}
		}
	}
}
