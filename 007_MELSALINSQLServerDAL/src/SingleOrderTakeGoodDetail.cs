/*
 * Stores and loads SingleOrderTakeGoodDetail rows, the ware lines grouped under a ServiceID, by
 * passing parameterized SQL to DbHelperSQL. Exists, Add, Update and GetModel(string) act on one
 * row identified by the 17-character ID. Delete filters on ServiceID instead, so it clears every
 * line of a service in one call. Queries return a DataSet, and the private GetModel(DataRow)
 * converts each row, so GetModel(string) and GetList build models the same way.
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

    public class SingleOrderTakeGoodDetail : ISingleOrderTakeGoodDetail
    {
        public bool Exists(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from SingleOrderTakeGoodDetail");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char, 0x11) };
            parameters[0].Value = ID;
            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }

        public void Add(MELSALIN.Model.SingleOrderTakeGoodDetail model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into SingleOrderTakeGoodDetail(");
            strSql.Append("ID,ServiceID,WareName,WareSpec,WareAmount,BornWareID)");
            strSql.Append(" values (");
            strSql.Append("@ID,@ServiceID,@WareName,@WareSpec,@WareAmount,@BornWareID)");
            // BornWareID uses the same fixed 17-character Char width as ID, and WareAmount is sent
            // as Int. Parameters bind by name, so only the index assignments below must follow
            // this array's order.
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char, 0x11), new SqlParameter("@ServiceID", SqlDbType.VarChar, 50), new SqlParameter("@WareName", SqlDbType.VarChar, 50), new SqlParameter("@WareSpec", SqlDbType.VarChar, 50), new SqlParameter("@WareAmount", SqlDbType.Int, 4), new SqlParameter("@BornWareID", SqlDbType.Char, 0x11) };
            parameters[0].Value = model.ID;
            parameters[1].Value = model.ServiceID;
            parameters[2].Value = model.WareName;
            parameters[3].Value = model.WareSpec;
            parameters[4].Value = model.WareAmount;
            parameters[5].Value = model.BornWareID;
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        public void Update(MELSALIN.Model.SingleOrderTakeGoodDetail model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update SingleOrderTakeGoodDetail set ");
            strSql.Append("ServiceID=@ServiceID,");
            strSql.Append("WareName=@WareName,");
            strSql.Append("WareSpec=@WareSpec,");
            strSql.Append("WareAmount=@WareAmount,");
            strSql.Append("BornWareID=@BornWareID");
            // All five non-key columns, including ServiceID, are overwritten, so updating a row
            // can move it to a different service. An ID with no row changes nothing, and the void
            // return gives no sign of that.
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char, 0x11), new SqlParameter("@ServiceID", SqlDbType.VarChar, 50), new SqlParameter("@WareName", SqlDbType.VarChar, 50), new SqlParameter("@WareSpec", SqlDbType.VarChar, 50), new SqlParameter("@WareAmount", SqlDbType.Int, 4), new SqlParameter("@BornWareID", SqlDbType.Char, 0x11) };
            parameters[0].Value = model.ID;
            parameters[1].Value = model.ServiceID;
            parameters[2].Value = model.WareName;
            parameters[3].Value = model.WareSpec;
            parameters[4].Value = model.WareAmount;
            parameters[5].Value = model.BornWareID;
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// The filter here is ServiceID, not ID. For example, three detail lines that share
        /// ServiceID S1 are all removed by Delete("S1").
        /// </summary>
        public void Delete(string ServiceID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete SingleOrderTakeGoodDetail ");
            strSql.Append(" where ServiceID=@ServiceID ");
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ServiceID", SqlDbType.Char, 0x11) };
            parameters[0].Value = ServiceID;
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        public MELSALIN.Model.SingleOrderTakeGoodDetail GetModel(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From SingleOrderTakeGoodDetail");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char) };
            parameters[0].Value = ID;
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first matching row is mapped, and null is returned when the ID is not
            // found.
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
            strSql.Append(" FROM SingleOrderTakeGoodDetail ");
            if (strWhere.Trim() != "")
            {
                // strWhere must be a full SQL condition, such as "ServiceID='S1'" to fetch one
                // service's lines. A blank string returns every row, and a null one throws at
                // Trim.
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        public IList<MELSALIN.Model.SingleOrderTakeGoodDetail> GetList(string strWhere)
        {
            // Uses GetDataSet's filtering and maps each row, giving an empty list when nothing
            // matches.
            return GetList(GetDataSet(strWhere));
        }

        private IList<MELSALIN.Model.SingleOrderTakeGoodDetail> GetList(DataSet ds)
        {
            List<MELSALIN.Model.SingleOrderTakeGoodDetail> list = new List<MELSALIN.Model.SingleOrderTakeGoodDetail>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;
        }

        private MELSALIN.Model.SingleOrderTakeGoodDetail GetModel(DataRow row)
        {
            // Every column named here must be present in the row, or the DataRow indexer throws.
            // WareAmount is read through GetInt, and the other fields are read as strings.
            return new MELSALIN.Model.SingleOrderTakeGoodDetail { ID = ConvertObject.GetString(row["ID"]), ServiceID = ConvertObject.GetString(row["ServiceID"]), WareName = ConvertObject.GetString(row["WareName"]), WareSpec = ConvertObject.GetString(row["WareSpec"]), WareAmount = ConvertObject.GetInt(row["WareAmount"]), BornWareID = ConvertObject.GetString(row["BornWareID"]) };
        }
    }
}
