/*
 * Maps the InsiderCardLost table to and from MELSALIN.Model.InsiderCardLost objects through the
 * IInsiderCardLost contract, keyed by the 17-character LostID. Each public method builds its SQL
 * text in a StringBuilder, binds its values through SqlParameter objects and hands both to
 * DbHelperSQL to run. The class keeps no state between calls, so its methods can be called in any
 * order. Reads flow from DbHelperSQL.Query into a DataSet. The private GetModel(DataRow) turns the
 * first table's rows into models, and both the single-record lookup and the list lookup share it.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using System.Collections.Generic;
using MELSALIN.Common;

namespace MELSALIN.SQLServerDAL
{
    /// <summary>
    /// 数据访问类:InsiderCardLost
    /// </summary>
    public class InsiderCardLost : IInsiderCardLost
    {
        public InsiderCardLost()
        { }
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string LostID)
        {
            StringBuilder strSql = new StringBuilder();
            // The count query only filters on the key column. DbHelperSQL.Exists interprets its
            // result, and this method returns that answer unchanged.
            strSql.Append("select count(1) from InsiderCardLost");
            strSql.Append(" where LostID=@LostID ");
            // The key is declared as Char of length 17 to match its width. The id is bound as a
            // value, so it never becomes part of the SQL text.
            SqlParameter[] parameters = {
					new SqlParameter("@LostID", SqlDbType.Char,17)			};
            parameters[0].Value = LostID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderCardLost model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into InsiderCardLost(");
            strSql.Append("LostID,ShopID,OldInsiderID,NewInsiderID,LostDate,DealMan,InsiderName1,InsiderName2,Remark)");
            strSql.Append(" values (");
            strSql.Append("@LostID,@ShopID,@OldInsiderID,@NewInsiderID,@LostDate,@DealMan,@InsiderName1,@InsiderName2,@Remark)");
            // The array order must line up with the index assignments below, where parameters[i]
            // gets the i-th model property. For example, index 4 is @LostDate and takes
            // model.LostDate.
            SqlParameter[] parameters = {
					new SqlParameter("@LostID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@OldInsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@NewInsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@LostDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName1", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName2", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            parameters[0].Value = model.LostID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.OldInsiderID;
            parameters[3].Value = model.NewInsiderID;
            parameters[4].Value = model.LostDate;
            parameters[5].Value = model.DealMan;
            parameters[6].Value = model.InsiderName1;
            parameters[7].Value = model.InsiderName2;
            parameters[8].Value = model.Remark;

            // All nine columns are written, including LostID, so the caller must supply the key;
            // Exists can be called first to see whether it is already taken.
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderCardLost model)
        {
            StringBuilder strSql = new StringBuilder();
            // Every non-key column is overwritten with the model's current values, so a property
            // left unset on the model replaces the stored value instead of keeping it.
            strSql.Append("update InsiderCardLost set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("OldInsiderID=@OldInsiderID,");
            strSql.Append("NewInsiderID=@NewInsiderID,");
            strSql.Append("LostDate=@LostDate,");
            strSql.Append("DealMan=@DealMan,");
            strSql.Append("InsiderName1=@InsiderName1,");
            strSql.Append("InsiderName2=@InsiderName2,");
            strSql.Append("Remark=@Remark");
            strSql.Append(" where LostID=@LostID ");
            // @LostID sits first in the array but last in the SQL. SqlClient binds parameters by
            // name, so array position only matters for the index assignments below.
            SqlParameter[] parameters = {
					new SqlParameter("@LostID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@OldInsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@NewInsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@LostDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName1", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName2", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            parameters[0].Value = model.LostID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.OldInsiderID;
            parameters[3].Value = model.NewInsiderID;
            parameters[4].Value = model.LostDate;
            parameters[5].Value = model.DealMan;
            parameters[6].Value = model.InsiderName1;
            parameters[7].Value = model.InsiderName2;
            parameters[8].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string LostID)
        {

            StringBuilder strSql = new StringBuilder();
            // Only the row whose LostID matches is removed; an unknown id deletes nothing.
            strSql.Append("delete InsiderCardLost ");
            strSql.Append(" where LostID=@LostID ");
            SqlParameter[] parameters = {
					new SqlParameter("@LostID", SqlDbType.Char,17)			};
            parameters[0].Value = LostID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.InsiderCardLost GetModel(string LostID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From InsiderCardLost");
            strSql.Append(" where LostID=@LostID ");
            SqlParameter[] parameters = {
					new SqlParameter("@LostID", SqlDbType.Char)			};
            parameters[0].Value = LostID;

            MELSALIN.Model.InsiderCardLost model = new MELSALIN.Model.InsiderCardLost();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first row of the first table is used. When nothing matches, the method
            // returns null, so callers must check for it before use.
            if (ds.Tables[0].Rows.Count > 0)
            {
                // This delegates to the private GetModel(DataRow), the same converter that GetList
                // uses, so single reads and list reads fill models identically.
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
            strSql.Append(" FROM InsiderCardLost ");
            // strWhere is appended as SQL text after " where ". It must not be null, because Trim
            // would throw. An empty or whitespace-only value leaves the clause off, so every row
            // is returned. For example, "ShopID='01'" gives select * FROM InsiderCardLost where
            // ShopID='01'.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            // No parameters are passed, because any filter values are already inside strWhere.
            return DbHelperSQL.Query(strSql.ToString());
        }
        /// <summary>
        /// 获得实体列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderCardLost> GetList(string strWhere)
        {
            // This chains the query and the conversion. A query with no rows gives an empty list,
            // never null.
            return GetList(this.GetDataSet(strWhere));
        }
        /// <summary>
        /// 转换为实体列表
        /// </summary>
        IList<MELSALIN.Model.InsiderCardLost> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.InsiderCardLost> models = new List<MELSALIN.Model.InsiderCardLost>();
            // Only Tables[0] is read, and each row becomes one model in row order.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                models.Add(this.GetModel(row));
            }
            return models;
        }
        /// <summary>
        /// 转换为实体
        /// </summary>
        MELSALIN.Model.InsiderCardLost GetModel(DataRow row)
        {
            MELSALIN.Model.InsiderCardLost model = new MELSALIN.Model.InsiderCardLost();

            // Columns are read by name, so the select * result must contain every column listed
            // here; a missing one makes the DataRow indexer throw. Each value passes through
            // ConvertObject to fill the model's typed property, with GetDateTime used for
            // LostDate.
            model.LostID = ConvertObject.GetString(row["LostID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.OldInsiderID = ConvertObject.GetString(row["OldInsiderID"]);
            model.NewInsiderID = ConvertObject.GetString(row["NewInsiderID"]);
            model.LostDate = ConvertObject.GetDateTime(row["LostDate"]);
            model.DealMan = ConvertObject.GetString(row["DealMan"]);
            model.InsiderName1 = ConvertObject.GetString(row["InsiderName1"]);
            model.InsiderName2 = ConvertObject.GetString(row["InsiderName2"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);

            return model;
        }
        #endregion  BasicMethod
        #region  ExtensionMethod

        #endregion  ExtensionMethod
    }
}
