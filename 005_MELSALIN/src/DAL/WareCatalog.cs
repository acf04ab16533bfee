/*
 * Stores goods categories in the WareCatalog table, each with a name, a ParentID holding another
 * CatalogID, and a display order. New keys come from GetMaxId, which formats the current time to
 * the millisecond and retries until GetModel finds no row with that key. Add and Update share
 * GetParameters. Delete removes a category row without looking at wares; ExistsWare is the
 * separate query that counts wares filed under a CatalogID.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using MELSALIN.DBUtility;
using MELSALIN.Common;

namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:WareCatalog
	/// </summary>
	public class WareCatalog
	{
		public WareCatalog()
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
				System.DateTime DateOrder = System.DateTime.Now;
				// The key is the year followed by zero-padded month, day, hour, minute, second and
				// millisecond. With a four-digit year that is 4+2+2+2+2+2+3 = 17 characters, the
				// VarChar(17) size of CatalogID. Padding prefixes zeros and keeps the right end:
				// month 3 gives Right("003", 2) = "03", and millisecond 7 gives Right("0007", 3) =
				// "007".
				ID = DateOrder.Year + Strings.Right("00" + DateOrder.Month, 2) + Strings.Right("00" + DateOrder.Day, 2);
				ID = ID + Strings.Right("00" + DateOrder.Hour, 2) + Strings.Right("00" + DateOrder.Minute, 2) + Strings.Right("00" + DateOrder.Second, 2) + Strings.Right("000" + DateOrder.Millisecond, 3);
			}
			while (GetModel(ID) != null);
			return ID;
		}

		/// <summary>
		/// 该类别下是否有商品
		/// </summary>
		public bool ExistsWare(string CatalogID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@CatalogID", SqlDbType.VarChar,17)};
			parameters[0].Value = CatalogID;
			// Looks in the Ware table, not WareCatalog, counting wares whose CatalogID equals the
			// argument.
			return DbHelperSQL.Exists("select count(1) from Ware where CatalogID=@CatalogID",parameters);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareCatalog model)
		{
			DbHelperSQL.ExecuteSql("insert into WareCatalog(CatalogID,CatalogName,ParentID,ShowOrder) values (@CatalogID,@CatalogName,@ParentID,@ShowOrder)",GetParameters(model));
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareCatalog model)
		{
			DbHelperSQL.ExecuteSql("update WareCatalog set CatalogName=@CatalogName,ParentID=@ParentID,ShowOrder=@ShowOrder where CatalogID=@CatalogID",GetParameters(model));
		}

		private SqlParameter[] GetParameters(MELSALIN.Model.WareCatalog model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@CatalogID", SqlDbType.VarChar,17),
					new SqlParameter("@CatalogName", SqlDbType.VarChar,50),
					new SqlParameter("@ParentID", SqlDbType.VarChar,17),
					new SqlParameter("@ShowOrder", SqlDbType.Int)};
			parameters[0].Value = model.CatalogID;
			parameters[1].Value = model.CatalogName;
			parameters[2].Value = model.ParentID;
			parameters[3].Value = model.ShowOrder;
			return parameters;
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string CatalogID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@CatalogID", SqlDbType.VarChar,17)};
			parameters[0].Value = CatalogID;
			DbHelperSQL.ExecuteSql("delete WareCatalog where CatalogID=@CatalogID",parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareCatalog GetModel(string CatalogID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@CatalogID", SqlDbType.VarChar,17)};
			parameters[0].Value = CatalogID;
			DataSet ds=DbHelperSQL.Query("select CatalogID,CatalogName,ParentID,ShowOrder from WareCatalog where CatalogID=@CatalogID",parameters);
			if(ds.Tables[0].Rows.Count>0)
			{
				DataRow row=ds.Tables[0].Rows[0];
				MELSALIN.Model.WareCatalog model=new MELSALIN.Model.WareCatalog();
				model.CatalogID=ConvertObject.GetString(row["CatalogID"]);
				model.CatalogName=ConvertObject.GetString(row["CatalogName"]);
				model.ParentID=ConvertObject.GetString(row["ParentID"]);
				model.ShowOrder=ConvertObject.GetInt(row["ShowOrder"]);
				return model;
			}
			else
			{
				return null;
			}
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList(string strWhere)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select CatalogID,CatalogName,ParentID,ShowOrder ");
			strSql.Append(" FROM WareCatalog ");
			// strWhere must be non-null for Trim; blank text lists every category.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		#endregion  BasicMethod
	}
}
