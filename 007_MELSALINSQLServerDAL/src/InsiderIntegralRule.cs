/*
 * Stores InsiderIntegralRule rows, keyed by ID, each pairing a ConsumeOverMoney amount with an
 * Integral count and a Remark. Writes build parameterized insert, update and delete statements and
 * run them through DbHelperSQL.ExecuteSql. Reads fetch rows with DbHelperSQL.Query and convert
 * each one with the private GetModel(DataRow), which both the single-row lookup and the list path
 * use. No method here compares amounts or works out points; the class only stores and returns the
 * rule values.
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
    /// 会员积分规则:数据访问类:InsiderIntegralRule
    /// </summary>
    public class InsiderIntegralRule : IInsiderIntegralRule
    {
        public InsiderIntegralRule()
        { }
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            // Existence is decided by counting the rows with this ID and passing that query to
            // DbHelperSQL.Exists.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from InsiderIntegralRule");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,50)			};
            parameters[0].Value = ID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderIntegralRule model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into InsiderIntegralRule(");
            strSql.Append("ID,ConsumeOverMoney,Integral,Remark)");
            strSql.Append(" values (");
            strSql.Append("@ID,@ConsumeOverMoney,@Integral,@Remark)");
            // Positions 0 to 3 line up with ID, ConsumeOverMoney, Integral and Remark in the
            // column list. ConsumeOverMoney is sent as Money and Integral as Int, so both values
            // must fit those SQL types.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ConsumeOverMoney", SqlDbType.Money,8),
					new SqlParameter("@Integral", SqlDbType.Int,4),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.ConsumeOverMoney;
            parameters[2].Value = model.Integral;
            parameters[3].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderIntegralRule model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update InsiderIntegralRule set ");
            strSql.Append("ConsumeOverMoney=@ConsumeOverMoney,");
            strSql.Append("Integral=@Integral,");
            strSql.Append("Remark=@Remark");
            // ID is only matched, never changed. The other three columns are all replaced from the
            // model, and an ID with no row makes the update change nothing.
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ConsumeOverMoney", SqlDbType.Money,8),
					new SqlParameter("@Integral", SqlDbType.Int,4),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.ConsumeOverMoney;
            parameters[2].Value = model.Integral;
            parameters[3].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            // Deleting an ID that is not present affects no rows.
            strSql.Append("delete InsiderIntegralRule ");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,50)			};
            parameters[0].Value = ID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.InsiderIntegralRule GetModel(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From InsiderIntegralRule");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
            parameters[0].Value = ID;

            MELSALIN.Model.InsiderIntegralRule model = new MELSALIN.Model.InsiderIntegralRule();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // The first matching row becomes the model; no match returns null, so callers must
            // check the result before using it.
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
            strSql.Append(" FROM InsiderIntegralRule ");
            // A blank filter returns every rule. Other text is appended after where as raw SQL and
            // must be a valid condition on these columns, and a null filter throws at Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderIntegralRule> GetList(string strWhere)
        {
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        private IList<MELSALIN.Model.InsiderIntegralRule> GetList(DataSet ds)
        {
            List<MELSALIN.Model.InsiderIntegralRule> list = new List<MELSALIN.Model.InsiderIntegralRule>();
            // Each row of Tables[0] becomes one model, in row order, and an empty table gives an
            // empty list.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;
        }

        /// <summary>
        /// 根据一行数据得到一个对象实体
        /// </summary>
        private MELSALIN.Model.InsiderIntegralRule GetModel(DataRow row)
        {
            MELSALIN.Model.InsiderIntegralRule model = new MELSALIN.Model.InsiderIntegralRule();
            
            // Columns are read by name, so a result without ID, ConsumeOverMoney, Integral or
            // Remark makes the DataRow indexer throw. ConvertObject reads ConsumeOverMoney as
            // decimal and Integral as int.
            model.ID = ConvertObject.GetString(row["ID"]);
            model.ConsumeOverMoney = ConvertObject.GetDecimal(row["ConsumeOverMoney"]);
            model.Integral = ConvertObject.GetInt(row["Integral"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            
            return model;
        }

        #endregion  BasicMethod
    }
}
