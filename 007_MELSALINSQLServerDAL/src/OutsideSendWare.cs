/*
 * Persists OutsideSendWare rows, each made of an ID, a WareName, four DateTime columns, a
 * WhetherShow bit and a Remark, by building parameterised SQL on every call and running it through
 * DbHelperSQL. No state is kept between calls, so the methods can be used in any order. Single
 * lookups and filtered lists both end in the private GetModel(DataRow), which turns a DataRow into
 * a MELSALIN.Model.OutsideSendWare object; the private GetList(DataSet) applies it to every row of
 * the first table. The file has no using for MELSALIN.Common, so ConvertObject is named by its
 * full namespace.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:OutsideSendWare
	/// </summary>
	public class OutsideSendWare:IOutsideSendWare
	{
		public OutsideSendWare()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// Passes a count query for this ID to DbHelperSQL.Exists and returns its answer.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from OutsideSendWare");
			strSql.Append(" where ID= @ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.OutsideSendWare model)
		{
			// Inserts all eight columns in one statement; no Exists check precedes it.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into OutsideSendWare(");
			strSql.Append("ID,SendDate,WareName,ReturnDate,BackDate,BackReturnDate,WhetherShow,Remark)");
			strSql.Append(" values (");
			strSql.Append("@ID,@SendDate,@WareName,@ReturnDate,@BackDate,@BackReturnDate,@WhetherShow,@Remark)");
			// Each parameter here receives the value at the same index below; the names, not the
			// positions, tie them to the placeholders in the SQL.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@SendDate", SqlDbType.DateTime),
					new SqlParameter("@WareName", SqlDbType.VarChar,100),
					new SqlParameter("@ReturnDate", SqlDbType.DateTime),
					new SqlParameter("@BackDate", SqlDbType.DateTime),
					new SqlParameter("@BackReturnDate", SqlDbType.DateTime),
					new SqlParameter("@WhetherShow", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
			// The four dates and the WhetherShow flag are assigned straight from the model, so the
			// model's values for them go to the DateTime and Bit parameters as they are.
			parameters[0].Value = model.ID;
			parameters[1].Value = model.SendDate;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.ReturnDate;
			parameters[4].Value = model.BackDate;
			parameters[5].Value = model.BackReturnDate;
			parameters[6].Value = model.WhetherShow;
			parameters[7].Value = model.Remark;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.OutsideSendWare model)
		{
			// Rewrites all seven non-key columns of the row whose ID equals model.ID, leaving the
			// ID unchanged; an ID with no row updates nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update OutsideSendWare set ");
			strSql.Append("SendDate=@SendDate,");
			strSql.Append("WareName=@WareName,");
			strSql.Append("ReturnDate=@ReturnDate,");
			strSql.Append("BackDate=@BackDate,");
			strSql.Append("BackReturnDate=@BackReturnDate,");
			strSql.Append("WhetherShow=@WhetherShow,");
			strSql.Append("Remark=@Remark");
			strSql.Append(" where ID=@ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@SendDate", SqlDbType.DateTime),
					new SqlParameter("@WareName", SqlDbType.VarChar,100),
					new SqlParameter("@ReturnDate", SqlDbType.DateTime),
					new SqlParameter("@BackDate", SqlDbType.DateTime),
					new SqlParameter("@BackReturnDate", SqlDbType.DateTime),
					new SqlParameter("@WhetherShow", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.SendDate;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.ReturnDate;
			parameters[4].Value = model.BackDate;
			parameters[5].Value = model.BackReturnDate;
			parameters[6].Value = model.WhetherShow;
			parameters[7].Value = model.Remark;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			
			// Deletes the row with this ID, sent as an unsized VarChar as in Exists; deleting an
			// absent ID changes nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete OutsideSendWare ");
			strSql.Append(" where ID=@ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.OutsideSendWare GetModel(string ID)
		{
			
			// Returns null when no row has this ID, otherwise the first row mapped to a model;
			// callers have to handle the null.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From OutsideSendWare");
			strSql.Append(" where ID=@ID ");
			// Declared as Char with no size, so the size is taken from the value.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.OutsideSendWare model=new MELSALIN.Model.OutsideSendWare();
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
			// A blank filter selects all rows; otherwise strWhere is appended after WHERE
			// verbatim, e.g. WhetherShow=1 gives "... where WhetherShow=1". A null filter throws
			// at Trim.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM OutsideSendWare ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}
         /// <summary>
         /// Wraps GetDataSet plus row mapping; returns an empty list, not null, when nothing
         /// matches.
         /// </summary>
         public IList<MELSALIN.Model.OutsideSendWare> GetList(string strWhere)
        {
            DataSet ds = GetDataSet(strWhere);
            return GetList(ds);
        }

        private IList<MELSALIN.Model.OutsideSendWare> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.OutsideSendWare> modelList = new List<MELSALIN.Model.OutsideSendWare>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                MELSALIN.Model.OutsideSendWare model = GetModel(dr);
                modelList.Add(model);
            }
            return modelList;
        }

        /// <summary>
        /// Reads each column by name; the four date columns go through GetDateTime and the flag
        /// through GetBool, so what a NULL date or flag becomes in the model is decided by
        /// ConvertObject.
        /// </summary>
        private MELSALIN.Model.OutsideSendWare GetModel(DataRow row)
        {
            MELSALIN.Model.OutsideSendWare model = new MELSALIN.Model.OutsideSendWare();
            model.ID = MELSALIN.Common.ConvertObject.GetString(row["ID"]);
            model.SendDate = MELSALIN.Common.ConvertObject.GetDateTime(row["SendDate"]);
            model.WareName = MELSALIN.Common.ConvertObject.GetString(row["WareName"]);
            model.ReturnDate = MELSALIN.Common.ConvertObject.GetDateTime(row["ReturnDate"]);
            model.BackDate = MELSALIN.Common.ConvertObject.GetDateTime(row["BackDate"]);
            model.BackReturnDate = MELSALIN.Common.ConvertObject.GetDateTime(row["BackReturnDate"]);
            model.WhetherShow = MELSALIN.Common.ConvertObject.GetBool(row["WhetherShow"]);
            model.Remark = MELSALIN.Common.ConvertObject.GetString(row["Remark"]);
            return model;
        }
		#endregion  BasicMethod
	}
}
