/*
 * Reads and writes rows of the SuiteOrderFinalDetail table through DbHelperSQL. Each row maps to
 * and from a MELSALIN.Model.SuiteOrderFinalDetail whose six fields are all strings. Writes build a
 * parameterized INSERT, UPDATE or DELETE and pass it to DbHelperSQL.ExecuteSql. Reads either fetch
 * one row by ID or run a filter supplied by the caller, and both end in the private
 * GetModel(DataRow), so the column-to-property mapping lives in one place and must stay in step
 * with the column lists of Add and Update. The class keeps no state between calls.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;//Please add references
using MELSALIN.Common;
using System.Collections.Generic;

namespace MELSALIN.SQLServerDAL
{
    /// <summary>
    /// 数据访问类:SuiteOrderFinalDetail
    /// </summary>
    public class SuiteOrderFinalDetail : ISuiteOrderFinalDetail
    {
        public SuiteOrderFinalDetail()
        { }
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            // Counts rows with this ID and lets DbHelperSQL.Exists turn that count into the bool.
            // The ID travels as a parameter and is never spliced into the SQL text.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from SuiteOrderFinalDetail");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,50)			};
            parameters[0].Value = ID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SuiteOrderFinalDetail model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into SuiteOrderFinalDetail(");
            strSql.Append("ID,ServiceID,PhotoName,UseWhere,EditClaim,Inf1)");
            strSql.Append(" values (");
            strSql.Append("@ID,@ServiceID,@PhotoName,@UseWhere,@EditClaim,@Inf1)");
            // The SQL binds these parameters by name, so their order here only has to match the
            // parameters[i] assignments below. A new column must be added to the column list, the
            // values list, this array and the assignments together.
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

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteOrderFinalDetail model)
        {
            // Overwrites every column except ID with the model's values and finds the row by
            // model.ID, so ID itself can't be changed here. If no row has that ID, nothing
            // changes, and the void return gives the caller no sign of it.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update SuiteOrderFinalDetail set ");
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

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ServiceID)
        {

            // Deletes by ServiceID, not by ID, so every detail row that shares the ServiceID goes
            // at once. For example, two rows with ServiceID 'S1' are both removed by Delete("S1").
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete SuiteOrderFinalDetail ");
            strSql.Append(" where ServiceID=@ServiceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
            parameters[0].Value = ServiceID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteOrderFinalDetail GetModel(string ID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From SuiteOrderFinalDetail");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
            parameters[0].Value = ID;

            MELSALIN.Model.SuiteOrderFinalDetail model = new MELSALIN.Model.SuiteOrderFinalDetail();
            // Only the first row of the first table is mapped. If the ID matches nothing, null is
            // returned, so callers must check the result before using it.
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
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
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM SuiteOrderFinalDetail ");
            // strWhere is appended as-is after " where ", so it must be a complete SQL condition
            // such as "ServiceID='S1'". An empty or all-blank string skips the clause and returns
            // the whole table, and a null one throws on Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// The public list read runs GetDataSet with the same filter and then maps every returned
        /// row to a model.
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderFinalDetail> GetList(string strWhere)
        {
            return GetList(GetDataSet(strWhere));
        }

        private IList<MELSALIN.Model.SuiteOrderFinalDetail> GetList(DataSet ds)
        {
            // A query that returns no rows gives an empty list, never null.
            IList<MELSALIN.Model.SuiteOrderFinalDetail> theList = new List<MELSALIN.Model.SuiteOrderFinalDetail>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                theList.Add(GetModel(dr));
            }
            return theList;
        }
        private MELSALIN.Model.SuiteOrderFinalDetail GetModel(DataRow row)
        {
            // Each column value passes through ConvertObject.GetString. A column name that doesn't
            // exist in the result makes the DataRow indexer throw, so these names must match the
            // table exactly.
            MELSALIN.Model.SuiteOrderFinalDetail theObject = new MELSALIN.Model.SuiteOrderFinalDetail();
            theObject.ID = ConvertObject.GetString(row["ID"]);
            theObject.ServiceID = ConvertObject.GetString(row["ServiceID"]);
            theObject.PhotoName = ConvertObject.GetString(row["PhotoName"]);
            theObject.UseWhere = ConvertObject.GetString(row["UseWhere"]);
            theObject.EditClaim = ConvertObject.GetString(row["EditClaim"]);
            theObject.Inf1 = ConvertObject.GetString(row["Inf1"]);
            return theObject;
        }
        #endregion  BasicMethod
    }
}
