/*
 * Backs up and restores the database named as Initial Catalog in DbHelperSQL.connectionString.
 * File paths are resolved by the database server, not the client. Restore clears connection pools
 * on both sides of the restore statement.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using MELSALIN.DBUtility;

namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:DataBase(数据库备份与恢复,文件名为数据库服务器上的路径)
	/// </summary>
	public class DataBase
	{
		public DataBase()
		{}

		/// <summary>
		/// 当前连接的数据库名
		/// </summary>
		private string DataBaseName
		{
			// The catalog name is wrapped in brackets with any ] doubled, so a name like a]b
			// becomes [a]]b] and stays one identifier in the statement.
			get { return "[" + new SqlConnectionStringBuilder(DbHelperSQL.connectionString).InitialCatalog.Replace("]", "]]") + "]"; }
		}

		/// <summary>
		/// 在服务器上备份数据库到文件
		/// </summary>
		public void BackUp(string FileName)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@FileName", SqlDbType.VarChar,500)};
			parameters[0].Value = FileName;
			// "with init" overwrites existing backup sets in the target file instead of appending
			// to it.
			DbHelperSQL.ExecuteSql("backup database " + DataBaseName + " to disk=@FileName with init", parameters);
		}

		/// <summary>
		/// 从服务器上的备份文件恢复数据库
		/// </summary>
		public void Restore(string FileName)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@FileName", SqlDbType.VarChar,500)};
			parameters[0].Value = FileName;
			// 恢复时数据库不能有其他连接,先关闭连接池中的连接
			SqlConnection.ClearAllPools();
			// "use master" moves this connection off the target database first. "with replace"
			// overwrites the existing database. The second ClearAllPools discards connections
			// pooled during the restore.
			DbHelperSQL.ExecuteSql("use master restore database " + DataBaseName + " from disk=@FileName with replace", parameters);
			SqlConnection.ClearAllPools();
		}
	}
}
