/*
 * Persists and reads rows of the SingleOrder table, keyed by OrderID, through parameterised
 * statements run by DbHelperSQL, and converts rows to and from MELSALIN.Model.SingleOrder objects.
 * Add inserts all eighteen columns, and Update rewrites the seventeen that are not the key. Both
 * build the SQL text, a parameter array and a run of index-based value assignments that must stay
 * aligned. All reads, by OrderID or by a free-form filter, end in the private GetModel(DataRow),
 * which fills one object from one row. The class keeps no state of its own between calls.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Common;
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SingleOrder
	/// </summary>
	public class SingleOrder:ISingleOrder
	{
		public SingleOrder()
		{}
        #region  BasicMethod



        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string OrderID)
        {
            // Counts rows with this OrderID; DbHelperSQL.Exists turns that count into the bool
            // returned.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select count(1) from SingleOrder");
            strSql.Append(" where OrderID=@OrderID ");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
            parameters[0].Value = OrderID;

            return DbHelperSQL.Exists(strSql.ToString(),parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SingleOrder model)
        {
            // The column list, the values list, the parameter array and the assignments below all
            // follow one order of eighteen entries. Adding or removing a column means changing all
            // four in step. Add does not check Exists, so a repeated OrderID is left to the table.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("insert into SingleOrder(");
            strSql.Append("OrderID,ShopID,CustomerID,WhetherInsider,CustomerName1,CustomerName2,CustomerPhone,BookingDate,SumShouldMoney,SumFactMoney,BookShouldMoney,SumFreeMoney,SumCostPrice,ThisFreeMoney,ThisCostMoney,OrderMan,WhetherOver,Remark)");
            strSql.Append(" values (");
            strSql.Append("@OrderID,@ShopID,@CustomerID,@WhetherInsider,@CustomerName1,@CustomerName2,@CustomerPhone,@BookingDate,@SumShouldMoney,@SumFactMoney,@BookShouldMoney,@SumFreeMoney,@SumCostPrice,@ThisFreeMoney,@ThisCostMoney,@OrderMan,@WhetherOver,@Remark)");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherInsider", SqlDbType.Bit,1),
					new SqlParameter("@CustomerName1", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerName2", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerPhone", SqlDbType.VarChar,50),
					new SqlParameter("@BookingDate", SqlDbType.DateTime),
					new SqlParameter("@SumShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@SumFactMoney", SqlDbType.Money,8),
					new SqlParameter("@BookShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@SumFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@SumCostPrice", SqlDbType.Money,8),
					new SqlParameter("@ThisFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisCostMoney", SqlDbType.Money,8),
					new SqlParameter("@OrderMan", SqlDbType.VarChar,30),
					new SqlParameter("@WhetherOver", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,800)};
            // Assignment is by array index, not by name. For example, parameters[8] is
            // @SumShouldMoney and must receive model.SumShouldMoney; a shift of one position would
            // store each money value under its neighbour's column.
            parameters[0].Value = model.OrderID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.CustomerID;
            parameters[3].Value = model.WhetherInsider;
            parameters[4].Value = model.CustomerName1;
            parameters[5].Value = model.CustomerName2;
            parameters[6].Value = model.CustomerPhone;
            parameters[7].Value = model.BookingDate;
            parameters[8].Value = model.SumShouldMoney;
            parameters[9].Value = model.SumFactMoney;
            parameters[10].Value = model.BookShouldMoney;
            parameters[11].Value = model.SumFreeMoney;
            parameters[12].Value = model.SumCostPrice;
            parameters[13].Value = model.ThisFreeMoney;
            parameters[14].Value = model.ThisCostMoney;
            parameters[15].Value = model.OrderMan;
            parameters[16].Value = model.WhetherOver;
            parameters[17].Value = model.Remark;

            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SingleOrder model)
        {
            // Sets every column except OrderID, which appears only in the WHERE clause, so an
            // order's key never changes here. An OrderID with no row updates nothing, and the
            // statement raises no error.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("update SingleOrder set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("CustomerID=@CustomerID,");
            strSql.Append("WhetherInsider=@WhetherInsider,");
            strSql.Append("CustomerName1=@CustomerName1,");
            strSql.Append("CustomerName2=@CustomerName2,");
            strSql.Append("CustomerPhone=@CustomerPhone,");
            strSql.Append("BookingDate=@BookingDate,");
            strSql.Append("SumShouldMoney=@SumShouldMoney,");
            strSql.Append("SumFactMoney=@SumFactMoney,");
            strSql.Append("BookShouldMoney=@BookShouldMoney,");
            strSql.Append("SumFreeMoney=@SumFreeMoney,");
            strSql.Append("SumCostPrice=@SumCostPrice,");
            strSql.Append("ThisFreeMoney=@ThisFreeMoney,");
            strSql.Append("ThisCostMoney=@ThisCostMoney,");
            strSql.Append("OrderMan=@OrderMan,");
            strSql.Append("WhetherOver=@WhetherOver,");
            strSql.Append("Remark=@Remark");
            strSql.Append(" where OrderID=@OrderID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherInsider", SqlDbType.Bit,1),
					new SqlParameter("@CustomerName1", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerName2", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerPhone", SqlDbType.VarChar,50),
					new SqlParameter("@BookingDate", SqlDbType.DateTime),
					new SqlParameter("@SumShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@SumFactMoney", SqlDbType.Money,8),
					new SqlParameter("@BookShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@SumFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@SumCostPrice", SqlDbType.Money,8),
					new SqlParameter("@ThisFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisCostMoney", SqlDbType.Money,8),
					new SqlParameter("@OrderMan", SqlDbType.VarChar,30),
					new SqlParameter("@WhetherOver", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,800),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)};
            // Here OrderID is the last index while in Add it is the first, so the two index maps
            // differ. For example, @SumShouldMoney is parameters[7] here but parameters[8] in Add,
            // so code cannot be copied between the two methods unchanged.
            parameters[0].Value = model.ShopID;
            parameters[1].Value = model.CustomerID;
            parameters[2].Value = model.WhetherInsider;
            parameters[3].Value = model.CustomerName1;
            parameters[4].Value = model.CustomerName2;
            parameters[5].Value = model.CustomerPhone;
            parameters[6].Value = model.BookingDate;
            parameters[7].Value = model.SumShouldMoney;
            parameters[8].Value = model.SumFactMoney;
            parameters[9].Value = model.BookShouldMoney;
            parameters[10].Value = model.SumFreeMoney;
            parameters[11].Value = model.SumCostPrice;
            parameters[12].Value = model.ThisFreeMoney;
            parameters[13].Value = model.ThisCostMoney;
            parameters[14].Value = model.OrderMan;
            parameters[15].Value = model.WhetherOver;
            parameters[16].Value = model.Remark;
            parameters[17].Value = model.OrderID;

            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string OrderID)
        {
            
            StringBuilder strSql=new StringBuilder();
            // Removes the row with this OrderID; an unknown ID deletes nothing.
            strSql.Append("delete SingleOrder ");
            strSql.Append(" where OrderID=@OrderID ");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
            parameters[0].Value = OrderID;

            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SingleOrder GetModel(string OrderID)
        {
            
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * From SingleOrder");
            strSql.Append(" where OrderID=@OrderID ");
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char)			};
            parameters[0].Value = OrderID;

            MELSALIN.Model.SingleOrder model=new MELSALIN.Model.SingleOrder();
            DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
            // Only the first row is mapped, and null is returned when the OrderID is not found, so
            // callers must test the result before using it.
            if(ds.Tables[0].Rows.Count>0)
            {
                return GetModel(ds.Tables[0].Rows[0]);
            }
            else
            {
                return null;
            }
        }
		#endregion  BasicMethod
		#region  ExtensionMethod
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere is added verbatim after " where " and must be a complete SQL condition.
            // Empty or blank text selects every order, and a null value throws when Trim is
            // called.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM SingleOrder ");
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }


       public IList<MELSALIN.Model.SingleOrder> GetList(string strWhere)
        {
            // Runs GetDataSet with the same filter and converts the result, giving an empty list
            // rather than null when nothing matches.
            return GetList(GetDataSet(strWhere));
        }


        private IList<MELSALIN.Model.SingleOrder> GetList(DataSet ds)
        {
            List<MELSALIN.Model.SingleOrder> list = new List<MELSALIN.Model.SingleOrder>();
            // One model per row, in the order the query returned them; the select itself imposes
            // no ORDER BY.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;
        }

		#endregion  ExtensionMethod
        /// <summary>
        /// Reads all eighteen columns by name, so the row must come from a select that includes
        /// each of them, as select * does. The seven money columns go through GetDecimal,
        /// WhetherInsider and WhetherOver through GetBool, BookingDate through GetDateTime, and the
        /// text columns through GetString. Renaming a column in the table without changing its name
        /// here makes the DataRow indexer throw.
        /// </summary>
        private MELSALIN.Model.SingleOrder GetModel(DataRow row)
        {
            MELSALIN.Model.SingleOrder model=new MELSALIN.Model.SingleOrder();
            model.OrderID=ConvertObject.GetString(row["OrderID"]);
            model.ShopID=ConvertObject.GetString(row["ShopID"]);
            model.CustomerID=ConvertObject.GetString(row["CustomerID"]);
            model.WhetherInsider=ConvertObject.GetBool(row["WhetherInsider"]);
            model.CustomerName1=ConvertObject.GetString(row["CustomerName1"]);
            model.CustomerName2=ConvertObject.GetString(row["CustomerName2"]);
            model.CustomerPhone=ConvertObject.GetString(row["CustomerPhone"]);
            model.BookingDate=ConvertObject.GetDateTime(row["BookingDate"]);
            model.SumShouldMoney=ConvertObject.GetDecimal(row["SumShouldMoney"]);
            model.SumFactMoney=ConvertObject.GetDecimal(row["SumFactMoney"]);
            model.BookShouldMoney=ConvertObject.GetDecimal(row["BookShouldMoney"]);
            model.SumFreeMoney=ConvertObject.GetDecimal(row["SumFreeMoney"]);
            model.SumCostPrice=ConvertObject.GetDecimal(row["SumCostPrice"]);
            model.ThisFreeMoney=ConvertObject.GetDecimal(row["ThisFreeMoney"]);
            model.ThisCostMoney=ConvertObject.GetDecimal(row["ThisCostMoney"]);
            model.OrderMan=ConvertObject.GetString(row["OrderMan"]);
            model.WhetherOver=ConvertObject.GetBool(row["WhetherOver"]);
            model.Remark=ConvertObject.GetString(row["Remark"]);
            return model;
        }
	}
}
