/*
 * Stores and loads rows of the InsiderCardCatalog table, keyed by CardCatalogID, using
 * parameterised statements run through DbHelperSQL and mapping rows to
 * MELSALIN.Model.InsiderCardCatalog objects. Add and Update send all six columns, while Exists and
 * Delete act on a single key. Every read, single or listed, passes through the private
 * GetModel(DataRow). The class keeps no state between calls.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Common;
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:InsiderCardCatalog
	/// </summary>
	public class InsiderCardCatalog:IInsiderCardCatalog
	{
		public InsiderCardCatalog()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string CardCatalogID)
		{
			// Counts rows with this CardCatalogID; DbHelperSQL.Exists turns that count into the
			// bool returned.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from InsiderCardCatalog");
			strSql.Append(" where CardCatalogID=@CardCatalogID ");
			SqlParameter[] parameters = {
					new SqlParameter("@CardCatalogID", SqlDbType.Char,50)			};
			parameters[0].Value = CardCatalogID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.InsiderCardCatalog model)
        {
            // The caller supplies CardCatalogID along with the other five columns. Add does not
            // consult Exists first, so a repeated key is left to the table to accept or refuse.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("insert into InsiderCardCatalog(");
            strSql.Append("CardCatalogID,CatalogName,LowestIntegral,DiscountType,DiscountValue,Remark)");
            strSql.Append(" values (");
            strSql.Append("@CardCatalogID,@CatalogName,@LowestIntegral,@DiscountType,@DiscountValue,@Remark)");
            SqlParameter[] parameters = {
					new SqlParameter("@CardCatalogID", SqlDbType.Char,17),
					new SqlParameter("@CatalogName", SqlDbType.VarChar,50),
					new SqlParameter("@LowestIntegral", SqlDbType.Int,4),
					new SqlParameter("@DiscountType", SqlDbType.Char,1),
					new SqlParameter("@DiscountValue", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            // Each value goes in by index, so index n must stay paired with the n-th parameter
            // declared above.
            parameters[0].Value = model.CardCatalogID;
            parameters[1].Value = model.CatalogName;
            parameters[2].Value = model.LowestIntegral;
            parameters[3].Value = model.DiscountType;
            parameters[4].Value = model.DiscountValue;
            parameters[5].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.InsiderCardCatalog model)
        {
            // CardCatalogID appears only in the WHERE clause, so Update rewrites the five other
            // columns and never the key. An unknown key changes nothing and raises no error.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("update InsiderCardCatalog set ");
            strSql.Append("CatalogName=@CatalogName,");
            strSql.Append("LowestIntegral=@LowestIntegral,");
            strSql.Append("DiscountType=@DiscountType,");
            strSql.Append("DiscountValue=@DiscountValue,");
            strSql.Append("Remark=@Remark");
            strSql.Append(" where CardCatalogID=@CardCatalogID ");
            SqlParameter[] parameters = {
					new SqlParameter("@CatalogName", SqlDbType.VarChar,50),
					new SqlParameter("@LowestIntegral", SqlDbType.Int,4),
					new SqlParameter("@DiscountType", SqlDbType.Char,1),
					new SqlParameter("@DiscountValue", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@CardCatalogID", SqlDbType.Char,17)};
            parameters[0].Value = model.CatalogName;
            parameters[1].Value = model.LowestIntegral;
            parameters[2].Value = model.DiscountType;
            parameters[3].Value = model.DiscountValue;
            parameters[4].Value = model.Remark;
            parameters[5].Value = model.CardCatalogID;

            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string CardCatalogID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete InsiderCardCatalog ");
			strSql.Append(" where CardCatalogID=@CardCatalogID ");
			SqlParameter[] parameters = {
					new SqlParameter("@CardCatalogID", SqlDbType.Char,50)			};
			// An unknown key deletes nothing.
			parameters[0].Value = CardCatalogID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.InsiderCardCatalog GetModel(string CardCatalogID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From InsiderCardCatalog");
            strSql.Append(" where CardCatalogID=@CardCatalogID ");
            SqlParameter[] parameters = {
					new SqlParameter("@CardCatalogID", SqlDbType.Char,50)			};
            parameters[0].Value = CardCatalogID;

            MELSALIN.Model.InsiderCardCatalog model = new MELSALIN.Model.InsiderCardCatalog();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Maps only the first returned row; returns null when the key has no row.
            if (ds.Tables[0].Rows.Count > 0)
            {
                return GetModel(ds.Tables[0].Rows[0]);
            }
            else
            {
                return null;
            }
        }

		#endregion  BasicMethod

		#region  ExtensionMethod
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			// strWhere is appended verbatim after " where " and must be a full SQL condition.
			// Blank text returns the whole table, and null throws on Trim.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM InsiderCardCatalog ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
        public IList<MELSALIN.Model.InsiderCardCatalog> GetList(string strWhere)
        {
            
            // Delegates to GetDataSet and then the private GetList; no match gives an empty list,
            // not null.
            return GetList(GetDataSet(strWhere));
        }


        private IList<MELSALIN.Model.InsiderCardCatalog> GetList(DataSet ds)
        {
            List<MELSALIN.Model.InsiderCardCatalog> list = new List<MELSALIN.Model.InsiderCardCatalog>();
            // Produces one model per row, in whatever order the query returned them; the select
            // adds no ORDER BY of its own.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;
        }

		#endregion  ExtensionMethod



        private MELSALIN.Model.InsiderCardCatalog GetModel(DataRow row)
        {
            MELSALIN.Model.InsiderCardCatalog model = new MELSALIN.Model.InsiderCardCatalog();
            // Reads each column by name. LowestIntegral goes through GetInt and DiscountValue
            // through GetDecimal, matching the Int and Money parameter types used when writing;
            // DiscountType, written as a one-character Char, comes back through GetString.
            model.CardCatalogID = ConvertObject.GetString(row["CardCatalogID"]);
            model.CatalogName = ConvertObject.GetString(row["CatalogName"]);
            model.LowestIntegral = ConvertObject.GetInt(row["LowestIntegral"]);
            model.DiscountType = ConvertObject.GetString(row["DiscountType"]);
            model.DiscountValue = ConvertObject.GetDecimal(row["DiscountValue"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            return model;
        }
	}
}
