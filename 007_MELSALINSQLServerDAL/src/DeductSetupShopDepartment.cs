/*
 * Reads and writes rows of the DeductSetupShopDepartment table. Each row is keyed by DeductID and
 * holds a shop, a headship type, a MinTask–MaxTask range, a deduct type and a deduct value. Every
 * method builds its SQL text, binds typed SqlParameters and hands execution to DbHelperSQL, and no
 * state is kept between calls. Reads flow from a DataSet through the private GetList(DataSet) and
 * GetModel(DataRow), which turn each returned row into a model object.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Collections;
using System.Data.SqlClient;
using System.Text;
using System.Data.Common;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;		
using MELSALIN.Model;
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:DeductSetupShopDepartment
	/// </summary>
	public class DeductSetupShopDepartment:IDeductSetupShopDepartment
	{
		public DeductSetupShopDepartment()
		{}


		#region  BasicMethod
		/// <summary>
		/// 表是否存在该记录
		/// </summary>        
		public bool Exists(string DeductID)
		{
			// Counts the rows carrying the given key and leaves DbHelperSQL.Exists to turn that
			// count into the returned bool.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from DeductSetupShopDepartment");
			strSql.Append(" where DeductID=@DeductID ");
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17)			};
			parameters[0].Value = DeductID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.DeductSetupShopDepartment model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into DeductSetupShopDepartment(");
			strSql.Append("DeductID,ShopID,HeadshipType,MinTask,MaxTask,DeductType,DeductValue)");
			strSql.Append(" values (");
			strSql.Append("@DeductID,@ShopID,@HeadshipType,@MinTask,@MaxTask,@DeductType,@DeductValue)");
			// Values are bound below by array index, so each index must keep lining up with the
			// parameter declared at that position; the SQL text itself matches parameters by name,
			// not by position.
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@HeadshipType", SqlDbType.Char,1),
					new SqlParameter("@MinTask", SqlDbType.Money,8),
					new SqlParameter("@MaxTask", SqlDbType.Money,8),
					new SqlParameter("@DeductType", SqlDbType.Char,1),
					new SqlParameter("@DeductValue", SqlDbType.Money,8)};
			parameters[0].Value = model.DeductID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.HeadshipType;
			parameters[3].Value = model.MinTask;
			parameters[4].Value = model.MaxTask;
			parameters[5].Value = model.DeductType;
			parameters[6].Value = model.DeductValue;

			// The helper's result is not read, so a caller gets no affected-row count back from
			// this method.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.DeductSetupShopDepartment model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update DeductSetupShopDepartment set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("HeadshipType=@HeadshipType,");
			strSql.Append("MinTask=@MinTask,");
			strSql.Append("MaxTask=@MaxTask,");
			strSql.Append("DeductType=@DeductType,");
			strSql.Append("DeductValue=@DeductValue");
			strSql.Append(" where DeductID=@DeductID ");
			// @DeductID is declared first although it comes last in the SQL; binding is by name,
			// so this works as long as index 0 keeps receiving model.DeductID. DeductID only
			// appears in the where clause, so this method cannot change a row's key.
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@HeadshipType", SqlDbType.Char,1),
					new SqlParameter("@MinTask", SqlDbType.Money,8),
					new SqlParameter("@MaxTask", SqlDbType.Money,8),
					new SqlParameter("@DeductType", SqlDbType.Char,1),
					new SqlParameter("@DeductValue", SqlDbType.Money,8)};
			parameters[0].Value = model.DeductID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.HeadshipType;
			parameters[3].Value = model.MinTask;
			parameters[4].Value = model.MaxTask;
			parameters[5].Value = model.DeductType;
			parameters[6].Value = model.DeductValue;

			// A DeductID with no matching row updates nothing, and this code raises no error for
			// it.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string DeductID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete DeductSetupShopDepartment ");
			strSql.Append(" where DeductID=@DeductID ");
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17)			};
			parameters[0].Value = DeductID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.DeductSetupShopDepartment GetModel(string DeductID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From DeductSetupShopDepartment");
			strSql.Append(" where DeductID=@DeductID ");
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char)			};
			parameters[0].Value = DeductID;

			MELSALIN.Model.DeductSetupShopDepartment model=new MELSALIN.Model.DeductSetupShopDepartment();
			// Only the first returned row is mapped; when nothing matches, null is returned rather
			// than an empty model.
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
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
			strSql.Append(" FROM DeductSetupShopDepartment ");
			// strWhere is appended verbatim after "where", so it must be valid SQL for this table.
			// An empty or whitespace-only string returns every row, and a null string throws at
			// Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		public IList<MELSALIN.Model.DeductSetupShopDepartment> GetList(string strWhere)
		{
			// Chains GetDataSet and the private GetList(DataSet), so the same where-clause rules
			// apply; no matching rows gives an empty list, not null.
			return GetList(GetDataSet(strWhere));
		}
		private IList<MELSALIN.Model.DeductSetupShopDepartment> GetList(DataSet ds)
		{
			
			List<MELSALIN.Model.DeductSetupShopDepartment> items = new List<MELSALIN.Model.DeductSetupShopDepartment>();
			foreach (DataRow row in ds.Tables[0].Rows)
			{
				items.Add(GetModel(row));
			}
			return items;
		}

		#endregion  BasicMethod

		#region 对象生成
		private MELSALIN.Model.DeductSetupShopDepartment GetModel(DataRow row)
		{
            // Columns are read by name, so a result that lacks one of these seven makes the
            // DataRow indexer throw. ConvertObject converts each cell to the property's string or
            // decimal type.
            MELSALIN.Model.DeductSetupShopDepartment model = new MELSALIN.Model.DeductSetupShopDepartment();
            model.DeductID = ConvertObject.GetString(row["DeductID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.HeadshipType = ConvertObject.GetString(row["HeadshipType"]);
            model.MinTask = ConvertObject.GetDecimal(row["MinTask"]);
            model.MaxTask = ConvertObject.GetDecimal(row["MaxTask"]);
            model.DeductType = ConvertObject.GetString(row["DeductType"]);
            model.DeductValue = ConvertObject.GetDecimal(row["DeductValue"]);
			return model;	
		}
		#endregion
	}
}
