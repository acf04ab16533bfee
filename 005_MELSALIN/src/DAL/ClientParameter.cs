/*
 * Keeps the ClientParameter table, which pairs a computer identifier with a registration
 * identifier. Each method builds its own SqlParameter array and hands the statement to
 * DbHelperSQL. Add inserts a pair, Delete removes rows by computer, and GetModel reads one back or
 * returns null, so callers must handle null for a computer with no row.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using MELSALIN.DBUtility;
using MELSALIN.Common;

namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:ClientParameter(每台电脑的注册信息)
	/// </summary>
	public class ClientParameter
	{
		public ClientParameter()
		{}
		#region  BasicMethod

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.ClientParameter model)
		{
			// Sizes match the columns: 100 characters for the computer identifier and 50 for the
			// registration identifier.
			SqlParameter[] parameters = {
					new SqlParameter("@ComputerID", SqlDbType.VarChar,100),
					new SqlParameter("@RegisterID", SqlDbType.VarChar,50)};
			parameters[0].Value = model.ComputerID;
			parameters[1].Value = model.RegisterID;
			DbHelperSQL.ExecuteSql("insert into ClientParameter(ComputerID,RegisterID) values (@ComputerID,@RegisterID)",parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ComputerID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ComputerID", SqlDbType.VarChar,100)};
			parameters[0].Value = ComputerID;
			// Removes every row whose ComputerID matches, not just the first one.
			DbHelperSQL.ExecuteSql("delete ClientParameter where ComputerID=@ComputerID",parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.ClientParameter GetModel(string ComputerID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ComputerID", SqlDbType.VarChar,100)};
			parameters[0].Value = ComputerID;
			DataSet ds=DbHelperSQL.Query("select ComputerID,RegisterID from ClientParameter where ComputerID=@ComputerID",parameters);
			// Only the first returned row is mapped if several share the ComputerID. No match
			// gives null rather than an empty model.
			if(ds.Tables[0].Rows.Count>0)
			{
				MELSALIN.Model.ClientParameter model=new MELSALIN.Model.ClientParameter();
				model.ComputerID=ConvertObject.GetString(ds.Tables[0].Rows[0]["ComputerID"]);
				model.RegisterID=ConvertObject.GetString(ds.Tables[0].Rows[0]["RegisterID"]);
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
