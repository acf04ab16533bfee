/*
 * Maps rows of the EmployeeWageItem table to and from MELSALIN.Model.EmployeeWageItem objects,
 * using parameterized SQL that DbHelperSQL runs. Add and Update fill a four-element parameter
 * array by position, so the column list, the parameter array and the index assignments must stay
 * in the same order. Reads follow one path: GetList(string) gets raw rows from GetDataSet, then
 * the private GetList(DataSet) turns each row into a model with the private GetModel(DataRow),
 * which GetModel(string) also uses for its single row. The class has no fields, so every call
 * builds its own command text and parameters.
 */
using System;
using System.Data;
using System.Text;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using System.Data.SqlClient;
using MELSALIN.Common;
using MELSALIN.Model;
namespace MELSALIN.SQLServerDAL
{
    /// <summary>
    /// 员工工资项目:数据访问类:EmployeeWageItem
    /// </summary>
    public class EmployeeWageItem : IEmployeeWageItem
    {
        public EmployeeWageItem()
        { }
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WageItemID)
        {
            // Counts the rows whose WageItemID equals the given key and passes that count query to
            // DbHelperSQL.Exists, returning its answer unchanged.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from EmployeeWageItem");
            strSql.Append(" where WageItemID=@WageItemID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WageItemID", SqlDbType.Char,50)			};
            parameters[0].Value = WageItemID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.EmployeeWageItem model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into EmployeeWageItem(");
            strSql.Append("WageItemID,ShopID,WageItemName,WhetherAllowDelete)");
            strSql.Append(" values (");
            strSql.Append("@WageItemID,@ShopID,@WageItemName,@WhetherAllowDelete)");
            // Indexes 0 to 3 match the column order WageItemID, ShopID, WageItemName,
            // WhetherAllowDelete above. A new column needs an entry in the column list, the values
            // list, this array and the assignments below, plus a read in GetModel(DataRow).
            SqlParameter[] parameters = {
					new SqlParameter("@WageItemID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WageItemName", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherAllowDelete", SqlDbType.Bit,1)};
            parameters[0].Value = model.WageItemID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.WageItemName;
            parameters[3].Value = model.WhetherAllowDelete;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.EmployeeWageItem model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update EmployeeWageItem set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("WageItemName=@WageItemName,");
            strSql.Append("WhetherAllowDelete=@WhetherAllowDelete");
            // WageItemID only selects the row and is never written, so Update cannot change an
            // item's key. An ID with no matching row changes nothing.
            strSql.Append(" where WageItemID=@WageItemID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WageItemID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WageItemName", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherAllowDelete", SqlDbType.Bit,1)};
            parameters[0].Value = model.WageItemID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.WageItemName;
            parameters[3].Value = model.WhetherAllowDelete;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string WageItemID)
        {

            StringBuilder strSql = new StringBuilder();
            // Removes only the rows whose WageItemID matches, so an unknown ID leaves the table as
            // it was.
            strSql.Append("delete EmployeeWageItem ");
            strSql.Append(" where WageItemID=@WageItemID ");
            SqlParameter[] parameters = {
					new SqlParameter("@WageItemID", SqlDbType.Char,50)			};
            parameters[0].Value = WageItemID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.EmployeeWageItem GetModel(string wageItemID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From EmployeeWageItem");
            strSql.Append(" where wageItemID=@wageItemID ");
            SqlParameter[] parameters = {
					new SqlParameter("@wageItemID", SqlDbType.Char)			};
            parameters[0].Value = wageItemID;

            MELSALIN.Model.EmployeeWageItem model = new MELSALIN.Model.EmployeeWageItem();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first row of the first table is read. When the key matches nothing the
            // method returns null rather than an empty model, so callers must test the result.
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
            strSql.Append(" FROM EmployeeWageItem ");
            // An empty or whitespace-only filter returns the whole table. Any other text is
            // appended verbatim after where, so it must be a valid SQL condition on this table's
            // columns. A null filter throws NullReferenceException at Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.EmployeeWageItem> GetList(string strWhere)
        {
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        private IList<MELSALIN.Model.EmployeeWageItem> GetList(DataSet ds)
        {
            List<MELSALIN.Model.EmployeeWageItem> list = new List<MELSALIN.Model.EmployeeWageItem>();
            // Reads only ds.Tables[0], and an empty result gives an empty list, never null.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;
        }

        /// <summary>
        /// 根据一行数据得到一个对象实体
        /// </summary>
        private MELSALIN.Model.EmployeeWageItem GetModel(DataRow row)
        {
            MELSALIN.Model.EmployeeWageItem model = new MELSALIN.Model.EmployeeWageItem();

            // Columns are read by name, so a renamed or missing column makes the DataRow indexer
            // throw; each value passes through ConvertObject before it is assigned.
            model.WageItemID = ConvertObject.GetString(row["WageItemID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.WageItemName = ConvertObject.GetString(row["WageItemName"]);
            model.WhetherAllowDelete = ConvertObject.GetBool(row["WhetherAllowDelete"]);

            return model;
        }
        #endregion  BasicMethod
    }
}
