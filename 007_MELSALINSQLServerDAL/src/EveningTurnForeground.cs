/*
 * Reads and writes rows of the EveningTurnForeground table for the IEveningTurnForeground
 * contract, with ID as the key. Each method builds its SQL in a StringBuilder and passes it, with
 * named SqlParameters, to DbHelperSQL. The class keeps no fields, so calls can come in any order.
 * Single-row reads and list reads both end in the private GetModel(DataRow), which turns each
 * column into a model property through ConvertObject, so both read paths fill models the same way.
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
	/// 数据访问类:EveningTurnForeground
	/// </summary>
	public class EveningTurnForeground:IEveningTurnForeground
	{
		/// <summary>
		/// Nothing is set up here; each method creates its own command text and parameter array.
		/// </summary>
		public EveningTurnForeground()
		{}
		#region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            // The query counts the rows with the given ID, and DbHelperSQL.Exists turns that count
            // into the boolean returned to the caller.
            strSql.Append("select count(1) from EveningTurnForeground");
            strSql.Append(" where ID= @ID");
            // The ID is bound as a parameter, so its text never becomes part of the SQL string.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar)			};
            parameters[0].Value = ID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.EveningTurnForeground model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into EveningTurnForeground(");
            // This column list and the values list below must keep the same order and length; a
            // column added to one and not the other makes the insert fail.
            strSql.Append("ID,MarkOrderID,WareName,UploadDate,TurnForegroundDate,InceptMan,InceptDate,Remark)");
            strSql.Append(" values (");
            strSql.Append("@ID,@MarkOrderID,@WareName,@UploadDate,@TurnForegroundDate,@InceptMan,@InceptDate,@Remark)");
            // Parameters are matched to the SQL by name; their positions in the array only matter
            // for the index-based assignments that follow.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@MarkOrderID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@UploadDate", SqlDbType.DateTime),
					new SqlParameter("@TurnForegroundDate", SqlDbType.DateTime),
					new SqlParameter("@InceptMan", SqlDbType.VarChar,50),
					new SqlParameter("@InceptDate", SqlDbType.DateTime),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            // Each index must match the declaration order above; swapping two of them would, for
            // example, write WareName into MarkOrderID.
            parameters[0].Value = model.ID;
            parameters[1].Value = model.MarkOrderID;
            parameters[2].Value = model.WareName;
            parameters[3].Value = model.UploadDate;
            parameters[4].Value = model.TurnForegroundDate;
            parameters[5].Value = model.InceptMan;
            parameters[6].Value = model.InceptDate;
            parameters[7].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.EveningTurnForeground model)
        {
            StringBuilder strSql = new StringBuilder();
            // Every column except ID is overwritten, so any property left unset on the model
            // replaces the stored value with whatever that property holds.
            strSql.Append("update EveningTurnForeground set ");
            strSql.Append("MarkOrderID=@MarkOrderID,");
            strSql.Append("WareName=@WareName,");
            strSql.Append("UploadDate=@UploadDate,");
            strSql.Append("TurnForegroundDate=@TurnForegroundDate,");
            strSql.Append("InceptMan=@InceptMan,");
            strSql.Append("InceptDate=@InceptDate,");
            strSql.Append("Remark=@Remark");
            // The ID picks the row; if no row has that ID, nothing changes.
            strSql.Append(" where ID=@ID");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@MarkOrderID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@UploadDate", SqlDbType.DateTime),
					new SqlParameter("@TurnForegroundDate", SqlDbType.DateTime),
					new SqlParameter("@InceptMan", SqlDbType.VarChar,50),
					new SqlParameter("@InceptDate", SqlDbType.DateTime),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.MarkOrderID;
            parameters[2].Value = model.WareName;
            parameters[3].Value = model.UploadDate;
            parameters[4].Value = model.TurnForegroundDate;
            parameters[5].Value = model.InceptMan;
            parameters[6].Value = model.InceptDate;
            parameters[7].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {
            
            StringBuilder strSql = new StringBuilder();
            // Removes the row whose ID matches; an unknown ID deletes nothing.
            strSql.Append("delete EveningTurnForeground ");
            strSql.Append(" where ID=@ID");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar)			};
            parameters[0].Value = ID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.EveningTurnForeground GetModel(string ID)
        {
            
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From EveningTurnForeground");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
            parameters[0].Value = ID;
            MELSALIN.Model.EveningTurnForeground model = new MELSALIN.Model.EveningTurnForeground();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // A key that matches no row gives null rather than an empty model, so callers must
            // check the result before use.
            if (ds.Tables[0].Rows.Count > 0)
            {
                return GetModel(ds.Tables[0].Rows[0]);
            }
            else
            {
                return null;
            }
        }
        
        /// <summary>
        /// Returns the raw DataSet for callers that bind it directly; GetList reuses it to build
        /// models.
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM EveningTurnForeground ");
            // A null strWhere throws at Trim; an empty or all-space one selects the whole table.
            if (strWhere.Trim() != "")
            {
                // The condition is inserted exactly as given, so it must be complete SQL with its
                // values already quoted: "MarkOrderID='A1'" yields "select *  FROM
                // EveningTurnForeground  where MarkOrderID='A1'".
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }
        
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.EveningTurnForeground> GetList(string strWhere)
        {
            return GetList(GetDataSet(strWhere));
        }
        /// <summary>
        /// Rows are mapped in the order the query returned them; an empty result gives an empty
        /// list, never null.
        /// </summary>
        private IList<MELSALIN.Model.EveningTurnForeground> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.EveningTurnForeground> modelList = new List<Model.EveningTurnForeground>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                modelList.Add(GetModel(row));
            }
            return modelList;
        }
        #endregion  BasicMethod

        /// <summary>
        /// Columns are looked up by name, so a result missing any of these columns makes the row
        /// indexer throw; ConvertObject decides what a DBNull becomes.
        /// </summary>
        private MELSALIN.Model.EveningTurnForeground GetModel(DataRow row)
        {
            MELSALIN.Model.EveningTurnForeground model = new MELSALIN.Model.EveningTurnForeground();
            model.ID=ConvertObject.GetString(row["ID"]);
            model.MarkOrderID=ConvertObject.GetString(row["MarkOrderID"]);
            model.WareName=ConvertObject.GetString(row["WareName"]);
            model.UploadDate = ConvertObject.GetDateTime(row["UploadDate"]);
            model.TurnForegroundDate = ConvertObject.GetDateTime(row["TurnForegroundDate"]);
            model.InceptMan = ConvertObject.GetString(row["InceptMan"]);
            model.InceptDate = ConvertObject.GetDateTime(row["InceptDate"]);
            model.Remark=ConvertObject.GetString(row["Remark"]);
            return model;
        }
    }
}
