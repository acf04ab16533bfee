/*
 * Moves rows of the WareCheck table to and from MELSALIN.Model.WareCheck objects through
 * DbHelperSQL. Each row is keyed by WareCheckID and holds a shop, a check date, three staff names
 * and a remark. Exists, Add, Update, Delete and GetModel send parameterized statements keyed by
 * WareCheckID, declared as VarChar(50) in every one of them. List reads use a caller-written
 * filter in GetDataSet, then the private GetList and the row-level GetModel. That way, single-row
 * and list reads map columns to properties the same way.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:WareCheck
	/// </summary>
	public class WareCheck:IWareCheck
	{
		/// <summary>
		/// Instances carry no fields, so every method builds its SQL and parameters fresh on each
		/// call.
		/// </summary>
		public WareCheck()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string WareCheckID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from WareCheck");
			strSql.Append(" where WareCheckID=@WareCheckID ");
			SqlParameter[] parameters = {
					new SqlParameter("@WareCheckID", SqlDbType.VarChar,50)			};
			parameters[0].Value = WareCheckID;

			// DbHelperSQL.Exists receives the count query, and its result is returned directly.
			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareCheck model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into WareCheck(");
			strSql.Append("WareCheckID,ShopID,WareCheckDate,DealMan,MakeBillMan,AuditMan,Remark)");
			strSql.Append(" values (");
			strSql.Append("@WareCheckID,@ShopID,@WareCheckDate,@DealMan,@MakeBillMan,@AuditMan,@Remark)");
			// WareCheckDate goes as SQL datetime, so the model's date must fall in that type's
			// range, which starts in 1753. The indexes set below must match this array.
			SqlParameter[] parameters = {
					new SqlParameter("@WareCheckID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WareCheckDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@MakeBillMan", SqlDbType.VarChar,50),
					new SqlParameter("@AuditMan", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,200)};
			parameters[0].Value = model.WareCheckID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.WareCheckDate;
			parameters[3].Value = model.DealMan;
			parameters[4].Value = model.MakeBillMan;
			parameters[5].Value = model.AuditMan;
			parameters[6].Value = model.Remark;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareCheck model)
		{
			StringBuilder strSql=new StringBuilder();
			// Every non-key column, including the date and all three names, is overwritten from
			// the model, so the model must be fully filled before the call.
			strSql.Append("update WareCheck set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("WareCheckDate=@WareCheckDate,");
			strSql.Append("DealMan=@DealMan,");
			strSql.Append("MakeBillMan=@MakeBillMan,");
			strSql.Append("AuditMan=@AuditMan,");
			strSql.Append("Remark=@Remark");
			strSql.Append(" where WareCheckID=@WareCheckID ");
			SqlParameter[] parameters = {
					new SqlParameter("@WareCheckID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WareCheckDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@MakeBillMan", SqlDbType.VarChar,50),
					new SqlParameter("@AuditMan", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,200)};
			parameters[0].Value = model.WareCheckID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.WareCheckDate;
			parameters[3].Value = model.DealMan;
			parameters[4].Value = model.MakeBillMan;
			parameters[5].Value = model.AuditMan;
			parameters[6].Value = model.Remark;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string WareCheckID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Only the row with this WareCheckID is removed; an unknown ID deletes nothing and
			// raises no error here.
			strSql.Append("delete WareCheck ");
			strSql.Append(" where WareCheckID=@WareCheckID ");
			SqlParameter[] parameters = {
					new SqlParameter("@WareCheckID", SqlDbType.VarChar,50)			};
			parameters[0].Value = WareCheckID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareCheck GetModel(string WareCheckID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from WareCheck ");
			strSql.Append(" where WareCheckID=@WareCheckID ");
			SqlParameter[] parameters = {
					new SqlParameter("@WareCheckID", SqlDbType.VarChar,50)			};
			parameters[0].Value = WareCheckID;

			MELSALIN.Model.WareCheck model=new MELSALIN.Model.WareCheck();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// When no row matches, null comes back and the caller must handle it; only the first
			// matching row is mapped.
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
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM WareCheck ");
			// A null strWhere throws on Trim, and a blank one returns every check. Otherwise the
			// text follows where as given, e.g. "ShopID='A'" returns only that shop's checks.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.WareCheck> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}
				private IList<MELSALIN.Model.WareCheck> GetList(DataSet ds)
		{
			List<MELSALIN.Model.WareCheck> list = new List<MELSALIN.Model.WareCheck>();
			// Only the first table is read, rows keep the order the query returned, and an empty
			// result yields an empty list.
			foreach (DataRow row in ds.Tables[0].Rows) 
			{
			   list.Add(GetModel(row)); 
			}
			return list;
		}

		/// <summary>
		/// 根据一行构造一个对象实体
		/// </summary>
		private MELSALIN.Model.WareCheck GetModel(DataRow row)
		{
			MELSALIN.Model.WareCheck model=new MELSALIN.Model.WareCheck();
				model.WareCheckID= ConvertObject.GetString(row["WareCheckID"]);
				model.ShopID= ConvertObject.GetString(row["ShopID"]);
				// The date goes through GetDateTime, so the model gets a date value and no string
				// to parse; any other column name not in the result set makes the indexer throw.
				model.WareCheckDate= ConvertObject.GetDateTime(row["WareCheckDate"]);
				model.DealMan= ConvertObject.GetString(row["DealMan"]);
				model.MakeBillMan= ConvertObject.GetString(row["MakeBillMan"]);
				model.AuditMan= ConvertObject.GetString(row["AuditMan"]);
				model.Remark= ConvertObject.GetString(row["Remark"]);

			return model;
		}	
		#endregion  BasicMethod
	}
}
