using System;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 升级数据库
	/// </summary>
	public static class UpdateDB
	{
		/// <summary>
		/// 把旧版数据库升级到程序所需的结构
		/// </summary>
		public static void Update()
		{
			new MELSALIN.DAL.UpdateDB().ExecUpdateSQL();
		}
	}
}
