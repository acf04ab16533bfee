/*
 * Reads and writes rows of the InsiderArea table, keyed by AreaID, for the IInsiderArea interface.
 * Each public method builds its SQL text in a StringBuilder, binds values through named
 * SqlParameter objects and hands the statement to DbHelperSQL. The class has no fields, so its
 * calls share no state and may come in any order. Every read passes through the private
 * GetModel(DataRow), which turns one row into a Model.InsiderArea; GetModel(string) uses it for a
 * single key, and GetList uses it for each row that GetDataSet returns.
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
	/// 管理区域设置数据访问层
	/// </summary>
	public class InsiderArea:IInsiderArea
	{
		public InsiderArea()
		{}
        #region IInsiderArea成员
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string AreaID)
        {
            StringBuilder strSql = new StringBuilder();
            // count(1) gives the number of rows carrying this AreaID; the query goes to
            // DbHelperSQL.Exists, and its answer is returned unchanged.
            strSql.Append("select count(1) from InsiderArea");
            strSql.Append(" where AreaID=@AreaID ");
            SqlParameter[] parameters = {
					new SqlParameter("@AreaID", SqlDbType.Char,17)			};
            parameters[0].Value = AreaID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderArea model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into InsiderArea(");
            strSql.Append("AreaID,ShopID,AreaName)");
            strSql.Append(" values (");
            strSql.Append("@AreaID,@ShopID,@AreaName)");
            // Values are assigned below by array index, so each assignment must keep the position
            // of its declaration here; the SQL itself binds them by the @ name.
            SqlParameter[] parameters = {
					new SqlParameter("@AreaID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@AreaName", SqlDbType.VarChar,50)};
            parameters[0].Value = model.AreaID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.AreaName;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderArea model)
        {
            StringBuilder strSql = new StringBuilder();
            // AreaID appears only in the where clause, so Update can change ShopID and AreaName
            // but never the key; an AreaID with no row updates nothing.
            strSql.Append("update InsiderArea set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("AreaName=@AreaName");
            strSql.Append(" where AreaID=@AreaID ");
            // AreaID is declared first although it comes last in the SQL; this works because
            // SqlClient matches parameters by name, not by position.
            SqlParameter[] parameters = {
					new SqlParameter("@AreaID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@AreaName", SqlDbType.VarChar,50)};
            parameters[0].Value = model.AreaID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.AreaName;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string AreaID)
        {

            StringBuilder strSql = new StringBuilder();
            // With no row for the given AreaID the statement removes nothing.
            strSql.Append("delete InsiderArea ");
            strSql.Append(" where AreaID=@AreaID ");
            SqlParameter[] parameters = {
					new SqlParameter("@AreaID", SqlDbType.Char,17)			};
            parameters[0].Value = AreaID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.InsiderArea GetModel(string AreaID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From InsiderArea");
            strSql.Append(" where AreaID=@AreaID ");
            SqlParameter[] parameters = {
					new SqlParameter("@AreaID", SqlDbType.Char)			};
            parameters[0].Value = AreaID;

            MELSALIN.Model.InsiderArea model = new MELSALIN.Model.InsiderArea();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first row is mapped; when nothing matches, null is returned rather than an
            // empty model, so callers must check for null.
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
            strSql.Append(" FROM InsiderArea ");
            // strWhere is appended verbatim as a SQL condition. A null value throws at Trim, and
            // an empty or all-blank one selects every row. For example "ShopID='S1'" gives "select
            // *  FROM InsiderArea  where ShopID='S1'".
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            // No parameters go with this query, so any value inside strWhere must already be
            // written into the text.
            return DbHelperSQL.Query(strSql.ToString());
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderArea> GetList(string strWhere)
        {
            return GetList(GetDataSet(strWhere));
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        private IList<MELSALIN.Model.InsiderArea> GetList(DataSet ds)
        {
            // Only the first table is read; an empty table yields an empty list, never null, and
            // the list keeps the row order of the query.
            List<MELSALIN.Model.InsiderArea> list = new List<MELSALIN.Model.InsiderArea>();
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
        private MELSALIN.Model.InsiderArea GetModel(DataRow row)
        {
            MELSALIN.Model.InsiderArea model = new MELSALIN.Model.InsiderArea();
            // Columns are read by name, so the row must contain AreaID, ShopID and AreaName; a
            // missing column makes the DataRow indexer throw.
            model.AreaID = ConvertObject.GetString(row["AreaID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.AreaName = ConvertObject.GetString(row["AreaName"]);
            return model;
        }
        #endregion

        #endregion
    }
}
