/*
 * Stores and loads SurveyForEmployeeResult rows, each tied to a ShopID, and maps them to
 * MELSALIN.Model.SurveyForEmployeeResult through DbHelperSQL. Exists, Add, Update, Delete and
 * GetModel all key on the 17-character ID. GetList runs GetDataSet and then maps each row with the
 * private row-level GetModel. No state is shared between calls.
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
	/// 数据访问类:SurveyForEmployeeResult
	/// </summary>
	public class SurveyForEmployeeResult:ISurveyForEmployeeResult
	{
		/// <summary>
		/// Has no fields; each method builds its own command per call.
		/// </summary>
		public SurveyForEmployeeResult()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// ID is bound as Char(17); DbHelperSQL.Exists evaluates the count and supplies the
			// bool returned.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SurveyForEmployeeResult");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SurveyForEmployeeResult model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SurveyForEmployeeResult(");
			// The six columns must stay in the same order as the placeholders below, because each
			// column takes the value at the same position.
			strSql.Append("ID,ShopID,EmployeeName,EmployeeType,SurveyDate,DataDescID)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ShopID,@EmployeeName,@EmployeeType,@SurveyDate,@DataDescID)");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@EmployeeName", SqlDbType.VarChar,50),
					new SqlParameter("@EmployeeType", SqlDbType.Int,4),
					new SqlParameter("@SurveyDate", SqlDbType.DateTime),
					new SqlParameter("@DataDescID", SqlDbType.Int,4)};
			// Indexes 0 to 5 match the parameter array order above; a new column must be added to
			// both the array and these assignments.
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.EmployeeName;
			parameters[3].Value = model.EmployeeType;
			parameters[4].Value = model.SurveyDate;
			parameters[5].Value = model.DataDescID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SurveyForEmployeeResult model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SurveyForEmployeeResult set ");
			// All non-key columns, including ShopID, are overwritten from the model; ID only
			// selects the row and cannot be changed here.
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("EmployeeName=@EmployeeName,");
			strSql.Append("EmployeeType=@EmployeeType,");
			strSql.Append("SurveyDate=@SurveyDate,");
			strSql.Append("DataDescID=@DataDescID");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@EmployeeName", SqlDbType.VarChar,50),
					new SqlParameter("@EmployeeType", SqlDbType.Int,4),
					new SqlParameter("@SurveyDate", SqlDbType.DateTime),
					new SqlParameter("@DataDescID", SqlDbType.Int,4)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.EmployeeName;
			parameters[3].Value = model.EmployeeType;
			parameters[4].Value = model.SurveyDate;
			parameters[5].Value = model.DataDescID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete SurveyForEmployeeResult ");
			// Deletes by ID, so at most the rows matching that one key are removed; the method
			// does not report a count.
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SurveyForEmployeeResult GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SurveyForEmployeeResult");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.SurveyForEmployeeResult model=new MELSALIN.Model.SurveyForEmployeeResult();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only the first row is mapped; no match returns null, not an empty model.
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
			strSql.Append(" FROM SurveyForEmployeeResult ");
			// An empty or whitespace-only strWhere returns every survey row, and a null strWhere
			// throws on Trim; other text follows where as given.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>

		public IList<MELSALIN.Model.SurveyForEmployeeResult> GetList(string strWhere)
		{
			// Runs GetDataSet, then converts the DataSet with the private overload.
			return GetList(GetDataSet(strWhere));
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		private IList<MELSALIN.Model.SurveyForEmployeeResult> GetList(DataSet ds)
		{
			// Yields an empty list when no rows are returned.
			IList<MELSALIN.Model.SurveyForEmployeeResult> listModel = new List<MELSALIN.Model.SurveyForEmployeeResult>();
            foreach(DataRow dr in ds.Tables[0].Rows)
			{
				listModel.Add(GetModel(dr));
			}
				return listModel;
		}
		MELSALIN.Model.SurveyForEmployeeResult GetModel(DataRow row)
		{
			MELSALIN.Model.SurveyForEmployeeResult model = new MELSALIN.Model.SurveyForEmployeeResult();
			model.ID=ConvertObject.GetString(row["ID"]);
			model.ShopID=ConvertObject.GetString(row["ShopID"]);
			model.EmployeeName=ConvertObject.GetString(row["EmployeeName"]);
			// EmployeeType and DataDescID are read with GetInt, matching their Int parameters in
			// Add and Update, and SurveyDate is read with GetDateTime.
			model.EmployeeType=ConvertObject.GetInt(row["EmployeeType"]);
			model.SurveyDate=ConvertObject.GetDateTime(row["SurveyDate"]);
			model.DataDescID=ConvertObject.GetInt(row["DataDescID"]);
			
			return model;
		}
		#endregion  BasicMethod
	}
}
