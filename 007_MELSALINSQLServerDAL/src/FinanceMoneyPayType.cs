/*
 * Stores and loads FinanceMoneyPayType rows in SQL Server for the IFinanceMoneyPayType contract;
 * each row is keyed by TypeID and carries ShopID and PayTypeName. Writes and key lookups send
 * parameterised SQL through DbHelperSQL. List reads pass the caller's filter text through
 * GetDataSet, then the private GetList and DataRowToModel turn the rows into model objects. No
 * fields are kept, so each call stands on its own.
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
	/// 数据访问类:FinanceMoneyPayType
	/// </summary>
	public class FinanceMoneyPayType:IFinanceMoneyPayType
	{
		public FinanceMoneyPayType()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string TypeID)
		{
			// Builds a count of the rows with this TypeID and returns what DbHelperSQL.Exists
			// makes of it.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from FinanceMoneyPayType");
			strSql.Append(" where TypeID=@TypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@TypeID", SqlDbType.Char,17)			};
			parameters[0].Value = TypeID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.FinanceMoneyPayType model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into FinanceMoneyPayType(");
			// Three columns and three placeholders, kept in matching order; whether a duplicate
			// TypeID is accepted is left to the database.
			strSql.Append("TypeID,ShopID,PayTypeName)");
			strSql.Append(" values (");
			strSql.Append("@TypeID,@ShopID,@PayTypeName)");
			SqlParameter[] parameters = {
					new SqlParameter("@TypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@PayTypeName", SqlDbType.VarChar,50)};
			parameters[0].Value = model.TypeID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.PayTypeName;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.FinanceMoneyPayType model)
		{
			StringBuilder strSql=new StringBuilder();
			// TypeID serves only to select the row, so Update cannot change the key itself; ShopID
			// and PayTypeName are both overwritten from the model.
			strSql.Append("update FinanceMoneyPayType set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("PayTypeName=@PayTypeName");
			strSql.Append(" where TypeID=@TypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@TypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@PayTypeName", SqlDbType.VarChar,50)};
			parameters[0].Value = model.TypeID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.PayTypeName;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string TypeID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Deletes by TypeID only; other pay types of the same shop are not touched.
			strSql.Append("delete FinanceMoneyPayType ");
			strSql.Append(" where TypeID=@TypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@TypeID", SqlDbType.Char,17)			};
			parameters[0].Value = TypeID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.FinanceMoneyPayType GetModel(string TypeID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From FinanceMoneyPayType");
			strSql.Append(" where TypeID=@TypeID ");
			SqlParameter[] parameters = {
					new SqlParameter("@TypeID", SqlDbType.Char)			};
			parameters[0].Value = TypeID;

			MELSALIN.Model.FinanceMoneyPayType model=new MELSALIN.Model.FinanceMoneyPayType();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// When a row is found, the first row is mapped through DataRowToModel; when none is
			// found, the method returns null.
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
			strSql.Append(" FROM FinanceMoneyPayType ");
			// The filter is raw SQL placed after "where". Blank text selects every pay type, and a
			// null filter throws when Trim is called.
			if(strWhere.Trim()!="")
			{
                strSql.Append(" where " + strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
        public IList<Model.FinanceMoneyPayType> GetList(string strWhere)
		{      
			return GetList(GetDataSet(strWhere));
		}

        /// <summary>
		/// 获得数据列表
		/// </summary>
        private IList<Model.FinanceMoneyPayType> GetList(DataSet ds)
		{
            List<Model.FinanceMoneyPayType> list = new List<Model.FinanceMoneyPayType>();

			// Produces one model per row of the first table, in the order of the result.
			foreach (DataRow row in ds.Tables[0].Rows)
			{				
				list.Add(DataRowToModel(row));
			}

            return list;
		}

		/// <summary>
		/// 对象实体绑定数据
		/// </summary>
        private MELSALIN.Model.FinanceMoneyPayType DataRowToModel(DataRow row)
		{
            MELSALIN.Model.FinanceMoneyPayType model = new MELSALIN.Model.FinanceMoneyPayType();
			// The row needs TypeID, ShopID and PayTypeName columns; select * supplies them as long
			// as the table has those columns, and a missing one makes the indexer throw.
			model.TypeID= ConvertObject.GetString(row["TypeID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.PayTypeName = ConvertObject.GetString(row["PayTypeName"]);
			return model;
		}

		#endregion  BasicMethod
	}
}
