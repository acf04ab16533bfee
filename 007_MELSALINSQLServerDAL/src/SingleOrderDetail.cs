/*
 * Reads and writes rows of the SingleOrderDetail table, where each row is one ware line in an
 * order and carries prices and quantities. Rows are inserted, updated and fetched one at a time by
 * ID, but Delete works on OrderID and clears a whole order's lines at once. Each method builds
 * parameterised SQL and passes it to DbHelperSQL. Every read goes through the private
 * GetModel(DataRow), which converts the money columns to decimal and the quantity columns to int
 * through ConvertObject.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Model;
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SingleOrderDetail
	/// </summary>
	public class SingleOrderDetail:ISingleOrderDetail
	{
		/// <summary>
		/// No fields exist, so one instance can serve any number of separate calls without carrying
		/// anything over.
		/// </summary>
		public SingleOrderDetail()
		{}
		#region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            // DbHelperSQL.Exists turns the count of rows with this ID into the result.
            strSql.Append("select count(1) from SingleOrderDetail");
            strSql.Append(" where ID=@ID ");
            // The ID is sent as a parameter, so its text is never inserted into the SQL string.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,50)			};
            parameters[0].Value = ID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SingleOrderDetail model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into SingleOrderDetail(");
            // Ten columns are paired by position with ten placeholders below; both lists and the
            // parameter array must grow or shrink together.
            strSql.Append("ID,OrderID,WareName,WareSpec,WarePrice,CostPrice,WareID,WareAmount,FinishAmount,Remark)");
            strSql.Append(" values (");
            strSql.Append("@ID,@OrderID,@WareName,@WareSpec,@WarePrice,@CostPrice,@WareID,@WareAmount,@FinishAmount,@Remark)");
            // WarePrice and CostPrice are sent as SQL money and the two amounts as 4-byte int, so
            // the model values must convert to those types or the command fails.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@WareSpec", SqlDbType.VarChar,50),
					new SqlParameter("@WarePrice", SqlDbType.Money,8),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WareAmount", SqlDbType.Int,4),
					new SqlParameter("@FinishAmount", SqlDbType.Int,4),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            // Index 4 is WarePrice and index 5 is CostPrice; swapping them would store the cost as
            // the selling price without any error.
            parameters[0].Value = model.ID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.WareName;
            parameters[3].Value = model.WareSpec;
            parameters[4].Value = model.WarePrice;
            parameters[5].Value = model.CostPrice;
            parameters[6].Value = model.WareID;
            parameters[7].Value = model.WareAmount;
            parameters[8].Value = model.FinishAmount;
            parameters[9].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SingleOrderDetail model)
        {
            StringBuilder strSql = new StringBuilder();
            // Every column except ID is rewritten, so a partial change means loading the row with
            // GetModel, editing it, and passing the whole model back.
            strSql.Append("update SingleOrderDetail set ");
            strSql.Append("OrderID=@OrderID,");
            strSql.Append("WareName=@WareName,");
            strSql.Append("WareSpec=@WareSpec,");
            strSql.Append("WarePrice=@WarePrice,");
            strSql.Append("CostPrice=@CostPrice,");
            strSql.Append("WareID=@WareID,");
            strSql.Append("WareAmount=@WareAmount,");
            strSql.Append("FinishAmount=@FinishAmount,");
            strSql.Append("Remark=@Remark");
            // Only the row with this ID is touched; an unknown ID changes nothing.
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@WareSpec", SqlDbType.VarChar,50),
					new SqlParameter("@WarePrice", SqlDbType.Money,8),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WareAmount", SqlDbType.Int,4),
					new SqlParameter("@FinishAmount", SqlDbType.Int,4),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.WareName;
            parameters[3].Value = model.WareSpec;
            parameters[4].Value = model.WarePrice;
            parameters[5].Value = model.CostPrice;
            parameters[6].Value = model.WareID;
            parameters[7].Value = model.WareAmount;
            parameters[8].Value = model.FinishAmount;
            parameters[9].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string OrderID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete SingleOrderDetail ");
            // The filter is OrderID, not ID, so one call removes every detail line of that order;
            // for example, an order with three lines loses all three.
            strSql.Append(" where OrderID=@OrderID ");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
            parameters[0].Value = OrderID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SingleOrderDetail GetModel(string ID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From SingleOrderDetail");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
            parameters[0].Value = ID;
            MELSALIN.Model.SingleOrderDetail model = new MELSALIN.Model.SingleOrderDetail();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first returned row is mapped; when no row matches, the caller gets null.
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
        /// The filter text must be complete SQL, for example "OrderID='A1'", which becomes "select
        /// *  FROM SingleOrderDetail  where OrderID='A1'".
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM SingleOrderDetail ");
            // Blank text means no where clause and so all detail rows; null throws at Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }
        
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SingleOrderDetail> GetList(string strWhere)
        {
            // Builds the list from the same DataSet that GetDataSet would return to a caller.
            return GetList(GetDataSet(strWhere));
        }
        /// <summary>
        /// Models keep the row order of the result, and an empty result gives an empty list rather
        /// than null.
        /// </summary>
        private IList<MELSALIN.Model.SingleOrderDetail> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.SingleOrderDetail> modelList = new List<Model.SingleOrderDetail>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                modelList.Add(GetModel(row));
            }
            return modelList;
        }
        #endregion  BasicMethod

        /// <summary>
        /// Each of these ten columns must be present in the result or the row indexer throws.
        /// </summary>
        private MELSALIN.Model.SingleOrderDetail GetModel(DataRow row)
        {
            MELSALIN.Model.SingleOrderDetail model = new MELSALIN.Model.SingleOrderDetail();
            model.ID=ConvertObject.GetString(row["ID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.WareName=ConvertObject.GetString(row["WareName"]);
            model.WareSpec = ConvertObject.GetString(row["WareSpec"]);
            // GetDecimal turns the money columns into decimals and GetInt turns the amount columns
            // into ints; ConvertObject decides what a DBNull becomes.
            model.WarePrice = ConvertObject.GetDecimal(row["WarePrice"]);
            model.CostPrice = ConvertObject.GetDecimal(row["CostPrice"]);
            model.WareID = ConvertObject.GetString(row["WareID"]);
            model.WareAmount = ConvertObject.GetInt(row["WareAmount"]);
            model.FinishAmount = ConvertObject.GetInt(row["FinishAmount"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            return model;
        }
    }
}
