/*
 * Maintains the WareOutMan list of ID and ManName pairs. GetMaxId makes a 17-character timestamp
 * ID not yet in the table, Add inserts it with a name, Delete removes one ID, and GetList returns
 * all rows sorted by ManName.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using MELSALIN.DBUtility;

namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:WareOutMan(销售员)
	/// </summary>
	public class WareOutMan
	{
		public WareOutMan()
		{}
		#region  BasicMethod

		/// <summary>
		/// 得到最大ID
		/// </summary>
		public string GetMaxId()
		{
			string ID="";
			do
			{
				// The ID is rebuilt from the current clock on each pass and checked with an inline
				// count query, so the loop ends only on a millisecond not already used as an ID.
				System.DateTime DateOrder = System.DateTime.Now;
				ID = DateOrder.Year + Strings.Right("00" + DateOrder.Month, 2) + Strings.Right("00" + DateOrder.Day, 2);
				ID = ID + Strings.Right("00" + DateOrder.Hour, 2) + Strings.Right("00" + DateOrder.Minute, 2) + Strings.Right("00" + DateOrder.Second, 2) + Strings.Right("000" + DateOrder.Millisecond, 3);
			}
			while (DbHelperSQL.Exists("select count(1) from WareOutMan where ID=@ID", new SqlParameter[] { new SqlParameter("@ID", ID) }));
			return ID;
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareOutMan model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17),
					new SqlParameter("@ManName", SqlDbType.VarChar,50)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ManName;
			DbHelperSQL.ExecuteSql("insert into WareOutMan(ID,ManName) values (@ID,@ManName)",parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17)};
			parameters[0].Value = ID;
			// Deleting an ID that is not present affects no row.
			DbHelperSQL.ExecuteSql("delete WareOutMan where ID=@ID",parameters);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList()
		{
			return DbHelperSQL.Query("select ID,ManName from WareOutMan order by ManName");
		}

		#endregion  BasicMethod
	}
}
