/*
 * Stores and loads rows of the InsiderIntegralConsumeWare table, keyed by ID and linked to an
 * order through OrderID, for the IInsiderIntegralConsumeWare interface. Add, Update and Delete
 * each send one parameterized statement through DbHelperSQL.ExecuteSql. Exists and
 * GetModel(string) look up a single ID. GetList runs the text filter of GetDataSet and turns each
 * returned row into a Model.InsiderIntegralConsumeWare with the private GetModel(DataRow). Nothing
 * is kept between calls.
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
	/// 数据访问层
	/// </summary>
	public class InsiderIntegralConsumeWare:IInsiderIntegralConsumeWare
	{
		public InsiderIntegralConsumeWare()
		{}
        #region IInsiderIntegralConsumeWare成员
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            // The count query for this ID is passed to DbHelperSQL.Exists, and its result is
            // returned as it comes back.
            strSql.Append("select count(1) from InsiderIntegralConsumeWare");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
            parameters[0].Value = ID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderIntegralConsumeWare model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into InsiderIntegralConsumeWare(");
            strSql.Append("ID,OrderID,WareName,Spec,Unit,Amount)");
            strSql.Append(" values (");
            strSql.Append("@ID,@OrderID,@WareName,@Spec,@Unit,@Amount)");
            // The six parameters are filled by index, so the order of the Value lines below must
            // match this list. Amount is the only integer; the other five are strings.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),  
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Amount", SqlDbType.Int,4)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.WareName;
            parameters[3].Value = model.Spec;
            parameters[4].Value = model.Unit;
            parameters[5].Value = model.Amount;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderIntegralConsumeWare model)
        {
            StringBuilder strSql = new StringBuilder();
            // Every non-key column is overwritten from the model, so a model with only some fields
            // set writes its other fields as they stand. ID stays in the where clause and cannot
            // be changed here.
            strSql.Append("update InsiderIntegralConsumeWare set ");
            strSql.Append("OrderID=@OrderID,");
            strSql.Append("WareName=@WareName,");
            strSql.Append("Spec=@Spec,");
            strSql.Append("Unit=@Unit,");
            strSql.Append("Amount=@Amount");
            strSql.Append(" where ID=@ID ");
            // ID is listed first but used last in the SQL; SqlClient binds by parameter name, so
            // the mismatch in position does no harm.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Amount", SqlDbType.Int,4)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.WareName;
            parameters[3].Value = model.Spec;
            parameters[4].Value = model.Unit;
            parameters[5].Value = model.Amount;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {

            StringBuilder strSql = new StringBuilder();
            // A missing ID deletes no row.
            strSql.Append("delete InsiderIntegralConsumeWare ");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
            parameters[0].Value = ID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.InsiderIntegralConsumeWare GetModel(string ID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From InsiderIntegralConsumeWare");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
            parameters[0].Value = ID;

            MELSALIN.Model.InsiderIntegralConsumeWare model = new MELSALIN.Model.InsiderIntegralConsumeWare();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first matching row is converted; with no match the method returns null.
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
            strSql.Append(" FROM InsiderIntegralConsumeWare ");
            // The filter text becomes part of the SQL exactly as given, and values inside it need
            // their own quoting. "OrderID='A1'" gives "select *  FROM InsiderIntegralConsumeWare
            // where OrderID='A1'", while "" or "  " gives the whole table; null throws at Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderIntegralConsumeWare> GetList(string strWhere)
        {
            // GetDataSet runs first, so the same rules for strWhere apply, and the private
            // overload then maps the rows.
            return GetList(GetDataSet(strWhere));
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        private IList<MELSALIN.Model.InsiderIntegralConsumeWare> GetList(DataSet ds)
        {
            List<MELSALIN.Model.InsiderIntegralConsumeWare> list = new List<MELSALIN.Model.InsiderIntegralConsumeWare>();
            // Reads only Tables[0]; no rows gives an empty list.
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
        private MELSALIN.Model.InsiderIntegralConsumeWare GetModel(DataRow row)
        {
            MELSALIN.Model.InsiderIntegralConsumeWare model = new MELSALIN.Model.InsiderIntegralConsumeWare();
            // Each column is looked up by name. Amount goes through ConvertObject.GetInt, and the
            // other five columns through ConvertObject.GetString.
            model.ID = ConvertObject.GetString(row["ID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.WareName = ConvertObject.GetString(row["WareName"]);
            model.Spec = ConvertObject.GetString(row["Spec"]);
            model.Unit = ConvertObject.GetString(row["Unit"]);
            model.Amount = ConvertObject.GetInt(row["Amount"]);
            return model;
        }
        #endregion

        #endregion
	}
}
