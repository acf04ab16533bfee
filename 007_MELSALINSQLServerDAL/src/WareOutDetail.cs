/*
 * Maps rows of the WareOutDetail table to MELSALIN.Model.WareOutDetail objects and back through
 * DbHelperSQL, implementing IWareOutDetail. Exists, Add, Update and GetModel each work on one row
 * keyed by WareOutDetailID. Delete works on WareOutID instead, so it removes every detail line
 * sharing one WareOutID. The list reads take a raw filter string and map each row of the first
 * result table through the private GetModel(DataRow). No fields are kept, so each call stands
 * alone.
 */
using System.Data.SqlClient;
using System.Text;
using System.Data;
using System;
using System.Collections.Generic;
using MELSALIN.DBUtility;
using MELSALIN.Common;

namespace MELSALIN.SQLServerDAL
{
    /// <summary>
    /// 数据访问类:WareOutDetail
    /// </summary>
    public class WareOutDetail : MELSALIN.IDAL.IWareOutDetail
    {
        public WareOutDetail()
        { }

        #region  IWareOutDetail成员

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareOutDetailID)
        {
            // Counts rows with this WareOutDetailID and returns whatever DbHelperSQL.Exists
            // reports for that count query.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from WareOutDetail");
            strSql.Append(" where WareOutDetailID=@WareOutDetailID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareOutDetailID", SqlDbType.Char,50)			};
            parameters[0].Value = WareOutDetailID;
            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.WareOutDetail model)
        {
            // Inserts one detail line with all eight columns. Placeholders are bound by name, but
            // the values below are assigned by array index, so declaration order and the index
            // assignments must match.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into WareOutDetail(");
            strSql.Append("WareOutDetailID,WareOutID,WareID,WareName,Spec,Unit,Amount,ShortName)");
            strSql.Append(" values (");
            strSql.Append("@WareOutDetailID,@WareOutID,@WareID,@WareName,@Spec,@Unit,@Amount,@ShortName)");
            // WareOutDetailID and WareID are sent as Char(17), WareOutID as VarChar(50), and
            // Amount as Decimal.
            SqlParameter[] parameters = {
					new SqlParameter("@WareOutDetailID", SqlDbType.Char,17),
					new SqlParameter("@WareOutID", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Amount", SqlDbType.Decimal,9),
					new SqlParameter("@ShortName", SqlDbType.VarChar,50)};
            parameters[0].Value = model.WareOutDetailID;
            parameters[1].Value = model.WareOutID;
            parameters[2].Value = model.WareID;
            parameters[3].Value = model.WareName;
            parameters[4].Value = model.Spec;
            parameters[5].Value = model.Unit;
            parameters[6].Value = model.Amount;
            parameters[7].Value = model.ShortName;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.WareOutDetail model)
        {
            // Rewrites all seven non-key columns of the row matching WareOutDetailID, including
            // WareOutID, so a line can be moved to another WareOutID. The key itself stays fixed.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update WareOutDetail set ");
            strSql.Append("WareOutID=@WareOutID,");
            strSql.Append("WareID=@WareID,");
            strSql.Append("WareName=@WareName,");
            strSql.Append("Spec=@Spec,");
            strSql.Append("Unit=@Unit,");
            strSql.Append("Amount=@Amount,");
            strSql.Append("ShortName=@ShortName");
            strSql.Append(" where WareOutDetailID=@WareOutDetailID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareOutDetailID", SqlDbType.Char,17),
					new SqlParameter("@WareOutID", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Amount", SqlDbType.Decimal,9),
					new SqlParameter("@ShortName", SqlDbType.VarChar,50)};
            parameters[0].Value = model.WareOutDetailID;
            parameters[1].Value = model.WareOutID;
            parameters[2].Value = model.WareID;
            parameters[3].Value = model.WareName;
            parameters[4].Value = model.Spec;
            parameters[5].Value = model.Unit;
            parameters[6].Value = model.Amount;
            parameters[7].Value = model.ShortName;

            // The affected-row count is not read, so this method does not report a WareOutDetailID
            // that matched no row.
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string WareOutID)
        {

            // Deletes by WareOutID, not by WareOutDetailID. If WareOutID 'W1' holds three lines,
            // all three rows go in one statement, and the method reports nothing about how many
            // rows matched, including zero.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete WareOutDetail ");
            strSql.Append(" where WareOutID=@WareOutID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareOutID", SqlDbType.VarChar,50)			};
            parameters[0].Value = WareOutID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.WareOutDetail GetModel(string WareOutDetailID)
        {

            // Returns the single row for WareOutDetailID, mapped through GetModel(DataRow), or
            // null when no row matches.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * from WareOutDetail ");
            strSql.Append(" where WareOutDetailID=@WareOutDetailID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareOutDetailID", SqlDbType.VarChar,50)			};
            parameters[0].Value = WareOutDetailID;


            MELSALIN.Model.WareOutDetail model = new MELSALIN.Model.WareOutDetail();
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
            // strWhere is appended verbatim after " where ". Blank or whitespace-only text returns
            // the whole table, and a null strWhere throws NullReferenceException at Trim.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM WareOutDetail ");
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.WareOutDetail> GetList(string strWhere)
        {
            // Runs GetDataSet with the same filter and maps each resulting row through
            // GetList(DataSet).
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// Keeps the row order of the first table; an empty result gives an empty list, never null.
        /// </summary>
        IList<MELSALIN.Model.WareOutDetail> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.WareOutDetail> resultList = new List<MELSALIN.Model.WareOutDetail>();

            foreach (DataRow row in ds.Tables[0].Rows)
            {
                resultList.Add(GetModel(row));
            }

            return resultList;
        }

        /// <summary>
        /// Fills each of the eight model properties from the column of the same name through
        /// ConvertObject. Amount uses the decimal getter and every other column the string getter.
        /// A row lacking any of these columns throws ArgumentException.
        /// </summary>
        MELSALIN.Model.WareOutDetail GetModel(DataRow row)
        {
            MELSALIN.Model.WareOutDetail model = new MELSALIN.Model.WareOutDetail();

            model.WareOutDetailID = ConvertObject.GetString(row["WareOutDetailID"]);
            model.WareOutID = ConvertObject.GetString(row["WareOutID"]);
            model.WareID = ConvertObject.GetString(row["WareID"]);
            model.WareName = ConvertObject.GetString(row["WareName"]);
            model.Spec = ConvertObject.GetString(row["Spec"]);
            model.Unit = ConvertObject.GetString(row["Unit"]);
            model.Amount = ConvertObject.GetDecimal(row["Amount"]);
            model.ShortName = ConvertObject.GetString(row["ShortName"]);

            return model;
        }

        #endregion  IWareOutDetail成员
    }
}
