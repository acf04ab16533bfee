/*
 * Records customer money movements in CustomerMoney, telling them apart by OrderType. Sale
 * receivable is 0 and sale receipt 1; return refund owed is 2 and refund paid 3. Keys are 17-digit
 * timestamps from GetMaxId. Add and Update share GetParameters. Lookups by OrderID, or by
 * ParentOrderID with OrderType, all go through one private GetModel that maps the first row.
 * GetEndDateShouldReceipt rolls the customer's current ShouldReceipt in Customer back to a date by
 * undoing the movements dated from then on.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using MELSALIN.DBUtility;
using MELSALIN.Common;

namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:CustomerMoney
	/// </summary>
	public class CustomerMoney
	{
		public CustomerMoney()
		{}
		#region  BasicMethod

		/// <summary>
		/// 得到最大ID
		/// </summary>
		public string GetMaxId()
		{
			// Same timestamp key scheme as the other tables: year, month, day, hour, minute,
			// second, millisecond, 17 digits in all. The existence check is written inline against
			// CustomerMoney.ID.
			string ID="";
			do
			{
				System.DateTime DateOrder = System.DateTime.Now;
				ID = DateOrder.Year + Strings.Right("00" + DateOrder.Month, 2) + Strings.Right("00" + DateOrder.Day, 2);
				ID = ID + Strings.Right("00" + DateOrder.Hour, 2) + Strings.Right("00" + DateOrder.Minute, 2) + Strings.Right("00" + DateOrder.Second, 2) + Strings.Right("000" + DateOrder.Millisecond, 3);
			}
			while (DbHelperSQL.Exists("select count(1) from CustomerMoney where ID=@ID", new SqlParameter[] { new SqlParameter("@ID", ID) }));
			return ID;
		}

		/// <summary>
		/// 是否存在该单据编号
		/// </summary>
		public bool Exists(string OrderID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from CustomerMoney");
			strSql.Append(" where OrderID=@OrderID");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)};
			parameters[0].Value = OrderID;
			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.CustomerMoney model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into CustomerMoney(");
			// The Money column is bracket-quoted here and in every other statement that names it.
			strSql.Append("ID,OrderID,ParentOrderID,CustomerID,MoneyDate,PayMoneyMan,ReceiptMoneyMan,[Money],PayType,PayTicketID,OrderType,Remark,ComeAndGoShouldMoney)");
			strSql.Append(" values (");
			strSql.Append("@ID,@OrderID,@ParentOrderID,@CustomerID,@MoneyDate,@PayMoneyMan,@ReceiptMoneyMan,@Money,@PayType,@PayTicketID,@OrderType,@Remark,@ComeAndGoShouldMoney)");
			DbHelperSQL.ExecuteSql(strSql.ToString(),GetParameters(model));
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.CustomerMoney model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update CustomerMoney set ");
			strSql.Append("OrderID=@OrderID,");
			strSql.Append("ParentOrderID=@ParentOrderID,");
			strSql.Append("CustomerID=@CustomerID,");
			strSql.Append("MoneyDate=@MoneyDate,");
			strSql.Append("PayMoneyMan=@PayMoneyMan,");
			strSql.Append("ReceiptMoneyMan=@ReceiptMoneyMan,");
			strSql.Append("[Money]=@Money,");
			strSql.Append("PayType=@PayType,");
			strSql.Append("PayTicketID=@PayTicketID,");
			strSql.Append("OrderType=@OrderType,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("ComeAndGoShouldMoney=@ComeAndGoShouldMoney");
			// @ID appears only in the where clause, so Update never changes the key.
			strSql.Append(" where ID=@ID");
			DbHelperSQL.ExecuteSql(strSql.ToString(),GetParameters(model));
		}

		private SqlParameter[] GetParameters(MELSALIN.Model.CustomerMoney model)
		{
			// @ComeAndGoShouldMoney is sent as text (VarChar,50), unlike @Money, which is a money
			// value.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ParentOrderID", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerID", SqlDbType.VarChar,17),
					new SqlParameter("@MoneyDate", SqlDbType.DateTime),
					new SqlParameter("@PayMoneyMan", SqlDbType.VarChar,50),
					new SqlParameter("@ReceiptMoneyMan", SqlDbType.VarChar,50),
					new SqlParameter("@Money", SqlDbType.Money),
					new SqlParameter("@PayType", SqlDbType.VarChar,50),
					new SqlParameter("@PayTicketID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderType", SqlDbType.Int),
					new SqlParameter("@Remark", SqlDbType.VarChar,500),
					new SqlParameter("@ComeAndGoShouldMoney", SqlDbType.VarChar,50)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.ParentOrderID;
			parameters[3].Value = model.CustomerID;
			parameters[4].Value = model.MoneyDate;
			parameters[5].Value = model.PayMoneyMan;
			parameters[6].Value = model.ReceiptMoneyMan;
			parameters[7].Value = model.Money;
			parameters[8].Value = model.PayType;
			parameters[9].Value = model.PayTicketID;
			parameters[10].Value = model.OrderType;
			parameters[11].Value = model.Remark;
			parameters[12].Value = model.ComeAndGoShouldMoney;
			return parameters;
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete CustomerMoney ");
			strSql.Append(" where ID=@ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17)};
			parameters[0].Value = ID;
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 由单据编号得到一个对象实体
		/// </summary>
		public MELSALIN.Model.CustomerMoney GetModel(string OrderID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)};
			parameters[0].Value = OrderID;
			// Several rows can share an OrderID. Ordering by ID returns the earliest, since IDs
			// are equal-length timestamp strings whose text order matches time order.
			return GetModel("select top 1 * from CustomerMoney where OrderID=@OrderID order by ID", parameters);
		}

		/// <summary>
		/// 销售单(或退货单)的应收款(或应退款)记录
		/// </summary>
		public MELSALIN.Model.CustomerMoney GetShouldReceiptModel(string ParentOrderID, bool WhetherBack)
		{
			// WhetherBack picks OrderType 2 for a return instead of 0 for a sale.
			return GetModelByParent(ParentOrderID, WhetherBack ? 2 : 0);
		}

		/// <summary>
		/// 销售单(或退货单)的实收款(或退款)记录
		/// </summary>
		public MELSALIN.Model.CustomerMoney GetFirstReceiptModel(string ParentOrderID, bool WhetherBack)
		{
			// WhetherBack picks OrderType 3 for a return instead of 1 for a sale.
			return GetModelByParent(ParentOrderID, WhetherBack ? 3 : 1);
		}

		private MELSALIN.Model.CustomerMoney GetModelByParent(string ParentOrderID, int OrderType)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ParentOrderID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderType", SqlDbType.Int)};
			parameters[0].Value = ParentOrderID;
			parameters[1].Value = OrderType;
			// When several rows match the parent and type, the one with the smallest ID is used.
			return GetModel("select top 1 * from CustomerMoney where ParentOrderID=@ParentOrderID and OrderType=@OrderType order by ID", parameters);
		}

		/// <summary>
		/// Shared by every single-record lookup. It runs the given query and maps only the first
		/// row, so the caller's SQL decides which row that is.
		/// </summary>
		private MELSALIN.Model.CustomerMoney GetModel(string strSql, SqlParameter[] parameters)
		{
			DataSet ds=DbHelperSQL.Query(strSql,parameters);
			// Null when the query returns no rows.
			if(ds.Tables[0].Rows.Count>0)
			{
				DataRow row=ds.Tables[0].Rows[0];
				MELSALIN.Model.CustomerMoney model=new MELSALIN.Model.CustomerMoney();
				model.ID=ConvertObject.GetString(row["ID"]);
				model.OrderID=ConvertObject.GetString(row["OrderID"]);
				model.ParentOrderID=ConvertObject.GetString(row["ParentOrderID"]);
				model.CustomerID=ConvertObject.GetString(row["CustomerID"]);
				model.MoneyDate=ConvertObject.GetDateTime(row["MoneyDate"]);
				model.PayMoneyMan=ConvertObject.GetString(row["PayMoneyMan"]);
				model.ReceiptMoneyMan=ConvertObject.GetString(row["ReceiptMoneyMan"]);
				model.Money=ConvertObject.GetDecimal(row["Money"]);
				model.PayType=ConvertObject.GetString(row["PayType"]);
				model.PayTicketID=ConvertObject.GetString(row["PayTicketID"]);
				model.OrderType=ConvertObject.GetInt(row["OrderType"]);
				model.Remark=ConvertObject.GetString(row["Remark"]);
				model.ComeAndGoShouldMoney=ConvertObject.GetString(row["ComeAndGoShouldMoney"]);
				return model;
			}
			else
			{
				return null;
			}
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList(string strWhere)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select ID,OrderID,ParentOrderID,CustomerID,MoneyDate,PayMoneyMan,ReceiptMoneyMan,[Money],PayType,PayTicketID,OrderType,Remark,ComeAndGoShouldMoney ");
			strSql.Append(" FROM CustomerMoney ");
			// strWhere is appended after "where" as written. A blank string returns the whole
			// table, and null throws on Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 得到收款人列表
		/// </summary>
		public DataSet GetReceiptMoneyManList()
		{
			// Returns one row per distinct recorder name, for filling a pick list.
			return DbHelperSQL.Query("select distinct ReceiptMoneyMan from CustomerMoney");
		}

		/// <summary>
		/// 截止某日(不含当日)的应收款:客户现有的应收款,减去当日起的往来(应收款、退款加,实收款、应退款减)
		/// </summary>
		public decimal GetEndDateShouldReceipt(string EndDate, string strCustomerID)
		{
			StringBuilder strSql=new StringBuilder();
			// The outer select has no from clause, so it always yields exactly one row. isnull
			// makes the starting value 0 for an unknown customer.
			strSql.Append("select isnull((select ShouldReceipt from Customer where CustomerID=@CustomerID),0)");
			// Types 0 and 3 count as +Money and types 1 and 2 as -Money, and this sum is
			// subtracted. For example, ShouldReceipt 1000 with a later receivable of 300 and a
			// receipt of 100 gives 1000 - 200 = 800.
			strSql.Append(" - isnull((select Sum(case when OrderType=0 or OrderType=3 then [Money] else -[Money] end) from CustomerMoney");
			// Rows dated at or after EndDate are undone, so the result is the balance before that
			// day. The isnull returns 0 when no such rows exist.
			strSql.Append(" where CustomerID=@CustomerID and MoneyDate>=@EndDate),0)");
			SqlParameter[] parameters = {
					new SqlParameter("@CustomerID", SqlDbType.VarChar,17),
					new SqlParameter("@EndDate", SqlDbType.DateTime)};
			parameters[0].Value = strCustomerID;
			// DateTime.Parse reads EndDate with the current culture and throws FormatException on
			// text it cannot parse.
			parameters[1].Value = DateTime.Parse(EndDate);
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Rows[0][0] is always present because the query returns one row.
			return ConvertObject.GetDecimal(ds.Tables[0].Rows[0][0]);
		}

		/// <summary>
		/// 分页获取数据列表
		/// </summary>
		public DataSet GetList(int PageSize,int PageIndex,string strWhere)
		{
			SqlParameter[] parameters = {new SqlParameter("@tblName", SqlDbType.VarChar, 255),
										new SqlParameter("@fldName", SqlDbType.VarChar, 255),
										new SqlParameter("@PageSize", SqlDbType.Int),
										new SqlParameter("@PageIndex", SqlDbType.Int),
										new SqlParameter("@IsReCount", SqlDbType.Bit),
										new SqlParameter("@OrderType", SqlDbType.Bit),
										new SqlParameter("@strWhere", SqlDbType.VarChar,1000),
										};
			// Paging for this table is keyed on ID. The bit flags are both 0, and strWhere passes
			// through unchanged to UP_GetRecordByPage.
			parameters[0].Value = "CustomerMoney";
			parameters[1].Value = "ID";
			parameters[2].Value = PageSize;
			parameters[3].Value = PageIndex;
			parameters[4].Value = 0;
			parameters[5].Value = 0;
			parameters[6].Value = strWhere;
			return DbHelperSQL.RunProcedure("UP_GetRecordByPage",parameters,"ds");
		}

		#endregion  BasicMethod
	}
}
