/*
 * Moves rows of the SuiteOrderChooseDetail table to and from MELSALIN.Model.SuiteOrderChooseDetail
 * objects through DbHelperSQL. Exists, Update and GetModel find one row by ID, but Delete removes
 * by ServiceID, so one call can clear many detail rows together. Reads go through GetDataSet,
 * which takes a raw filter string, then the private GetList and the row-level GetModel. Because of
 * that, every list and single-row read shares one column-to-property mapping.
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
	/// 数据访问类:SuiteOrderChooseDetail
	/// </summary>
	public class SuiteOrderChooseDetail:ISuiteOrderChooseDetail
	{
		/// <summary>
		/// There are no fields, so instances hold no state and each method builds its own command.
		/// </summary>
		public SuiteOrderChooseDetail()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteOrderChooseDetail");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,50)			};
			parameters[0].Value = ID;

			// The count query is handed to DbHelperSQL.Exists, and its result is returned as is.
			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderChooseDetail model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrderChooseDetail(");
			strSql.Append("ID,ServiceID,PhotoName,UseWhere,EditClaim,Inf1)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ServiceID,@PhotoName,@UseWhere,@EditClaim,@Inf1)");
			// Named binding means this array order does not have to follow the column list, but
			// indexes 0 to 5 below must line up with it.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@PhotoName", SqlDbType.VarChar,100),
					new SqlParameter("@UseWhere", SqlDbType.VarChar,100),
					new SqlParameter("@EditClaim", SqlDbType.VarChar,1000),
					new SqlParameter("@Inf1", SqlDbType.Char,17)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ServiceID;
			parameters[2].Value = model.PhotoName;
			parameters[3].Value = model.UseWhere;
			parameters[4].Value = model.EditClaim;
			parameters[5].Value = model.Inf1;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderChooseDetail model)
		{
			StringBuilder strSql=new StringBuilder();
			// All five non-key columns are written from the model on every call, so any property
			// left unset in the model replaces what is stored.
			strSql.Append("update SuiteOrderChooseDetail set ");
			strSql.Append("ServiceID=@ServiceID,");
			strSql.Append("PhotoName=@PhotoName,");
			strSql.Append("UseWhere=@UseWhere,");
			strSql.Append("EditClaim=@EditClaim,");
			strSql.Append("Inf1=@Inf1");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@PhotoName", SqlDbType.VarChar,100),
					new SqlParameter("@UseWhere", SqlDbType.VarChar,100),
					new SqlParameter("@EditClaim", SqlDbType.VarChar,1000),
					new SqlParameter("@Inf1", SqlDbType.Char,17)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ServiceID;
			parameters[2].Value = model.PhotoName;
			parameters[3].Value = model.UseWhere;
			parameters[4].Value = model.EditClaim;
			parameters[5].Value = model.Inf1;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete SuiteOrderChooseDetail ");
			// This key is ServiceID, not ID: every row sharing the ServiceID is deleted, and an
			// unknown ServiceID deletes nothing.
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderChooseDetail GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SuiteOrderChooseDetail");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.SuiteOrderChooseDetail model=new MELSALIN.Model.SuiteOrderChooseDetail();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// An unmatched ID returns null, so callers must test the result; extra matches past
			// the first are ignored.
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
			strSql.Append(" FROM SuiteOrderChooseDetail ");
			// A null strWhere throws on Trim; an empty or blank one returns the whole table;
			// anything else follows where as written, e.g. "ServiceID='S1'" limits the rows to
			// that ServiceID.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrderChooseDetail> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}
				private IList<MELSALIN.Model.SuiteOrderChooseDetail> GetList(DataSet ds)
		{
			List<MELSALIN.Model.SuiteOrderChooseDetail> list = new List<MELSALIN.Model.SuiteOrderChooseDetail>();
			// Each row of the first table becomes one model in query order, and an empty table
			// gives an empty list.
			foreach (DataRow row in ds.Tables[0].Rows) 
			{
			   list.Add(GetModel(row)); 
			}
			return list;
		}

		/// <summary>
		/// 根据一行构造一个对象实体
		/// </summary>
		private MELSALIN.Model.SuiteOrderChooseDetail GetModel(DataRow row)
		{
			MELSALIN.Model.SuiteOrderChooseDetail model=new MELSALIN.Model.SuiteOrderChooseDetail();
				// Each column is read by name, so a renamed or missing column makes the indexer
				// throw before the model is returned.
				model.ID= ConvertObject.GetString(row["ID"]);
				model.ServiceID= ConvertObject.GetString(row["ServiceID"]);
				model.PhotoName= ConvertObject.GetString(row["PhotoName"]);
				model.UseWhere= ConvertObject.GetString(row["UseWhere"]);
				model.EditClaim= ConvertObject.GetString(row["EditClaim"]);
				model.Inf1= ConvertObject.GetString(row["Inf1"]);

			return model;
		}	
		#endregion  BasicMethod
	}
}
