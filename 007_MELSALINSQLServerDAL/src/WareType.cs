/*
 * Reads and writes rows of the WareType table. Each row is a named ware type under a ShopID, with
 * a ParentID stored in the same Char form as WareTypeID and an integer OrderIndex. Writes go
 * through DbHelperSQL.ExecuteSql with parameters, and reads fetch one row by WareTypeID or a
 * caller-filtered set, all finishing in the private GetModel(DataRow). This class never follows
 * ParentID itself, so Delete and the reads send no statement for rows that name a type as their
 * parent.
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
    /// 数据访问类:WareType
    /// </summary>
    public class WareType : IWareType
    {
        public WareType()
        { }
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareTypeID)
        {
            // Counts rows with this WareTypeID and lets DbHelperSQL.Exists turn that count into
            // the bool.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from WareType");
            strSql.Append(" where WareTypeID=@WareTypeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareTypeID", SqlDbType.Char,50)			};
            parameters[0].Value = WareTypeID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.WareType model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into WareType(");
            strSql.Append("WareTypeID,ShopID,ParentID,WareTypeName,OrderIndex)");
            strSql.Append(" values (");
            strSql.Append("@WareTypeID,@ShopID,@ParentID,@WareTypeName,@OrderIndex)");
            // OrderIndex is the only Int parameter, and the rest are strings. Because parameters
            // bind by name, this order only has to match the assignments below.
            SqlParameter[] parameters = {
					new SqlParameter("@WareTypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@ParentID", SqlDbType.Char,17),
					new SqlParameter("@WareTypeName", SqlDbType.VarChar,50),
					new SqlParameter("@OrderIndex", SqlDbType.Int,4)};
            parameters[0].Value = model.WareTypeID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.ParentID;
            parameters[3].Value = model.WareTypeName;
            parameters[4].Value = model.OrderIndex;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.WareType model)
        {
            // Rewrites ShopID, ParentID, WareTypeName and OrderIndex for the row whose WareTypeID
            // matches. A missing id updates nothing, and the void return doesn't report it.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update WareType set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("ParentID=@ParentID,");
            strSql.Append("WareTypeName=@WareTypeName,");
            strSql.Append("OrderIndex=@OrderIndex");
            strSql.Append(" where WareTypeID=@WareTypeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareTypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@ParentID", SqlDbType.Char,17),
					new SqlParameter("@WareTypeName", SqlDbType.VarChar,50),
					new SqlParameter("@OrderIndex", SqlDbType.Int,4)};
            parameters[0].Value = model.WareTypeID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.ParentID;
            parameters[3].Value = model.WareTypeName;
            parameters[4].Value = model.OrderIndex;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string WareTypeID)
        {

            // Deletes only the row with this WareTypeID. Any rows whose ParentID holds this id are
            // left as they are by this statement.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete WareType ");
            strSql.Append(" where WareTypeID=@WareTypeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareTypeID", SqlDbType.Char,50)			};
            parameters[0].Value = WareTypeID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.WareType GetModel(string WareTypeID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * from WareType ");
            strSql.Append(" where WareTypeID=@WareTypeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareTypeID", SqlDbType.Char,50)			};
            parameters[0].Value = WareTypeID;

            MELSALIN.Model.WareType model = new MELSALIN.Model.WareType();
            // Maps only the first row, and returns null when the id matches nothing.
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
            strSql.Append(" FROM WareType ");
            // A blank strWhere reads the whole table, and a null one throws on Trim. Otherwise the
            // text is appended as-is after " where ".
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            // Unlike SurveyBasicData, nothing is appended after the filter, and no ORDER BY is
            // added. A caller can therefore put its own sort into strWhere, for example
            // "ShopID='S1' order by OrderIndex".
            return DbHelperSQL.Query(strSql.ToString());
        }

        public IList<MELSALIN.Model.WareType> GetList(string strWhere)
        {
            return GetList(GetDataSet(strWhere));
        }

        private IList<MELSALIN.Model.WareType> GetList(DataSet ds)
        {
            // An empty result gives an empty list, and rows keep the order the query returned.
            IList<MELSALIN.Model.WareType> theList = new List<MELSALIN.Model.WareType>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                theList.Add(GetModel(dr));
            }
            return theList;
        }

        private MELSALIN.Model.WareType GetModel(DataRow row)
        {
            MELSALIN.Model.WareType theObject = new MELSALIN.Model.WareType();
            // String columns go through ConvertObject.GetString and OrderIndex through GetInt.
            // These names must match the table's columns, or the DataRow indexer throws.
            theObject.WareTypeID = ConvertObject.GetString(row["WareTypeID"]);
            theObject.ShopID = ConvertObject.GetString(row["ShopID"]);
            theObject.ParentID = ConvertObject.GetString(row["ParentID"]);
            theObject.WareTypeName = ConvertObject.GetString(row["WareTypeName"]);
            theObject.OrderIndex = ConvertObject.GetInt(row["OrderIndex"]);
            return theObject;
        }
        #endregion  BasicMethod
    }
}
