/*
 * Reads and writes rows of the EmployeeHortatePunish table on SQL Server, keyed by a VarChar ID,
 * and turns them into MELSALIN.Model.EmployeeHortatePunish objects. Each public method builds SQL
 * in a StringBuilder and calls the static DbHelperSQL helper. Keyed operations send named
 * SqlParameters, while GetDataSet appends caller-written WHERE text. Lists are built by
 * GetList(string), which calls GetDataSet and then the private GetList(DataSet). That in turn
 * calls the private GetModel(DataRow) per row, the same mapper used by GetModel(string).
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
	/// 数据访问类:EmployeeHortatePunish
	/// </summary>
	public class EmployeeHortatePunish:IEmployeeHortatePunish
	{
        /// <summary>
        /// The class has no fields, so nothing carries over between calls and the methods need no
        /// particular order.
        /// </summary>
        public EmployeeHortatePunish()
		{}
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            // The count query gives one number of rows with this ID, and DbHelperSQL.Exists
            // reduces that result to the returned bool.
            strSql.Append("select count(1) from EmployeeHortatePunish");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17)			};
            parameters[0].Value = ID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.EmployeeHortatePunish model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into EmployeeHortatePunish(");
            // Seven columns are paired by position with the seven values in the next list, so both
            // lists must stay in step.
            strSql.Append("ID,ShopID,EmployeeName,EventType,EventDate,EventMoney,EventCause)");
            strSql.Append(" values (");
            strSql.Append("@ID,@ShopID,@EmployeeName,@EventType,@EventDate,@EventMoney,@EventCause)");
            // The assignments below use these indexes. For example, parameters[3] is @EventType,
            // declared TinyInt, and parameters[4] is @EventDate, declared DateTime. Reordering
            // this array without reordering the assignments would put values into the wrong
            // parameters.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@EmployeeName", SqlDbType.VarChar,50),
					new SqlParameter("@EventType", SqlDbType.TinyInt,1),
					new SqlParameter("@EventDate", SqlDbType.DateTime),
					new SqlParameter("@EventMoney", SqlDbType.Money,8),
					new SqlParameter("@EventCause", SqlDbType.VarChar,50)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.EmployeeName;
            parameters[3].Value = model.EventType;
            parameters[4].Value = model.EventDate;
            parameters[5].Value = model.EventMoney;
            parameters[6].Value = model.EventCause;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.EmployeeHortatePunish model)
        {
            StringBuilder strSql = new StringBuilder();
            // All six non-key columns are rewritten from the model, so the caller must supply
            // every field, not just the changed ones.
            strSql.Append("update EmployeeHortatePunish set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("EmployeeName=@EmployeeName,");
            strSql.Append("EventType=@EventType,");
            strSql.Append("EventDate=@EventDate,");
            strSql.Append("EventMoney=@EventMoney,");
            strSql.Append("EventCause=@EventCause");
            // ID only selects the row. When no row has this ID, nothing is changed and the method
            // still returns without a result.
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@EmployeeName", SqlDbType.VarChar,50),
					new SqlParameter("@EventType", SqlDbType.TinyInt,1),
					new SqlParameter("@EventDate", SqlDbType.DateTime),
					new SqlParameter("@EventMoney", SqlDbType.Money,8),
					new SqlParameter("@EventCause", SqlDbType.VarChar,50)};
            // Index 0 feeds the WHERE key, and indexes 1 to 6 feed the SET list, in the same
            // layout as Add.
            parameters[0].Value = model.ID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.EmployeeName;
            parameters[3].Value = model.EventType;
            parameters[4].Value = model.EventDate;
            parameters[5].Value = model.EventMoney;
            parameters[6].Value = model.EventCause;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {

            StringBuilder strSql = new StringBuilder();
            // "delete EmployeeHortatePunish" is T-SQL shorthand for DELETE FROM. It removes every
            // row with the given ID.
            strSql.Append("delete EmployeeHortatePunish ");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17)			};
            parameters[0].Value = ID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.EmployeeHortatePunish GetModel(string ID)
        {

            StringBuilder strSql = new StringBuilder();
            // select * supplies every column that GetModel(DataRow) reads by name.
            strSql.Append("select * From EmployeeHortatePunish");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17)			};
            parameters[0].Value = ID;

            MELSALIN.Model.EmployeeHortatePunish model = new MELSALIN.Model.EmployeeHortatePunish();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first row returned is mapped. With no rows, the result is null, so callers
            // must test for it.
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
            // strWhere is raw SQL appended after WHERE, e.g. "EventType=1" gives select * FROM
            // EmployeeHortatePunish where EventType=1. A null strWhere would throw at Trim().
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM EmployeeHortatePunish ");
            // A blank or whitespace-only filter leaves out WHERE and returns the whole table.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        ///得到一个对象列表
        /// </summary>
        public IList<MELSALIN.Model.EmployeeHortatePunish> GetList(string strWhere)
        {
            // Query and mapping are chained, so callers get typed objects instead of a DataSet.
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 构建对象列表
        /// </summary>
        /// <param name="ds"></param>
        /// <returns></returns>
        private IList<MELSALIN.Model.EmployeeHortatePunish> GetList(DataSet ds)
        {
            // The list is empty, not null, when no rows come back, and it keeps the DataSet's row
            // order.
            List<MELSALIN.Model.EmployeeHortatePunish> EmployeeHortatePunishList = new List<MELSALIN.Model.EmployeeHortatePunish>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                EmployeeHortatePunishList.Add(GetModel(row));
            }

            return EmployeeHortatePunishList;
        }

        /// <summary>
        /// 构建对象实体
        /// </summary>
        /// <param name="row"></param>
        /// <returns></returns>
        private MELSALIN.Model.EmployeeHortatePunish GetModel(DataRow row)
        {
            MELSALIN.Model.EmployeeHortatePunish model = new MELSALIN.Model.EmployeeHortatePunish();
            // Each column must be present in the row. The readers match the write types: EventType
            // goes through Getbyte for TinyInt, EventDate through GetDateTime, and EventMoney
            // through GetDecimal for Money.
            model.ID = ConvertObject.GetString(row["ID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.EmployeeName = ConvertObject.GetString(row["EmployeeName"]);
            model.EventType = ConvertObject.Getbyte(row["EventType"]);
            model.EventDate = ConvertObject.GetDateTime(row["EventDate"]);
            model.EventMoney = ConvertObject.GetDecimal(row["EventMoney"]);
            model.EventCause = ConvertObject.GetString(row["EventCause"]);

            return model;
        }

        #endregion  BasicMethod
	}
}
