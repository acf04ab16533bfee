/*
 * Backs up and restores the database in one of two ways. On the server machine, a file path is
 * used directly. For a remote server, a fixed file name on the server is used, and the file's
 * bytes travel through the Parameter data layer. BackUp first writes on the server and then pulls
 * the bytes back; Restore first pushes the bytes and then restores.
 */
using System;
using System.IO;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 数据库备份与恢复
	/// </summary>
	public class DataBase
	{
		private readonly MELSALIN.DAL.DataBase dal=new MELSALIN.DAL.DataBase();
		/// <summary>
		/// 远程备份/恢复时在数据库服务器上使用的文件名
		/// </summary>
		private const string RemoteFileName = "YSYFBackUp.bak";
		public DataBase()
		{}
		/// <summary>
		/// 本机是数据库服务器:直接备份到文件
		/// </summary>
		public bool BackUpLocal(string FileName)
		{
			// Returns true whenever dal.BackUp returns; a failure shows only as an exception.
			dal.BackUp(FileName);
			return true;
		}
		/// <summary>
		/// 远程数据库:在服务器上备份,经 Parameter.BackUpFile 传回本机文件
		/// </summary>
		public bool BackUp(string FileName)
		{
			MELSALIN.DAL.Parameter parameter = new MELSALIN.DAL.Parameter();
			// The backup must exist on the server under RemoteFileName before Parameter can read
			// its bytes.
			dal.BackUp(RemoteFileName);
			parameter.SetBackUpFile(RemoteFileName);
			File.WriteAllBytes(FileName, parameter.GetBackUpFileName());
			// Once the bytes are written to FileName, the stored copy is reset to an empty array.
			parameter.SetBackUpFile(new byte[0]);
			return true;
		}
		/// <summary>
		/// 本机是数据库服务器:直接从文件恢复
		/// </summary>
		public bool RestoreLocal(string FileName)
		{
			dal.Restore(FileName);
			return true;
		}
		/// <summary>
		/// 远程数据库:本机文件经 Parameter.BackUpFile 写到服务器,再在服务器上恢复
		/// </summary>
		public bool Restore(string FileName)
		{
			MELSALIN.DAL.Parameter parameter = new MELSALIN.DAL.Parameter();
			parameter.SetBackUpFile(File.ReadAllBytes(FileName));
			// An empty result stops here and returns false without running the restore.
			if (parameter.GetBackUpFileName(RemoteFileName) == "")
			{
				return false;
			}
			dal.Restore(RemoteFileName);
			return true;
		}
	}
}
