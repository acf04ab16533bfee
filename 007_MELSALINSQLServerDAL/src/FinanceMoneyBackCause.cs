/*
 * Reads and writes rows of the FinanceMoneyBackCause table, keyed by CauseID, through the
 * DbHelperSQL helper, and maps them to and from MELSALIN.Model.FinanceMoneyBackCause objects.
 * Single-row operations pass the key and column values as typed SqlParameters, while GetDataSet
 * appends filter text written by the caller. GetModel by key and GetList both send each returned
 * DataRow through the private GetModel(DataRow), so a column change must be made in Add, Update
 * and that mapper together.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;//Please add references
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:FinanceMoneyBackCause
	/// </summary>
	public class FinanceMoneyBackCause:IFinanceMoneyBackCause
	{
		public FinanceMoneyBackCause()
		{}
      

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string CauseID)
		{
			StringBuilder strSql=new StringBuilder();
			// The count query and the typed key parameter go to DbHelperSQL.Exists, and that
			// helper produces the boolean returned here.
			strSql.Append("select count(1) from FinanceMoneyBackCause");
			strSql.Append(" where CauseID=@CauseID ");
			SqlParameter[] parameters = {
					new SqlParameter("@CauseID", SqlDbType.Char,17)			};
			parameters[0].Value = CauseID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.FinanceMoneyBackCause model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into FinanceMoneyBackCause(");
			// All three columns are written, so the model must carry the CauseID key as well as
			// ShopID and the cause text.
			strSql.Append("CauseID,ShopID,MoneyOutCause)");
			strSql.Append(" values (");
			strSql.Append("@CauseID,@ShopID,@MoneyOutCause)");
			SqlParameter[] parameters = {
					new SqlParameter("@CauseID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyOutCause", SqlDbType.VarChar,100)};
			parameters[0].Value = model.CauseID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.MoneyOutCause;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.FinanceMoneyBackCause model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update FinanceMoneyBackCause set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("MoneyOutCause=@MoneyOutCause");
			// Both non-key columns are overwritten from the model, so a model field left unset
			// replaces the stored value, and CauseID only selects the row and is never changed.
			strSql.Append(" where CauseID=@CauseID ");
			SqlParameter[] parameters = {
					new SqlParameter("@CauseID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyOutCause", SqlDbType.VarChar,100)};
			// Values are assigned by array index, so index 0 stays @CauseID even though it appears
			// last in the SQL text, and the names bind the values to the statement.
			parameters[0].Value = model.CauseID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.MoneyOutCause;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string CauseID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete FinanceMoneyBackCause ");
			strSql.Append(" where CauseID=@CauseID ");
			SqlParameter[] parameters = {
					new SqlParameter("@CauseID", SqlDbType.Char,17)			};
			parameters[0].Value = CauseID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.FinanceMoneyBackCause GetModel(string CauseID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From FinanceMoneyBackCause");
			strSql.Append(" where CauseID=@CauseID ");
			SqlParameter[] parameters = {
					new SqlParameter("@CauseID", SqlDbType.Char)			};
			parameters[0].Value = CauseID;

			// Only the first returned row is mapped, and when no row matches the method returns
			// null rather than throwing.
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
			strSql.Append(" FROM FinanceMoneyBackCause ");
			// strWhere must not be null because Trim would throw, and blank or whitespace-only
			// text adds no filter, so every row is returned.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}



		 public IList<MELSALIN.Model.FinanceMoneyBackCause> GetList(string strWhere)
		{
			DataSet ds=this.GetDataSet(strWhere);
			return GetList(ds);
		}

		private IList <MELSALIN.Model.FinanceMoneyBackCause> GetList(DataSet ds)
		{
			List<MELSALIN.Model.FinanceMoneyBackCause> list=new List<MELSALIN.Model.FinanceMoneyBackCause>();
		foreach (DataRow row in ds.Tables[0].Rows)
			{
				list.Add(GetModel(row));
			}
			return list;
		}
        /// <summary>
        /// This mapper is shared by GetModel(string) and GetList, and it reads columns by name, so
        /// a renamed column fails here when the row is read.
        /// </summary>
        private MELSALIN.Model.FinanceMoneyBackCause GetModel(DataRow row)
		{
			MELSALIN.Model.FinanceMoneyBackCause model=new MELSALIN.Model.FinanceMoneyBackCause();

			model.CauseID=ConvertObject.GetString(row["CauseID"]);
			model.ShopID=ConvertObject.GetString(row["ShopID"]);
			model.MoneyOutCause=ConvertObject.GetString(row["MoneyOutCause"]);
			return model;
		}
		#region  ExtensionMethod

		#endregion
	}
}
