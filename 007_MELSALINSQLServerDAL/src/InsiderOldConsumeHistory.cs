/*
 * Stores InsiderOldConsumeHistory records and reads them back joined to Shop, so every loaded
 * model also carries a shop name. Add, Update and Delete touch only the history table, using
 * parameterized commands keyed on the 17-character ID. GetModel, GetDataSet and GetList run an
 * inner join on ShopID and pass each DataRow to the private GetModel(DataRow), which needs the
 * ShopName column that only the joined query supplies. Because the join drops history rows with no
 * matching shop, Exists can return true for an ID that GetModel returns as null.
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

    public class InsiderOldConsumeHistory : IInsiderOldConsumeHistory
    {
        public bool Exists(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from InsiderOldConsumeHistory");
            strSql.Append(" where ID=@ID ");
            // Counts only the history table and does not consult Shop, so the answer can differ
            // from whether GetModel finds the record.
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char, 0x11) };
            parameters[0].Value = ID;
            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }

        public void Add(MELSALIN.Model.InsiderOldConsumeHistory model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into InsiderOldConsumeHistory(");
            strSql.Append("ID,InsiderID,OrderID,OrderType,OrderStatus,OrderDate,ShopID,OrderMan,SumConsumeMoney,Integral,Remark)");
            strSql.Append(" values (");
            strSql.Append("@ID,@InsiderID,@OrderID,@OrderType,@OrderStatus,@OrderDate,@ShopID,@OrderMan,@SumConsumeMoney,@Integral,@Remark)");
            // OrderDate is sent as VarChar(50), not as a date type, so it is stored as text and
            // read back as text with no parsing. Integral goes as Int and SumConsumeMoney as
            // Money.
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char, 0x11), new SqlParameter("@InsiderID", SqlDbType.VarChar, 50), new SqlParameter("@OrderID", SqlDbType.VarChar, 50), new SqlParameter("@OrderType", SqlDbType.VarChar, 50), new SqlParameter("@OrderStatus", SqlDbType.VarChar, 50), new SqlParameter("@OrderDate", SqlDbType.VarChar, 50), new SqlParameter("@ShopID", SqlDbType.VarChar, 50), new SqlParameter("@OrderMan", SqlDbType.VarChar, 50), new SqlParameter("@SumConsumeMoney", SqlDbType.Money, 8), new SqlParameter("@Integral", SqlDbType.Int, 4), new SqlParameter("@Remark", SqlDbType.VarChar, 100) };
            parameters[0].Value = model.ID;
            parameters[1].Value = model.InsiderID;
            parameters[2].Value = model.OrderID;
            parameters[3].Value = model.OrderType;
            parameters[4].Value = model.OrderStatus;
            parameters[5].Value = model.OrderDate;
            parameters[6].Value = model.ShopID;
            parameters[7].Value = model.OrderMan;
            parameters[8].Value = model.SumConsumeMoney;
            parameters[9].Value = model.Integral;
            parameters[10].Value = model.Remark;
            // No Exists check comes first, and ShopID is not checked against Shop. A record whose
            // shop is missing is still written but stays invisible to every read in this class.
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        public void Update(MELSALIN.Model.InsiderOldConsumeHistory model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update InsiderOldConsumeHistory set ");
            strSql.Append("InsiderID=@InsiderID,");
            strSql.Append("OrderID=@OrderID,");
            strSql.Append("OrderType=@OrderType,");
            strSql.Append("OrderStatus=@OrderStatus,");
            strSql.Append("OrderDate=@OrderDate,");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("OrderMan=@OrderMan,");
            strSql.Append("SumConsumeMoney=@SumConsumeMoney,");
            strSql.Append("Integral=@Integral,");
            strSql.Append("Remark=@Remark");
            // Every non-key column, including ShopID, is overwritten from the model, so a partly
            // filled model blanks or overwrites stored values. An unmatched ID changes nothing,
            // and nothing is reported.
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char, 0x11), new SqlParameter("@InsiderID", SqlDbType.VarChar, 50), new SqlParameter("@OrderID", SqlDbType.VarChar, 50), new SqlParameter("@OrderType", SqlDbType.VarChar, 50), new SqlParameter("@OrderStatus", SqlDbType.VarChar, 50), new SqlParameter("@OrderDate", SqlDbType.VarChar, 50), new SqlParameter("@ShopID", SqlDbType.VarChar, 50), new SqlParameter("@OrderMan", SqlDbType.VarChar, 50), new SqlParameter("@SumConsumeMoney", SqlDbType.Money, 8), new SqlParameter("@Integral", SqlDbType.Int, 4), new SqlParameter("@Remark", SqlDbType.VarChar, 100) };
            parameters[0].Value = model.ID;
            parameters[1].Value = model.InsiderID;
            parameters[2].Value = model.OrderID;
            parameters[3].Value = model.OrderType;
            parameters[4].Value = model.OrderStatus;
            parameters[5].Value = model.OrderDate;
            parameters[6].Value = model.ShopID;
            parameters[7].Value = model.OrderMan;
            parameters[8].Value = model.SumConsumeMoney;
            parameters[9].Value = model.Integral;
            parameters[10].Value = model.Remark;
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        public void Delete(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete InsiderOldConsumeHistory ");
            // Deletes only from the history table. The joined Shop row is not affected.
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char, 0x11) };
            parameters[0].Value = ID;
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        public MELSALIN.Model.InsiderOldConsumeHistory GetModel(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            // The comma join with the ShopID condition acts as an inner join. A history row whose
            // ShopID has no match in Shop yields no result, so this returns null. A ShopID found
            // in several Shop rows yields several results, and only the first is mapped.
            strSql.Append("select InsiderOldConsumeHistory.*,Shop.ShopName ");
            strSql.Append(" FROM InsiderOldConsumeHistory,Shop ");
            strSql.Append(" where InsiderOldConsumeHistory.ShopID = Shop.ShopID");
            strSql.Append(" and InsiderOldConsumeHistory.ID=@ID ");
            SqlParameter[] parameters = new SqlParameter[] { new SqlParameter("@ID", SqlDbType.Char) };
            parameters[0].Value = ID;
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first row is used, and null is returned when the join finds nothing.
            if (ds.Tables[0].Rows.Count > 0)
            {
                return GetModel(ds.Tables[0].Rows[0]);
            }
            return null;
        }

        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select InsiderOldConsumeHistory.*,Shop.ShopName ");
            strSql.Append(" FROM InsiderOldConsumeHistory,Shop ");
            strSql.Append(" where InsiderOldConsumeHistory.ShopID = Shop.ShopID");
            if (strWhere.Trim() != "")
            {
                // The caller's condition follows AND. If it contains an OR, it needs its own
                // parentheses: "a OR b" becomes "join AND a OR b", which SQL reads as (join AND a)
                // OR b, so b pairs rows from both tables regardless of ShopID. Columns present in
                // both tables, such as ShopID, need a table prefix, or SQL Server reports them as
                // ambiguous. A blank strWhere returns all joined rows, and a null one throws at
                // Trim.
                strSql.Append(" and " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        public IList<MELSALIN.Model.InsiderOldConsumeHistory> GetList(string strWhere)
        {
            // Maps the joined query's rows, so the list holds only records with a matching shop,
            // and it is empty rather than null when none qualify.
            return GetList(GetDataSet(strWhere));
        }

        private IList<MELSALIN.Model.InsiderOldConsumeHistory> GetList(DataSet ds)
        {
            List<MELSALIN.Model.InsiderOldConsumeHistory> list = new List<MELSALIN.Model.InsiderOldConsumeHistory>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;
        }

        private MELSALIN.Model.InsiderOldConsumeHistory GetModel(DataRow row)
        {
            // ShopName comes from the Shop table, so this mapping works only on rows from the
            // joined queries above. A row from a plain select on the history table lacks that
            // column, and the indexer throws. OrderDate stays a string, and Integral is read as
            // int.
            return new MELSALIN.Model.InsiderOldConsumeHistory { ID = ConvertObject.GetString(row["ID"]), InsiderID = ConvertObject.GetString(row["InsiderID"]), OrderID = ConvertObject.GetString(row["OrderID"]), OrderType = ConvertObject.GetString(row["OrderType"]), OrderStatus = ConvertObject.GetString(row["OrderStatus"]), OrderDate = ConvertObject.GetString(row["OrderDate"]), ShopID = ConvertObject.GetString(row["ShopID"]), ShopName = ConvertObject.GetString(row["ShopName"]), OrderMan = ConvertObject.GetString(row["OrderMan"]), SumConsumeMoney = ConvertObject.GetDecimal(row["SumConsumeMoney"]), Integral = ConvertObject.GetInt(row["Integral"]), Remark = ConvertObject.GetString(row["Remark"]) };
        }
    }
}
