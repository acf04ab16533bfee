/*
 * Keeps InsiderCardChange records in SQL Server, keyed by a 17-character ChangeID. Each record
 * holds an OldInsiderID and a NewInsiderID, a ChangeDate, DealMan, InsiderName1, InsiderName2, old
 * and new catalog names, and a remark. Single-row operations build parameterized SQL by key and
 * hand it to DbHelperSQL. GetDataSet and GetList instead take a caller-written condition. Both
 * read paths pass rows through the private GetModel(DataRow), so the eleven columns are listed in
 * the insert, in the update and in that mapper, and the three must be kept aligned. No state is
 * kept between calls.
 */
using System;
using System.Data; 
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;//Please add references
using MELSALIN.Common;

namespace MELSALIN.SQLServerDAL
{
    /// <summary>
    /// 数据访问类:InsiderCardChange
    /// </summary>
    public class InsiderCardChange:IInsiderCardChange
    {
        public InsiderCardChange()
        {}
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ChangeID)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select count(1) from InsiderCardChange");
            strSql.Append(" where ChangeID=@ChangeID ");
            // ChangeID is bound as Char(17), the same definition used by Add, Update and Delete in
            // this class.
            SqlParameter[] parameters = {
					new SqlParameter("@ChangeID", SqlDbType.Char,17)			};
            parameters[0].Value = ChangeID;

            // DbHelperSQL.Exists receives the count(1) query and derives the returned bool from
            // it.
            return DbHelperSQL.Exists(strSql.ToString(),parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderCardChange model)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("insert into InsiderCardChange(");
            // This column list, the VALUES list below and the parameter array are matched position
            // by position. Eleven entries appear in each.
            strSql.Append("ChangeID,ShopID,OldInsiderID,NewInsiderID,ChangeDate,DealMan,InsiderName1,InsiderName2,OldCatalogName,NewCatalogName,Remark)");
            strSql.Append(" values (");
            strSql.Append("@ChangeID,@ShopID,@OldInsiderID,@NewInsiderID,@ChangeDate,@DealMan,@InsiderName1,@InsiderName2,@OldCatalogName,@NewCatalogName,@Remark)");
            // Remark is capped at 100 characters here, against the VarChar(50) used for the other
            // text columns.
            SqlParameter[] parameters = {
					new SqlParameter("@ChangeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@OldInsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@NewInsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@ChangeDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName1", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName2", SqlDbType.VarChar,50),
					new SqlParameter("@OldCatalogName", SqlDbType.VarChar,50),
					new SqlParameter("@NewCatalogName", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            // Assignment is by index, so parameters[0] must stay @ChangeID and parameters[10] must
            // stay @Remark for as long as the array keeps its present order.
            parameters[0].Value = model.ChangeID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.OldInsiderID;
            parameters[3].Value = model.NewInsiderID;
            // ChangeDate is sent as SQL DateTime. On the way back, GetDateTime in the row mapper
            // converts the stored value.
            parameters[4].Value = model.ChangeDate;
            parameters[5].Value = model.DealMan;
            parameters[6].Value = model.InsiderName1;
            parameters[7].Value = model.InsiderName2;
            parameters[8].Value = model.OldCatalogName;
            parameters[9].Value = model.NewCatalogName;
            parameters[10].Value = model.Remark;

            // ChangeID is taken from the model as given, so the caller must supply a unique
            // 17-character key before inserting.
            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderCardChange model)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("update InsiderCardChange set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("OldInsiderID=@OldInsiderID,");
            strSql.Append("NewInsiderID=@NewInsiderID,");
            strSql.Append("ChangeDate=@ChangeDate,");
            strSql.Append("DealMan=@DealMan,");
            strSql.Append("InsiderName1=@InsiderName1,");
            strSql.Append("InsiderName2=@InsiderName2,");
            strSql.Append("OldCatalogName=@OldCatalogName,");
            strSql.Append("NewCatalogName=@NewCatalogName,");
            strSql.Append("Remark=@Remark");
            strSql.Append(" where ChangeID=@ChangeID ");
            // Here the key parameter moves to the end: the ten SET values sit at indices 0 to 9
            // and @ChangeID sits at index 10. The assignments below depend on this layout, so it
            // differs from the layout in Add.
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@OldInsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@NewInsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@ChangeDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName1", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName2", SqlDbType.VarChar,50),
					new SqlParameter("@OldCatalogName", SqlDbType.VarChar,50),
					new SqlParameter("@NewCatalogName", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@ChangeID", SqlDbType.Char,17)};
            parameters[0].Value = model.ShopID;
            parameters[1].Value = model.OldInsiderID;
            parameters[2].Value = model.NewInsiderID;
            parameters[3].Value = model.ChangeDate;
            parameters[4].Value = model.DealMan;
            parameters[5].Value = model.InsiderName1;
            parameters[6].Value = model.InsiderName2;
            parameters[7].Value = model.OldCatalogName;
            parameters[8].Value = model.NewCatalogName;
            parameters[9].Value = model.Remark;
            // ChangeID is used only to find the row; it is never in the SET list, so Update cannot
            // re-key a record.
            parameters[10].Value = model.ChangeID;

            // When no record has this ChangeID, nothing is updated, and the void return gives the
            // caller no sign of that.
            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ChangeID)
        {
            StringBuilder strSql=new StringBuilder();
            // This is the T-SQL delete form without FROM; only the row matching @ChangeID is
            // removed.
            strSql.Append("delete InsiderCardChange ");
            strSql.Append(" where ChangeID=@ChangeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ChangeID", SqlDbType.Char,17)			};
            parameters[0].Value = ChangeID;

            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.InsiderCardChange GetModel(string ChangeID)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * From InsiderCardChange");
            strSql.Append(" where ChangeID=@ChangeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ChangeID", SqlDbType.Char)			};
            parameters[0].Value = ChangeID;

            MELSALIN.Model.InsiderCardChange model=new MELSALIN.Model.InsiderCardChange();
            // DbHelperSQL.Query returns a DataSet, and only its first table is inspected.
            DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
            // A missing ChangeID yields null rather than an empty model. If several rows ever
            // matched, only the first would be returned.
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
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM InsiderCardChange ");
            // Null strWhere throws on Trim. Blank or whitespace-only input returns every record.
            // Otherwise the text becomes the WHERE clause exactly as written, e.g. "ShopID='S01'"
            // filters to that shop.
            if(strWhere.Trim()!="")
            {
                strSql.Append(" where "+strWhere);
            }
            // This query is sent without a parameter array, so the condition must be complete SQL
            // text.
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// This is the typed form of GetDataSet: the same filtering, then one model per returned
        /// row. It never returns null for an empty result.
        /// </summary>
        public IList<MELSALIN.Model.InsiderCardChange> GetList(string strWhere)
        {
            DataSet ds = GetDataSet(strWhere);
            return GetList(ds);
        }

        #endregion
        /// <summary>
        /// One model is made for each row of the first table, kept in query order.
        /// </summary>
        private IList<MELSALIN.Model.InsiderCardChange> GetList(DataSet ds)
        {
            List<MELSALIN.Model.InsiderCardChange> modelList = new List<MELSALIN.Model.InsiderCardChange>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                modelList.Add(GetModel(row));
            }
            return modelList;
        }

