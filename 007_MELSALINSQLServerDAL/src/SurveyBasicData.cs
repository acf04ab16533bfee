/*
 * Reads and writes rows of the SurveyBasicData table, keyed by the integer DataDescID. Each row
 * maps to a MELSALIN.Model.SurveyBasicData with a byte SurveyType, a description and an integer
 * ShowOrder. Inserts, updates and deletes build parameterized statements for
 * DbHelperSQL.ExecuteSql. Reads go through GetModel(int) for one row, or through GetDataSet and
 * GetList for a filtered set that is always sorted by SurveyType and then ShowOrder, and every
 * read ends in the private GetModel(DataRow). GetMaxId asks DbHelperSQL.GetMaxID about the key
 * column, but Add inserts whatever DataDescID the model already carries.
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
    /// 数据访问类:SurveyBasicData
    /// </summary>
    public class SurveyBasicData : ISurveyBasicData
    {
        public SurveyBasicData()
        { }
        #region  BasicMethod

        /// <summary>
        /// 获取表中最大Id
        /// </summary>
        public int GetMaxId()
        {
            // Passes the key column name and the table name to DbHelperSQL.GetMaxID and returns
            // its int unchanged. Nothing in this class links that number to a later Add.
            return DbHelperSQL.GetMaxID("DataDescID", "SurveyBasicData");
        }


        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(int DataDescID)
        {
            // Counts rows with this DataDescID and lets DbHelperSQL.Exists turn that count into
            // the bool.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from SurveyBasicData");
            strSql.Append(" where DataDescID=@DataDescID ");
            SqlParameter[] parameters = {
					new SqlParameter("@DataDescID", SqlDbType.Int,4)			};
            parameters[0].Value = DataDescID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SurveyBasicData model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into SurveyBasicData(");
            strSql.Append("DataDescID,SurveyType,DataDesc,ShowOrder)");
            strSql.Append(" values (");
            strSql.Append("@DataDescID,@SurveyType,@DataDesc,@ShowOrder)");
            // SurveyType is sent as TinyInt, which holds 0 to 255, matching the byte that GetModel
            // reads back. Parameters bind by name, so this array's order only has to match the
            // index assignments below.
            SqlParameter[] parameters = {
					new SqlParameter("@DataDescID", SqlDbType.Int,4),
					new SqlParameter("@SurveyType", SqlDbType.TinyInt,1),
					new SqlParameter("@DataDesc", SqlDbType.VarChar,100),
					new SqlParameter("@ShowOrder", SqlDbType.Int,4)};
            parameters[0].Value = model.DataDescID;
            parameters[1].Value = model.SurveyType;
            parameters[2].Value = model.DataDesc;
            parameters[3].Value = model.ShowOrder;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SurveyBasicData model)
        {
            // Rewrites SurveyType, DataDesc and ShowOrder for the row whose DataDescID matches the
            // model. The key itself is never changed, and a missing key silently updates nothing.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update SurveyBasicData set ");
            strSql.Append("SurveyType=@SurveyType,");
            strSql.Append("DataDesc=@DataDesc,");
            strSql.Append("ShowOrder=@ShowOrder");
            strSql.Append(" where DataDescID=@DataDescID ");
            SqlParameter[] parameters = {
					new SqlParameter("@DataDescID", SqlDbType.Int,4),
					new SqlParameter("@SurveyType", SqlDbType.TinyInt,1),
					new SqlParameter("@DataDesc", SqlDbType.VarChar,100),
					new SqlParameter("@ShowOrder", SqlDbType.Int,4)};
            parameters[0].Value = model.DataDescID;
            parameters[1].Value = model.SurveyType;
            parameters[2].Value = model.DataDesc;
            parameters[3].Value = model.ShowOrder;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(int DataDescID)
        {

            // Removes rows whose DataDescID equals the argument. An id that doesn't exist deletes
            // nothing and raises nothing in this method.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete SurveyBasicData ");
            strSql.Append(" where DataDescID=@DataDescID ");
            SqlParameter[] parameters = {
					new SqlParameter("@DataDescID", SqlDbType.Int,4)			};
            parameters[0].Value = DataDescID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SurveyBasicData GetModel(int DataDescID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From SurveyBasicData");
            strSql.Append(" where DataDescID=@DataDescID ");
            SqlParameter[] parameters = {
					new SqlParameter("@DataDescID", SqlDbType.Int,4)			};
            parameters[0].Value = DataDescID;

            MELSALIN.Model.SurveyBasicData model = new MELSALIN.Model.SurveyBasicData();
            // Only the first matching row is mapped. No match returns null rather than an empty
            // model.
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
            strSql.Append(" FROM SurveyBasicData ");
            // An empty or all-blank strWhere adds no where clause, so every row is read. A null
            // strWhere throws on Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            // The sort is appended after any filter, so strWhere must hold only a condition and
            // not its own ORDER BY. For example, strWhere "SurveyType=1" produces "... where
            // SurveyType=1 order by SurveyType,ShowOrder", and an empty strWhere sorts the whole
            // table.
            strSql.Append(" order by SurveyType,ShowOrder");
            return DbHelperSQL.Query(strSql.ToString());
        }

        public IList<MELSALIN.Model.SurveyBasicData> GetList(string strWhere)
        {
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// Keeps the sorted order from GetDataSet, because rows are added to the list in the order
        /// the table returns them.
        /// </summary>
        private IList<MELSALIN.Model.SurveyBasicData> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.SurveyBasicData> theList = new List<MELSALIN.Model.SurveyBasicData>();
            // With no rows the loop never runs, and an empty list is returned.
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                theList.Add(GetModel(dr));
            }
            return theList;
        }
        private MELSALIN.Model.SurveyBasicData GetModel(DataRow row)
        {
            MELSALIN.Model.SurveyBasicData theObject = new MELSALIN.Model.SurveyBasicData();
            theObject.DataDescID = ConvertObject.GetInt(row["DataDescID"]);
            // SurveyType is read with Getbyte and both int columns with GetInt, matching the
            // TinyInt and Int types used when writing.
            theObject.SurveyType = ConvertObject.Getbyte(row["SurveyType"]);
            theObject.DataDesc = ConvertObject.GetString(row["DataDesc"]);
            theObject.ShowOrder = ConvertObject.GetInt(row["ShowOrder"]);
            return theObject;
        }
        #endregion  BasicMethod
    }
}
