/*
 * Provides SQL Server reads and writes for the DeductSetupSingleOrder table, with one row per
 * DeductID, behind the IDeductSetupSingleOrder interface. Each public method builds a SQL string,
 * binds its values as named SqlParameters and hands both to DbHelperSQL. The class keeps no state,
 * so its methods can be called in any order. Reads go from GetModel or GetDataSet into
 * DataRowToModel, which turns each DataRow into a model object, and GetList chains these to return
 * models for a filter the caller writes.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using System.Collections.Generic;
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:DeductSetupSingleOrder
	/// </summary>
	public class DeductSetupSingleOrder:IDeductSetupSingleOrder
	{
		public DeductSetupSingleOrder()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string DeductID)
		{
			// Counts the rows whose DeductID equals the argument and returns what
			// DbHelperSQL.Exists makes of that count; the ID is sent as a parameter, never as SQL
			// text.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from DeductSetupSingleOrder");
			strSql.Append(" where DeductID=@DeductID ");
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17)			};
			parameters[0].Value = DeductID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.DeductSetupSingleOrder model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into DeductSetupSingleOrder(");
			// The column list here and the placeholder list below must name the same six fields in
			// the same order, or values land in the wrong columns.
			strSql.Append("DeductID,ShopID,MinTask,MaxTask,DeductType,DeductValue)");
			strSql.Append(" values (");
			strSql.Append("@DeductID,@ShopID,@MinTask,@MaxTask,@DeductType,@DeductValue)");
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@MinTask", SqlDbType.Money,8),
					new SqlParameter("@MaxTask", SqlDbType.Money,8),
					new SqlParameter("@DeductType", SqlDbType.Char,1),
					new SqlParameter("@DeductValue", SqlDbType.Money,8)};
			// SqlClient binds these parameters by name, so the array order only has to agree with
			// the indexes used in these assignments.
			parameters[0].Value = model.DeductID;
			parameters[1].Value = model.ShopID;
			// MinTask and MaxTask are stored exactly as given; nothing here compares them.
			parameters[2].Value = model.MinTask;
			parameters[3].Value = model.MaxTask;
			parameters[4].Value = model.DeductType;
			parameters[5].Value = model.DeductValue;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.DeductSetupSingleOrder model)
		{
			StringBuilder strSql=new StringBuilder();
			// DeductID appears only in the where clause, so Update can change every other field
			// but never the key; an ID with no matching row changes nothing.
			strSql.Append("update DeductSetupSingleOrder set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("MinTask=@MinTask,");
			strSql.Append("MaxTask=@MaxTask,");
			strSql.Append("DeductType=@DeductType,");
			strSql.Append("DeductValue=@DeductValue");
			strSql.Append(" where DeductID=@DeductID ");
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@MinTask", SqlDbType.Money,8),
					new SqlParameter("@MaxTask", SqlDbType.Money,8),
					new SqlParameter("@DeductType", SqlDbType.Char,1),
					new SqlParameter("@DeductValue", SqlDbType.Money,8)};
			parameters[0].Value = model.DeductID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.MinTask;
			parameters[3].Value = model.MaxTask;
			parameters[4].Value = model.DeductType;
			parameters[5].Value = model.DeductValue;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string DeductID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Removes the row with this DeductID; an unknown ID matches no row.
			strSql.Append("delete DeductSetupSingleOrder ");
			strSql.Append(" where DeductID=@DeductID ");
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17)			};
			parameters[0].Value = DeductID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.DeductSetupSingleOrder GetModel(string DeductID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From DeductSetupSingleOrder");
			strSql.Append(" where DeductID=@DeductID ");
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char)			};
			parameters[0].Value = DeductID;

			MELSALIN.Model.DeductSetupSingleOrder model=new MELSALIN.Model.DeductSetupSingleOrder();
			// Runs the keyed select and converts only the first returned row. When no row matches
			// it returns null, not an empty model, so callers must check for null.
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			if(ds.Tables[0].Rows.Count>0)
			{
				return DataRowToModel(ds.Tables[0].Rows[0]);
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
			strSql.Append(" FROM DeductSetupSingleOrder ");
			// strWhere is appended verbatim after "where", so it must be a complete SQL condition;
			// for example "ShopID='S1'" gives "select *  FROM DeductSetupSingleOrder  where
			// ShopID='S1'". An empty or all-blank string returns the whole table, and a null one
			// throws on Trim.
			if(strWhere.Trim()!="")
			{
                strSql.Append(" where " + strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<Model.DeductSetupSingleOrder> GetList(string strWhere)
		{      
			// Runs the filtered query, then maps its rows, so the strWhere rules of GetDataSet
			// apply here too.
			return GetList(GetDataSet(strWhere));
		}

        /// <summary>
		/// 获得数据列表
		/// </summary>
        private IList<Model.DeductSetupSingleOrder> GetList(DataSet ds)
		{
            List<Model.DeductSetupSingleOrder> list = new List<Model.DeductSetupSingleOrder>();

			// Reads only the first table of the DataSet and keeps the order of its rows; a result
			// with no rows gives an empty list rather than null.
			foreach (DataRow row in ds.Tables[0].Rows)
			{				
				list.Add(DataRowToModel(row));
			}

            return list;
		}

		/// <summary>
		/// 对象实体绑定数据
		/// </summary>
        private MELSALIN.Model.DeductSetupSingleOrder DataRowToModel(DataRow row)
		{
            MELSALIN.Model.DeductSetupSingleOrder model = new MELSALIN.Model.DeductSetupSingleOrder();
			// Columns are read by name, so the query must return all six of them; a missing column
			// makes the DataRow indexer throw.
			model.DeductID= ConvertObject.GetString(row["DeductID"]);
			model.ShopID= ConvertObject.GetString(row["ShopID"]);
			model.MinTask= ConvertObject.GetDecimal(row["MinTask"]);
			model.MaxTask= ConvertObject.GetDecimal(row["MaxTask"]);
			model.DeductType= ConvertObject.GetString(row["DeductType"]);
			model.DeductValue= ConvertObject.GetDecimal(row["DeductValue"]);
			return model;
		}

		#endregion  BasicMethod
	}
}
