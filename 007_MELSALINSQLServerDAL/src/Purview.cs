/*
 * Handles the Purview table, whose rows are a four-character PurviewID key and a Remark, through
 * parameterised SQL run by DbHelperSQL. The methods are independent and keep no state between
 * calls. Reads go through the private GetModel(DataRow), which builds MELSALIN.Model.Purview
 * objects both for the single-key lookup and, via the private GetList(DataSet), for every row of a
 * filtered list.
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
	/// 数据访问类:Purview
	/// </summary>
	public class Purview:IPurview
	{
		public Purview()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string PurviewID)
		{
			// Returns DbHelperSQL.Exists's answer for a count of rows with this PurviewID; the key
			// is sent as Char of 4, the same width used in Add, Update, Delete and GetModel.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from Purview");
			strSql.Append(" where PurviewID=@PurviewID ");
			SqlParameter[] parameters = {
					new SqlParameter("@PurviewID", SqlDbType.Char,4)			};
			parameters[0].Value = PurviewID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Purview model)
		{
			// Inserts the key and Remark in one statement; no Exists check is made first.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into Purview(");
			strSql.Append("PurviewID,Remark)");
			strSql.Append(" values (");
			strSql.Append("@PurviewID,@Remark)");
			SqlParameter[] parameters = {
					new SqlParameter("@PurviewID", SqlDbType.Char,4),
					new SqlParameter("@Remark", SqlDbType.VarChar,50)};
			parameters[0].Value = model.PurviewID;
			parameters[1].Value = model.Remark;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Purview model)
		{
			// Remark is the only non-key column, so it is all an update can change; a PurviewID
			// with no row leaves the table unchanged.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update Purview set ");
			strSql.Append("Remark=@Remark");
			strSql.Append(" where PurviewID=@PurviewID ");
			SqlParameter[] parameters = {
					new SqlParameter("@PurviewID", SqlDbType.Char,4),
					new SqlParameter("@Remark", SqlDbType.VarChar,50)};
			parameters[0].Value = model.PurviewID;
			parameters[1].Value = model.Remark;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string PurviewID)
		{
			
			// Removes the row with this PurviewID; an absent key deletes nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete Purview ");
			strSql.Append(" where PurviewID=@PurviewID ");
			SqlParameter[] parameters = {
					new SqlParameter("@PurviewID", SqlDbType.Char,4)			};
			parameters[0].Value = PurviewID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Purview GetModel(string PurviewID)
		{
			
			// Returns the first matching row as a model, or null when the key is absent, so
			// callers must check before use.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from Purview ");
			strSql.Append(" where PurviewID=@PurviewID ");
			SqlParameter[] parameters = {
					new SqlParameter("@PurviewID", SqlDbType.Char,4)			};
			parameters[0].Value = PurviewID;

			MELSALIN.Model.Purview model=new MELSALIN.Model.Purview();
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
			// A blank strWhere returns every row; other text is appended after WHERE as it stands,
			// e.g. Remark<>'' gives "... where Remark<>''". A null strWhere throws at Trim.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM Purview ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}
          /// <summary>
          /// Combines GetDataSet and the DataSet overload; an empty result yields an empty list
          /// rather than null.
          /// </summary>
          public IList<MELSALIN.Model.Purview> GetList(string strWhere)
        {
            DataSet ds = GetDataSet(strWhere);
            return GetList(ds);
        }

        private IList<MELSALIN.Model.Purview> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.Purview> modelList = new List<MELSALIN.Model.Purview>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                MELSALIN.Model.Purview model = GetModel(dr);
                modelList.Add(model);
            }
            return modelList;
        }

        /// <summary>
        /// Copies both columns by name through ConvertObject.GetString; a column missing from the
        /// result makes the DataRow indexer throw ArgumentException.
        /// </summary>
        private MELSALIN.Model.Purview GetModel(DataRow row)
        {
            MELSALIN.Model.Purview model = new MELSALIN.Model.Purview();
            model.PurviewID = MELSALIN.Common.ConvertObject.GetString(row["PurviewID"]);
            model.Remark = MELSALIN.Common.ConvertObject.GetString(row["Remark"]);
            return model;
        }
		#endregion  BasicMethod
	}
}
