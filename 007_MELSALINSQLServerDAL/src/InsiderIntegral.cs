/*
 * Maps the InsiderIntegral table to model objects and back, using parameterized SQL keyed on a
 * fixed 17-character ID, plus a query filtered by free text. Each public method builds its SQL in
 * a StringBuilder, fills a SqlParameter array from its argument or model, and passes both to
 * DbHelperSQL. Read paths get a DataSet from DbHelperSQL.Query and send every row through the
 * private GetModel(DataRow), so GetModel(string) and GetList produce models the same way. The
 * class holds no fields, so calls share no state and need no order.
 */
namespace MELSALIN.SQLServerDAL
{
    using MELSALIN.Common;
    using MELSALIN.DBUtility;
    using MELSALIN.IDAL;
    using MELSALIN.Model;
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Data.SqlClient;
    using System.Text;

    public class InsiderIntegral : IInsiderIntegral
    {
        public bool Exists(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from InsiderIntegral");
            strSql.Append(" where ID=@ID ");
            // ID is declared as Char with size 0x11, which is 17 characters, the same width Add,
            // Update and Delete use for it. The query returns a single count, and the bool comes
            // from DbHelperSQL.Exists.
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char, 0x11) };
            parameters[0].Value = ID;
            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }

        public void Add(MELSALIN.Model.InsiderIntegral model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into InsiderIntegral(");
            strSql.Append("ID,InsiderID,ShopID,OrderID,OrderType,ConsumeMoney,ConsumeDate,IntegralValue,Remark)");
            strSql.Append(" values (");
            strSql.Append("@ID,@InsiderID,@ShopID,@OrderID,@OrderType,@ConsumeMoney,@ConsumeDate,@IntegralValue,@Remark)");
            // SqlClient binds parameters by name, so the array order only has to match the index
            // assignments below. ConsumeMoney is sent as Money and IntegralValue as Float, but the
            // row mapping later reads both back through GetDecimal.
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char, 0x11), new SqlParameter("@InsiderID", SqlDbType.VarChar, 50), new SqlParameter("@ShopID", SqlDbType.VarChar, 100), new SqlParameter("@OrderID", SqlDbType.VarChar, 50), new SqlParameter("@OrderType", SqlDbType.Char, 1), new SqlParameter("@ConsumeMoney", SqlDbType.Money, 8), new SqlParameter("@ConsumeDate", SqlDbType.DateTime), new SqlParameter("@IntegralValue", SqlDbType.Float, 8), new SqlParameter("@Remark", SqlDbType.VarChar, 100) };
            parameters[0].Value = model.ID;
            parameters[1].Value = model.InsiderID;
            parameters[2].Value = model.ShopID;
            parameters[3].Value = model.OrderID;
            parameters[4].Value = model.OrderType;
            parameters[5].Value = model.ConsumeMoney;
            parameters[6].Value = model.ConsumeDate;
            parameters[7].Value = model.IntegralValue;
            parameters[8].Value = model.Remark;
            // Nothing here calls Exists first, so whether a repeated ID is accepted depends on the
            // table's own keys.
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        public void Update(MELSALIN.Model.InsiderIntegral model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update InsiderIntegral set ");
            strSql.Append("InsiderID=@InsiderID,");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("OrderID=@OrderID,");
            strSql.Append("OrderType=@OrderType,");
            strSql.Append("ConsumeMoney=@ConsumeMoney,");
            strSql.Append("ConsumeDate=@ConsumeDate,");
            strSql.Append("IntegralValue=@IntegralValue,");
            strSql.Append("Remark=@Remark");
            // All eight non-key columns are overwritten from the model, so a caller changing one
            // field must pass a fully loaded model. An ID with no row updates nothing, and the
            // void return gives no sign of that.
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char, 0x11), new SqlParameter("@InsiderID", SqlDbType.VarChar, 50), new SqlParameter("@ShopID", SqlDbType.VarChar, 100), new SqlParameter("@OrderID", SqlDbType.VarChar, 50), new SqlParameter("@OrderType", SqlDbType.Char, 1), new SqlParameter("@ConsumeMoney", SqlDbType.Money, 8), new SqlParameter("@ConsumeDate", SqlDbType.DateTime), new SqlParameter("@IntegralValue", SqlDbType.Float, 8), new SqlParameter("@Remark", SqlDbType.VarChar, 100) };
            parameters[0].Value = model.ID;
            parameters[1].Value = model.InsiderID;
            parameters[2].Value = model.ShopID;
            parameters[3].Value = model.OrderID;
            parameters[4].Value = model.OrderType;
            parameters[5].Value = model.ConsumeMoney;
            parameters[6].Value = model.ConsumeDate;
            parameters[7].Value = model.IntegralValue;
            parameters[8].Value = model.Remark;
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        public void Delete(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete InsiderIntegral ");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char, 0x11) };
            parameters[0].Value = ID;
            // The void return reports neither a match nor the number of rows removed.
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        public MELSALIN.Model.InsiderIntegral GetModel(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From InsiderIntegral");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char) };
            parameters[0].Value = ID;
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first row of the first table is mapped. When nothing matches, the method
            // returns null rather than an empty model.
            if (ds.Tables[0].Rows.Count > 0)
            {
                return GetModel(ds.Tables[0].Rows[0]);
            }
            return null;
        }

        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM InsiderIntegral ");
            // strWhere is appended unchanged after WHERE, so it must be a complete SQL condition
            // such as "InsiderID='A1'". An empty or whitespace-only string returns every row, and
            // a null one throws at Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        public IList<MELSALIN.Model.InsiderIntegral> GetList(string strWhere)
        {
            // Runs the same filtered query as GetDataSet and maps each row, so no match yields an
            // empty list, never null.
            return GetList(GetDataSet(strWhere));
        }

        private IList<MELSALIN.Model.InsiderIntegral> GetList(DataSet ds)
        {
            List<MELSALIN.Model.InsiderIntegral> list = new List<MELSALIN.Model.InsiderIntegral>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;
        }

        private MELSALIN.Model.InsiderIntegral GetModel(DataRow row)
        {
            // Every model this class returns is built here. Each named column must exist in the
            // row, otherwise the DataRow indexer throws. ConvertObject does the per-type
            // conversion.
            return new MELSALIN.Model.InsiderIntegral { ID = ConvertObject.GetString(row["ID"]), InsiderID = ConvertObject.GetString(row["InsiderID"]), ShopID = ConvertObject.GetString(row["ShopID"]), OrderID = ConvertObject.GetString(row["OrderID"]), OrderType = ConvertObject.GetString(row["OrderType"]), ConsumeMoney = ConvertObject.GetDecimal(row["ConsumeMoney"]), ConsumeDate = ConvertObject.GetDateTime(row["ConsumeDate"]), IntegralValue = ConvertObject.GetDecimal(row["IntegralValue"]), Remark = ConvertObject.GetString(row["Remark"]) };
        }
    }
}
