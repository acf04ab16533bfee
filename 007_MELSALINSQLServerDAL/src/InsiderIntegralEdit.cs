/*
 * Persists rows of the InsiderIntegralEdit table, keyed by EditID, for the IInsiderIntegralEdit
 * interface. Each row holds a shop, a member ID, a date, a handler, two name fields, an integer
 * AddIntegral and a remark. Writes build an insert, update or delete with named SqlParameters and
 * run it through DbHelperSQL.ExecuteSql. Reads go through GetModel(string) for one key or GetList
 * for a filtered set, and both convert rows with the private GetModel(DataRow). The class keeps no
 * state, so calls need no particular order.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Text;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Common;
using MELSALIN.Model;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问层
	/// </summary>
	public class InsiderIntegralEdit:IInsiderIntegralEdit
	{
		public InsiderIntegralEdit()
		{}
        #region IInsiderIntegralEdit成员
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string EditID)
        {
            StringBuilder strSql = new StringBuilder();
            // Counts rows with this EditID and returns whatever DbHelperSQL.Exists makes of that
            // query.
            strSql.Append("select count(1) from InsiderIntegralEdit");
            strSql.Append(" where EditID=@EditID ");
            SqlParameter[] parameters = {
					new SqlParameter("@EditID", SqlDbType.Char,17)			};
            parameters[0].Value = EditID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderIntegralEdit model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into InsiderIntegralEdit(");
            strSql.Append("EditID,ShopID,InsiderID,EditDate,DealMan,InsiderName1,InsiderName2,AddIntegral,Remark)");
            strSql.Append(" values (");
            strSql.Append("@EditID,@ShopID,@InsiderID,@EditDate,@DealMan,@InsiderName1,@InsiderName2,@AddIntegral,@Remark)");
            // The nine parameters are filled by index below, so adding or moving a column means
            // changing this list, the Value lines and the SQL text together. Remark is allowed 100
            // characters; the other text fields are allowed 50.
            SqlParameter[] parameters = {
					new SqlParameter("@EditID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@EditDate", SqlDbType.DateTime),
 					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName1", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName2", SqlDbType.VarChar,50),
					new SqlParameter("@AddIntegral", SqlDbType.Int,4),
                    new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            parameters[0].Value = model.EditID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.InsiderID;
            // EditDate is bound as SqlDbType.DateTime, which accepts dates only from 1753 onward,
            // so a value such as DateTime.MinValue makes the insert fail.
            parameters[3].Value = model.EditDate;
            parameters[4].Value = model.DealMan;
            parameters[5].Value = model.InsiderName1;
            parameters[6].Value = model.InsiderName2;
            parameters[7].Value = model.AddIntegral;
            parameters[8].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderIntegralEdit model)
        {
            StringBuilder strSql = new StringBuilder();
            // All eight non-key columns are written, including EditDate and AddIntegral, so
            // callers must pass a fully loaded model. EditID only selects the row and is never
            // changed.
            strSql.Append("update InsiderIntegralEdit set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("InsiderID=@InsiderID,");
            strSql.Append("EditDate=@EditDate,");
            strSql.Append("DealMan=@DealMan,");
            strSql.Append("InsiderName1=@InsiderName1,");
            strSql.Append("InsiderName2=@InsiderName2,");
            strSql.Append("AddIntegral=@AddIntegral,");
            strSql.Append("Remark=@Remark");
            strSql.Append(" where EditID=@EditID ");
            SqlParameter[] parameters = {
					new SqlParameter("@EditID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@EditDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName1", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName2", SqlDbType.VarChar,50),
					new SqlParameter("@AddIntegral", SqlDbType.Int,4),
                    new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            parameters[0].Value = model.EditID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.InsiderID;
            parameters[3].Value = model.EditDate;
            parameters[4].Value = model.DealMan;
            parameters[5].Value = model.InsiderName1;
            parameters[6].Value = model.InsiderName2;
            parameters[7].Value = model.AddIntegral;
            parameters[8].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string EditID)
        {

            StringBuilder strSql = new StringBuilder();
            // Removes at most the rows whose EditID matches; an unknown EditID removes nothing.
            strSql.Append("delete InsiderIntegralEdit ");
            strSql.Append(" where EditID=@EditID ");
            SqlParameter[] parameters = {
					new SqlParameter("@EditID", SqlDbType.Char,17)			};
            parameters[0].Value = EditID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.InsiderIntegralEdit GetModel(string EditID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From InsiderIntegralEdit");
            strSql.Append(" where EditID=@EditID ");
            SqlParameter[] parameters = {
					new SqlParameter("@EditID", SqlDbType.Char)			};
            parameters[0].Value = EditID;

            MELSALIN.Model.InsiderIntegralEdit model = new MELSALIN.Model.InsiderIntegralEdit();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Returns the first matching row as a model, or null when the key is not found.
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
            strSql.Append(" FROM InsiderIntegralEdit ");
            // strWhere is appended as raw SQL after " where ", so anything valid there works.
            // "InsiderID='M1' order by EditDate" gives "select *  FROM InsiderIntegralEdit  where
            // InsiderID='M1' order by EditDate". A blank filter returns all rows, and null throws
            // at Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            // The query carries no parameters; every value must already be inside the strWhere
            // text.
            return DbHelperSQL.Query(strSql.ToString());
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderIntegralEdit> GetList(string strWhere)
        {
            // Same filter rules as GetDataSet, which this calls before the private overload maps
            // the rows.
            return GetList(GetDataSet(strWhere));
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        private IList<MELSALIN.Model.InsiderIntegralEdit> GetList(DataSet ds)
        {
            List<MELSALIN.Model.InsiderIntegralEdit> list = new List<MELSALIN.Model.InsiderIntegralEdit>();
            // Only the first result table is used; it yields an empty list when there are no rows.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;

        }

        #region private
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        private MELSALIN.Model.InsiderIntegralEdit GetModel(DataRow row)
        {
            MELSALIN.Model.InsiderIntegralEdit model = new MELSALIN.Model.InsiderIntegralEdit();
            model.EditID = ConvertObject.GetString(row["EditID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.InsiderID = ConvertObject.GetString(row["InsiderID"]);
            // EditDate goes through ConvertObject.GetDateTime and AddIntegral through
            // ConvertObject.GetInt; all other columns go through ConvertObject.GetString. A column
            // missing from the row makes the indexer throw.
            model.EditDate = ConvertObject.GetDateTime(row["EditDate"]);
            model.DealMan = ConvertObject.GetString(row["DealMan"]);
            model.InsiderName1 = ConvertObject.GetString(row["InsiderName1"]);
            model.InsiderName2 = ConvertObject.GetString(row["InsiderName2"]);
            model.AddIntegral = ConvertObject.GetInt(row["AddIntegral"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            return model;
        }
        #endregion

        #endregion
    }
}
