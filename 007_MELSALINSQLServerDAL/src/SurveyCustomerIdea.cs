/*
 * Stores and reads rows of the SurveyCustomerIdea table, each identified by ID and holding a shop,
 * a survey date and free text sent in a VarChar parameter of size 1000. Writes build a
 * parameterized SQL statement, fill the parameters by index from the model and pass them to
 * DbHelperSQL.ExecuteSql. Reads run a select and convert each returned row through the private
 * GetModel(DataRow). That happens either singly via GetModel(string) or as a list via
 * GetList(string) and GetDataSet. Nothing is cached between calls.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;//Please add references
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SurveyCustomerIdea
	/// </summary>
	public class SurveyCustomerIdea:ISurveyCustomerIdea
	{
		public SurveyCustomerIdea()
		{}
		#region  BasicMethod



		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// Counts the rows with this ID, and DbHelperSQL.Exists turns that query into the
			// result.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SurveyCustomerIdea");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.SurveyCustomerIdea model)
		{
			// The four columns and the four values appear in matching order; keep them aligned
			// with the parameter array when adding a field.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SurveyCustomerIdea(");
			strSql.Append("ID,ShopID,SurveyDate,CustomerIdea)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ShopID,@SurveyDate,@CustomerIdea)");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@SurveyDate", SqlDbType.DateTime),
					new SqlParameter("@CustomerIdea", SqlDbType.VarChar,1000)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.SurveyDate;
			parameters[3].Value = model.CustomerIdea;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.SurveyCustomerIdea model)
		{
			// Replaces ShopID, SurveyDate and CustomerIdea of the row whose ID matches; ID is only
			// the lookup key and is never changed.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SurveyCustomerIdea set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("SurveyDate=@SurveyDate,");
			strSql.Append("CustomerIdea=@CustomerIdea");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@SurveyDate", SqlDbType.DateTime),
					new SqlParameter("@CustomerIdea", SqlDbType.VarChar,1000),
					new SqlParameter("@ID", SqlDbType.Char,17)};
			parameters[0].Value = model.ShopID;
			parameters[1].Value = model.SurveyDate;
			parameters[2].Value = model.CustomerIdea;
			// ID sits at index 3, last, matching its place in the array; SqlClient binds by name,
			// so only the agreement between each index and its parameter matters here.
			parameters[3].Value = model.ID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
		}

		public void Delete(string ID)
		{
			// Removes the row with this ID; if no row matches, nothing changes.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete SurveyCustomerIdea ");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
		}
		public MELSALIN.Model.SurveyCustomerIdea GetModel(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SurveyCustomerIdea");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

            MELSALIN.Model.SurveyCustomerIdea model = new MELSALIN.Model.SurveyCustomerIdea();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Returns null when nothing matches; otherwise only the first returned row is mapped.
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
		/// A blank strWhere returns every row, and any other text is appended after "where"
		/// unchanged; for example, "ShopID='S01'" keeps only that shop's rows. strWhere must not be
		/// null since Trim is called on it.
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM SurveyCustomerIdea ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}
		public IList<MELSALIN.Model.SurveyCustomerIdea> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}
		
	    /// <summary>
	    /// Builds the list in the order of the first table's rows, and an empty result gives an
	    /// empty list.
	    /// </summary>
	    private IList<MELSALIN.Model.SurveyCustomerIdea> GetList(DataSet ds)
		{
			List<MELSALIN.Model.SurveyCustomerIdea> list = new List<MELSALIN.Model.SurveyCustomerIdea>();
			foreach (DataRow row in ds.Tables[0].Rows)
                list.Add(GetModel(row));
			return list;
		}

        #endregion

        /// <summary>
        /// Fills the model column by column through Common.ConvertObject, reading SurveyDate with
        /// GetDateTime and the other three columns with GetString.
        /// </summary>
        private MELSALIN.Model.SurveyCustomerIdea GetModel(DataRow row)
        {
            MELSALIN.Model.SurveyCustomerIdea model = new MELSALIN.Model.SurveyCustomerIdea();
            model.ID = Common.ConvertObject.GetString(row["ID"]);
            model.ShopID = Common.ConvertObject.GetString(row["ShopID"]);
            model.SurveyDate = Common.ConvertObject.GetDateTime(row["SurveyDate"]);
            model.CustomerIdea = Common.ConvertObject.GetString(row["CustomerIdea"]);
            return model;
        }
    }
}