        /// <summary>
        /// Each column is read by its name, so column order in the table does not matter, but
        /// renaming a column breaks this mapper. Conversion of nulls and types is left to
        /// ConvertObject.
        /// </summary>
        private MELSALIN.Model.InsiderCardChange GetModel(DataRow row)
        {
            MELSALIN.Model.InsiderCardChange model = new MELSALIN.Model.InsiderCardChange();
            model.ChangeID= ConvertObject.GetString(row["ChangeID"]);
            model.ShopID= ConvertObject.GetString(row["ShopID"]);
            model.OldInsiderID= ConvertObject.GetString(row["OldInsiderID"]);
            model.NewInsiderID= ConvertObject.GetString(row["NewInsiderID"]);
            // ChangeDate is the only non-string column here, so it is the only one that goes
            // through GetDateTime.
            model.ChangeDate= ConvertObject.GetDateTime(row["ChangeDate"]);
            model.DealMan= ConvertObject.GetString(row["DealMan"]);
            model.InsiderName1= ConvertObject.GetString(row["InsiderName1"]);
            model.InsiderName2= ConvertObject.GetString(row["InsiderName2"]);
            model.OldCatalogName= ConvertObject.GetString(row["OldCatalogName"]);
            model.NewCatalogName= ConvertObject.GetString(row["NewCatalogName"]);
            model.Remark= ConvertObject.GetString(row["Remark"]);
            return model;
        }

    }
}
