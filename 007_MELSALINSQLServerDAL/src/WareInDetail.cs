/*
 * Reads and writes line rows of the WareInDetail table. Each line holds a ware's id, name, spec,
 * unit, decimal Amount and short name under a parent WareInID. Add and Update send all eight
 * columns as parameters through DbHelperSQL.ExecuteSql, while Delete removes every line of one
 * WareInID at once. Reads return either one row by WareInDetailID or a set filtered by the caller,
 * and all of them map rows through the private GetModel(DataRow). A new column therefore has to be
 * added there, in both column lists and in both parameter arrays.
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
    /// 数据访问类:WareInDetail
    /// </summary>
    public class WareInDetail : IWareInDetail
    {
        public WareInDetail()
        { }
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareInDetailID)
        {
            // Counts rows with this WareInDetailID and lets DbHelperSQL.Exists turn that count
            // into the bool.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from WareInDetail");
            strSql.Append(" where WareInDetailID=@WareInDetailID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareInDetailID", SqlDbType.Char,50)			};
            parameters[0].Value = WareInDetailID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.WareInDetail model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into WareInDetail(");
            strSql.Append("WareInDetailID,WareInID,WareID,WareName,Spec,Unit,Amount,ShortName)");
            strSql.Append(" values (");
            strSql.Append("@WareInDetailID,@WareInID,@WareID,@WareName,@Spec,@Unit,@Amount,@ShortName)");
            // Amount is sent as Decimal. WareInDetailID and WareID go as fixed-length Char, and
            // the other string columns go as VarChar. Because parameters bind by name, this
            // array's order only has to match the index assignments below.
            SqlParameter[] parameters = {
					new SqlParameter("@WareInDetailID", SqlDbType.Char,17),
					new SqlParameter("@WareInID", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Amount", SqlDbType.Decimal,9),
					new SqlParameter("ShortName",SqlDbType.VarChar,50)};
            parameters[0].Value = model.WareInDetailID;
            parameters[1].Value = model.WareInID;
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
        public void Update(MELSALIN.Model.WareInDetail model)
        {
            // Rewrites all seven non-key columns from the model, including WareInID, so an update
            // can move a line under a different parent. The row is found by WareInDetailID, which
            // is never changed here.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update WareInDetail set ");
            strSql.Append("WareInID=@WareInID,");
            strSql.Append("WareID=@WareID,");
            strSql.Append("WareName=@WareName,");
            strSql.Append("Spec=@Spec,");
            strSql.Append("Unit=@Unit,");
            strSql.Append("Amount=@Amount,");
            strSql.Append("ShortName=@ShortName");
            strSql.Append(" where WareInDetailID=@WareInDetailID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareInDetailID", SqlDbType.Char,17),
					new SqlParameter("@WareInID", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Amount", SqlDbType.Decimal,9),
					new SqlParameter("ShortName",SqlDbType.VarChar,50)};
            parameters[0].Value = model.WareInDetailID;
            parameters[1].Value = model.WareInID;
            parameters[2].Value = model.WareID;
            parameters[3].Value = model.WareName;
            parameters[4].Value = model.Spec;
            parameters[5].Value = model.Unit;
            parameters[6].Value = model.Amount;
            parameters[7].Value = model.ShortName;
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string WareInID)
        {

            // The argument is a WareInID, the parent key, so this removes every line of that entry
            // rather than a single line. For example, three lines sharing WareInID 'W1' are all
            // deleted by Delete("W1").
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete WareInDetail ");
            strSql.Append(" where WareInID=@WareInID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareInID", SqlDbType.VarChar,50)			};
            parameters[0].Value = WareInID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.WareInDetail GetModel(string WareInDetailID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * from WareInDetail ");
            strSql.Append(" where WareInDetailID=@WareInDetailID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WareInDetailID", SqlDbType.Char,50)			};
            parameters[0].Value = WareInDetailID;

            MELSALIN.Model.WareInDetail model = new MELSALIN.Model.WareInDetail();
            // Only the first matching row is mapped. If no row has this WareInDetailID, null comes
            // back and the caller must check for it.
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
            strSql.Append(" FROM WareInDetail ");
            // strWhere is appended as-is after " where ", so it must be a full SQL condition such
            // as "WareInID='W1'". A blank string returns the whole table, and a null one throws on
            // Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// The public list read runs GetDataSet with the same filter and maps every returned row.
        /// </summary>
        public IList<MELSALIN.Model.WareInDetail> GetList(string strWhere)
        {
            return GetList(GetDataSet(strWhere));
        }

        private IList<MELSALIN.Model.WareInDetail> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.WareInDetail> theList = new List<MELSALIN.Model.WareInDetail>();
            // No ORDER BY is added in GetDataSet, so the list follows whatever row order SQL
            // Server returns. An empty result gives an empty list, not null.
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                theList.Add(GetModel(dr));
            }
            return theList;
        }

        private MELSALIN.Model.WareInDetail GetModel(DataRow row)
        {
            // The only non-string field, Amount, is read with GetDecimal. Every other column uses
            // GetString, and each column name must exist in the result or the DataRow indexer
            // throws.
            MELSALIN.Model.WareInDetail theObject = new MELSALIN.Model.WareInDetail();
            theObject.WareInDetailID = ConvertObject.GetString(row["WareInDetailID"]);
            theObject.WareInID = ConvertObject.GetString(row["WareInID"]);
            theObject.WareID = ConvertObject.GetString(row["WareID"]);
            theObject.WareName = ConvertObject.GetString(row["WareName"]);
            theObject.Spec = ConvertObject.GetString(row["Spec"]);
            theObject.Unit = ConvertObject.GetString(row["Unit"]);
            theObject.Amount = ConvertObject.GetDecimal(row["Amount"]);
            theObject.ShortName = ConvertObject.GetString(row["ShortName"]);
            return theObject;
        }
        #endregion  BasicMethod
    }
}
