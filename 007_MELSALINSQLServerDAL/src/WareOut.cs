/*
 * Handles rows of the WareOut table, keyed by WareOutID, for the IWareOut interface. Each row
 * holds a shop, an out date, the people in the DealMan, MakeBillMan and AuditMan fields, and a
 * remark. Every method builds one SQL statement, runs it through DbHelperSQL and keeps nothing
 * between calls. Reads go through the private GetModel(DataRow), which GetModel(string) applies to
 * a single key and GetList applies to every row from GetDataSet.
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
	/// 商品出库单据编号数据访问层
	/// </summary>
	public class WareOut:IWareOut
	{
		public WareOut()
		{}
        #region IWareOut成员

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareOutID)
        {
            StringBuilder strSql = new StringBuilder();
            // WareOutID is bound as VarChar of 50 here, and the same type is used by every lookup
            // in this class. The count query is passed to DbHelperSQL.Exists, whose result is
            // returned.
            strSql.Append("select count(1) from WareOut");
            strSql.Append(" where WareOutID=@WareOutID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareOutID", SqlDbType.VarChar,50)			};
            parameters[0].Value = WareOutID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.WareOut model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into WareOut(");
            strSql.Append("WareOutID,ShopID,WareOutDate,DealMan,MakeBillMan,AuditMan,Remark)");
            strSql.Append(" values (");
            strSql.Append("@WareOutID,@ShopID,@WareOutDate,@DealMan,@MakeBillMan,@AuditMan,@Remark)");
            // The seven parameters are assigned by index below, so each Value line must keep the
            // position of its declaration; the SQL binds them by name. Remark may hold up to 200
            // characters.
            SqlParameter[] parameters = {
					new SqlParameter("@WareOutID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WareOutDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@MakeBillMan", SqlDbType.VarChar,50),
					new SqlParameter("@AuditMan", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,200)};
            parameters[0].Value = model.WareOutID;
            parameters[1].Value = model.ShopID;
            // WareOutDate is sent as SqlDbType.DateTime, which rejects dates before 1753, such as
            // DateTime.MinValue.
            parameters[2].Value = model.WareOutDate;
            parameters[3].Value = model.DealMan;
            parameters[4].Value = model.MakeBillMan;
            parameters[5].Value = model.AuditMan;
            parameters[6].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.WareOut model)
        {
            StringBuilder strSql = new StringBuilder();
            // Overwrites all six non-key columns from the model; WareOutID only chooses the row,
            // so it cannot be renamed here, and an unknown ID changes nothing.
            strSql.Append("update WareOut set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("WareOutDate=@WareOutDate,");
            strSql.Append("DealMan=@DealMan,");
            strSql.Append("MakeBillMan=@MakeBillMan,");
            strSql.Append("AuditMan=@AuditMan,");
            strSql.Append("Remark=@Remark");
            strSql.Append(" where WareOutID=@WareOutID ");
            // Declared key-first although the SQL uses it last; named binding makes the position
            // irrelevant.
            SqlParameter[] parameters = {
					new SqlParameter("@WareOutID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WareOutDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@MakeBillMan", SqlDbType.VarChar,50),
					new SqlParameter("@AuditMan", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,200)};
            parameters[0].Value = model.WareOutID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.WareOutDate;
            parameters[3].Value = model.DealMan;
            parameters[4].Value = model.MakeBillMan;
            parameters[5].Value = model.AuditMan;
            parameters[6].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string WareOutID)
        {

            StringBuilder strSql = new StringBuilder();
            // An unknown WareOutID deletes nothing.
            strSql.Append("delete WareOut ");
            strSql.Append(" where WareOutID=@WareOutID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareOutID", SqlDbType.VarChar,50)			};
            parameters[0].Value = WareOutID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.WareOut GetModel(string WareOutID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * from WareOut ");
            strSql.Append(" where WareOutID=@WareOutID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareOutID", SqlDbType.VarChar,50)			};
            parameters[0].Value = WareOutID;

            MELSALIN.Model.WareOut model = new MELSALIN.Model.WareOut();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first row is turned into a model; when nothing matches, null is returned.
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
            strSql.Append(" FROM WareOut ");
            // strWhere is concatenated as a raw condition. For example "ShopID='S1'" gives "select
            // *  FROM WareOut  where ShopID='S1'". An empty or blank string gives every row, and
            // null throws at Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            // This query carries no SqlParameter, so values must be written into strWhere itself.
            return DbHelperSQL.Query(strSql.ToString());
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.WareOut> GetList(string strWhere)
        {
            // Runs GetDataSet with the same filter and maps the result through the private
            // overload.
            return GetList(GetDataSet(strWhere));
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        private IList<MELSALIN.Model.WareOut> GetList(DataSet ds)
        {
            List<MELSALIN.Model.WareOut> list = new List<MELSALIN.Model.WareOut>();
            // Reads Tables[0] only; an empty result gives an empty list, never null.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;

        }
        #region Private
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        private MELSALIN.Model.WareOut GetModel(DataRow row)
        {
            MELSALIN.Model.WareOut model = new MELSALIN.Model.WareOut();
            // Columns are read by name; WareOutDate goes through ConvertObject.GetDateTime and the
            // rest through ConvertObject.GetString.
            model.WareOutID = ConvertObject.GetString(row["WareOutID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.WareOutDate = ConvertObject.GetDateTime(row["WareOutDate"]);
            model.DealMan = ConvertObject.GetString(row["DealMan"]);
            model.MakeBillMan = ConvertObject.GetString(row["MakeBillMan"]);
            model.AuditMan = ConvertObject.GetString(row["AuditMan"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            return model;
        }

        #endregion

        #endregion
	}
}
