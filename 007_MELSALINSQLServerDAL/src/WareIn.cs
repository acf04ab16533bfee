/*
 * Handles the WareIn table on SQL Server through DbHelperSQL: an existence check, insert, update,
 * delete and single-row read keyed by WareInID, plus filtered listing. Each keyed call builds its
 * SQL in a StringBuilder and binds values as SqlParameter objects, while GetDataSet appends the
 * caller's condition text. Reads flow from GetList(string) through GetDataSet to the private
 * GetList and the private GetModel(DataRow), which turns a row into the WareIn model. Nothing is
 * kept between calls.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Model;
using MELSALIN.Common;
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:WareIn
	/// </summary>
	public class WareIn:IWareIn
	{
		/// <summary>
		/// Holds no fields, so one instance serves any sequence of calls.
		/// </summary>
		public WareIn()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string WareInID)
		{
			// Counts rows with this WareInID and returns the boolean that DbHelperSQL.Exists
			// produces from that count query.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from WareIn");
			strSql.Append(" where WareInID=@WareInID ");
			SqlParameter[] parameters = {
					new SqlParameter("@WareInID", SqlDbType.VarChar,50)			};
			parameters[0].Value = WareInID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareIn model)
		{
			// Inserts seven columns. WareInDate is bound as DateTime, so the model's date is sent
			// as a typed value rather than as text.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into WareIn(");
			strSql.Append("WareInID,ShopID,WareInDate,DealMan,MakeBillMan,AuditMan,Remark)");
			strSql.Append(" values (");
			strSql.Append("@WareInID,@ShopID,@WareInDate,@DealMan,@MakeBillMan,@AuditMan,@Remark)");
			SqlParameter[] parameters = {
					new SqlParameter("@WareInID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WareInDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@MakeBillMan", SqlDbType.VarChar,50),
					new SqlParameter("@AuditMan", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,200)};
			// Assignments follow the declaration order above: index 2 is @WareInDate and index 6
			// is @Remark, which is declared with size 200.
			parameters[0].Value = model.WareInID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.WareInDate;
			parameters[3].Value = model.DealMan;
			parameters[4].Value = model.MakeBillMan;
			parameters[5].Value = model.AuditMan;
			parameters[6].Value = model.Remark;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareIn model)
		{
			// Overwrites every non-key column of the row whose WareInID matches; unset model
			// fields replace the stored values.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update WareIn set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("WareInDate=@WareInDate,");
			strSql.Append("DealMan=@DealMan,");
			strSql.Append("MakeBillMan=@MakeBillMan,");
			strSql.Append("AuditMan=@AuditMan,");
			strSql.Append("Remark=@Remark");
			strSql.Append(" where WareInID=@WareInID ");
			// @WareInID is declared last so that index 6 below supplies the WHERE key; binding is
			// by name, but the assignments are by position.
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WareInDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@MakeBillMan", SqlDbType.VarChar,50),
					new SqlParameter("@AuditMan", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
					new SqlParameter("@WareInID", SqlDbType.VarChar,50)};
			parameters[0].Value = model.ShopID;
			parameters[1].Value = model.WareInDate;
			parameters[2].Value = model.DealMan;
			parameters[3].Value = model.MakeBillMan;
			parameters[4].Value = model.AuditMan;
			parameters[5].Value = model.Remark;
			parameters[6].Value = model.WareInID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string WareInID)
		{
			
			// Removes rows with this WareInID; no match deletes nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete WareIn ");
			strSql.Append(" where WareInID=@WareInID ");
			SqlParameter[] parameters = {
					new SqlParameter("@WareInID", SqlDbType.VarChar,50)			};
			parameters[0].Value = WareInID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareIn GetModel(string WareInID)
		{
			
			// Returns the first matching row mapped to a model, or null when the WareInID is not
			// found.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from WareIn ");
			strSql.Append(" where WareInID=@WareInID ");
			SqlParameter[] parameters = {
					new SqlParameter("@WareInID", SqlDbType.VarChar,50)			};
			parameters[0].Value = WareInID;

			MELSALIN.Model.WareIn model=new MELSALIN.Model.WareIn();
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
			// strWhere follows WHERE verbatim, e.g. "ShopID='S1'" gives select * FROM WareIn where
			// ShopID='S1'. A blank string returns every row, and null throws on Trim.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM WareIn ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}


        /// <summary>
        /// 获得数据实体类列表
        /// </summary>
        public IList<Model.WareIn> GetList(string strWhere)
        {
            // An empty result yields an empty list rather than null.
            return GetList(GetDataSet(strWhere));
        }
        /// <summary>
        /// 对象实体绑定数据
        /// </summary>
        private IList<Model.WareIn> GetList(DataSet ds)
        {
            // Maps only the first table's rows, in the order the query returned them.
            IList<Model.WareIn> ls = new List<Model.WareIn>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                ls.Add(GetModel(dr));
            }
            return ls;
        }
		/// <summary>
		/// 对象实体绑定数据
		/// </summary>
		private MELSALIN.Model.WareIn GetModel(DataRow row)
		{
			// Column names must match the table or the DataRow indexer throws ArgumentException.
			// WareInDate goes through GetDateTime to match the DateTime parameter used when
			// writing.
			MELSALIN.Model.WareIn model=new MELSALIN.Model.WareIn();
			model.WareInID=ConvertObject.GetString(row["WareInID"]);
			model.ShopID=ConvertObject.GetString(row["ShopID"]);
			model.WareInDate=ConvertObject.GetDateTime(row["WareInDate"]);
			model.DealMan=ConvertObject.GetString(row["DealMan"]);
			model.MakeBillMan=ConvertObject.GetString(row["MakeBillMan"]);
			model.AuditMan=ConvertObject.GetString(row["AuditMan"]);
			model.Remark=ConvertObject.GetString(row["Remark"]);
			return model;
		}


		#endregion  BasicMethod
	}
}
