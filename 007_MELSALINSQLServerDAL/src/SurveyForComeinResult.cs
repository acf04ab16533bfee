/*
 * Stores and loads SurveyForComeinResult rows. Each row is keyed by a caller-supplied ID and holds
 * a shop, a survey date, a small-integer survey type and a vote name. Public methods build
 * parameterized SQL and pass it, with a positional SqlParameter array, to DbHelperSQL. Reads
 * return a DataSet, and GetList and GetModel(string) map its rows to Model.SurveyForComeinResult
 * through the private GetModel(DataRow).
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Model;
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SurveyForComeinResult
	/// </summary>
	public class SurveyForComeinResult:ISurveyForComeinResult
	{
		public SurveyForComeinResult()
		{}
		#region  BasicMethod
		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SurveyForComeinResult");
			strSql.Append(" where ID=@ID ");
			// Counts the rows with this ID; DbHelperSQL.Exists turns the count into the bool.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SurveyForComeinResult model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SurveyForComeinResult(");
			// ID is written exactly as given, so the caller must create it before Add; calling Add
			// twice with the same ID attempts a second insert, and whether it succeeds depends on
			// the table's constraints.
			strSql.Append("ID,ShopID,SurveyDate,SurveyType,VoteName)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ShopID,@SurveyDate,@SurveyType,@VoteName)");
			// SurveyType is bound as TinyInt, so the model value must lie between 0 and 255; the
			// entries here are filled by index below, so their order must match those assignments.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@SurveyDate", SqlDbType.DateTime),
					new SqlParameter("@SurveyType", SqlDbType.TinyInt,1),
					new SqlParameter("@VoteName", SqlDbType.VarChar,100)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.SurveyDate;
			parameters[3].Value = model.SurveyType;
			parameters[4].Value = model.VoteName;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SurveyForComeinResult model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SurveyForComeinResult set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("SurveyDate=@SurveyDate,");
			strSql.Append("SurveyType=@SurveyType,");
			strSql.Append("VoteName=@VoteName");
			// All columns except ID are replaced from the model; ID only picks the row, so an
			// unknown ID updates nothing.
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@SurveyDate", SqlDbType.DateTime),
					new SqlParameter("@SurveyType", SqlDbType.TinyInt,1),
					new SqlParameter("@VoteName", SqlDbType.VarChar,100)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.SurveyDate;
			parameters[3].Value = model.SurveyType;
			parameters[4].Value = model.VoteName;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Deletes by key; an ID that matches nothing removes no rows.
			strSql.Append("delete SurveyForComeinResult ");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SurveyForComeinResult GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SurveyForComeinResult");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.SurveyForComeinResult model=new MELSALIN.Model.SurveyForComeinResult();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only the first matching row is mapped; no match returns null instead of an empty
			// model.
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
			strSql.Append(" FROM SurveyForComeinResult ");
			// strWhere is appended verbatim after where; an empty or whitespace-only string
			// returns every row, and null throws at Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
        public IList<MELSALIN.Model.SurveyForComeinResult> GetList(string strWhere)
		{
			// Filters, then maps; an empty result yields an empty list.
			return GetList(GetDataSet(strWhere));
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <param name="ds">数据集</param>
        /// <returns>返回数据列表</returns>
        private IList<MELSALIN.Model.SurveyForComeinResult> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.SurveyForComeinResult> list = new List<MELSALIN.Model.SurveyForComeinResult>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                list.Add(GetModel(dr));
            }
            return list;
        }

        /// <summary>
        /// 填充对象实体
        /// </summary>
        private MELSALIN.Model.SurveyForComeinResult GetModel(DataRow row)
        {
            MELSALIN.Model.SurveyForComeinResult model = new MELSALIN.Model.SurveyForComeinResult();
            // Each column is read by name from the select * row; SurveyType goes through Getbyte
            // to fit the TinyInt column, and SurveyDate goes through GetDateTime.
            model.ID = ConvertObject.GetString(row["ID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.SurveyDate = ConvertObject.GetDateTime(row["SurveyDate"]);
            model.SurveyType = ConvertObject.Getbyte(row["SurveyType"]);
            model.VoteName = ConvertObject.GetString(row["VoteName"]);
            return model;
        }
		#endregion  BasicMethod
	}
}
