/*
 * Reads and writes supplier payment records in the ProvideMoney table, and works out a supplier's
 * payable balance as of a given date. Add and Update share one parameter builder, so both
 * statements bind the same thirteen values from the model, and GetMaxId can supply a clock-based
 * key for new rows. The lookups by OrderID and by ParentOrderID plus OrderType all pass through
 * one private row mapper. That mapper returns null when no row matches.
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
	/// 数据访问类:ProvideMoney
	/// </summary>
	public class ProvideMoney
	{
		public ProvideMoney()
		{}
		#region  BasicMethod

		/// <summary>
		/// 得到最大ID
		/// </summary>
		public string GetMaxId()
		{
			string ID="";
			// The loop repeats while a row already holds the candidate ID, reading the clock again
			// each time. The returned ID therefore matched no existing row when it was checked.
			do
			{
				System.DateTime DateOrder = System.DateTime.Now;
				// The key is built as year, then month, day, hour, minute and second at two digits
				// each, then milliseconds at three digits. That makes 17 characters, the size of
				// the @ID parameter. Strings.Right pads each part with leading zeros: month 3
				// gives Right("003",2) = "03", and millisecond 7 gives Right("0007",3) = "007".
				ID = DateOrder.Year + Strings.Right("00" + DateOrder.Month, 2) + Strings.Right("00" + DateOrder.Day, 2);
				ID = ID + Strings.Right("00" + DateOrder.Hour, 2) + Strings.Right("00" + DateOrder.Minute, 2) + Strings.Right("00" + DateOrder.Second, 2) + Strings.Right("000" + DateOrder.Millisecond, 3);
			}
			while (DbHelperSQL.Exists("select count(1) from ProvideMoney where ID=@ID", new SqlParameter[] { new SqlParameter("@ID", ID) }));
			return ID;
		}

		/// <summary>
		/// 是否存在该单据编号
		/// </summary>
		public bool Exists(string OrderID)
		{
			StringBuilder strSql=new StringBuilder();
			// This matches on OrderID rather than the ID key, so it reports whether any payment
			// row refers to that order.
			strSql.Append("select count(1) from ProvideMoney");
			strSql.Append(" where OrderID=@OrderID");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)};
			parameters[0].Value = OrderID;
			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.ProvideMoney model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into ProvideMoney(");
			strSql.Append("ID,OrderID,ParentOrderID,ProvideID,MoneyDate,PayMoneyMan,ReceiptMoneyMan,[Money],PayType,PayTicketID,OrderType,Remark,ComeAndGoShouldMoney)");
			strSql.Append(" values (");
			strSql.Append("@ID,@OrderID,@ParentOrderID,@ProvideID,@MoneyDate,@PayMoneyMan,@ReceiptMoneyMan,@Money,@PayType,@PayTicketID,@OrderType,@Remark,@ComeAndGoShouldMoney)");
			// The insert writes @ID from model.ID, so the caller sets the key before calling, for
			// example from GetMaxId.
			DbHelperSQL.ExecuteSql(strSql.ToString(),GetParameters(model));
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.ProvideMoney model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update ProvideMoney set ");
			strSql.Append("OrderID=@OrderID,");
			strSql.Append("ParentOrderID=@ParentOrderID,");
			strSql.Append("ProvideID=@ProvideID,");
			strSql.Append("MoneyDate=@MoneyDate,");
			strSql.Append("PayMoneyMan=@PayMoneyMan,");
			strSql.Append("ReceiptMoneyMan=@ReceiptMoneyMan,");
			strSql.Append("[Money]=@Money,");
			strSql.Append("PayType=@PayType,");
			strSql.Append("PayTicketID=@PayTicketID,");
			strSql.Append("OrderType=@OrderType,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("ComeAndGoShouldMoney=@ComeAndGoShouldMoney");
			// Rows are matched by ID, so every other column can be changed here but the key itself
			// cannot.
			strSql.Append(" where ID=@ID");
			DbHelperSQL.ExecuteSql(strSql.ToString(),GetParameters(model));
		}

		/// <summary>
		/// Each parameter is matched by name in the SQL text. The array order only matters for the
		/// index assignments below, which must line up with it.
		/// </summary>
		private SqlParameter[] GetParameters(MELSALIN.Model.ProvideMoney model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ParentOrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ProvideID", SqlDbType.VarChar,17),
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
			parameters[3].Value = model.ProvideID;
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
		/// 由单据编号得到一个对象实体
		/// </summary>
		public MELSALIN.Model.ProvideMoney GetModel(string OrderID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)};
			parameters[0].Value = OrderID;
			// When several rows share an OrderID, ordering by ID makes the choice repeatable. The
			// lowest ID wins, and for GetMaxId keys that is the earliest created.
			return GetModel("select top 1 * from ProvideMoney where OrderID=@OrderID order by ID", parameters);
		}

		/// <summary>
		/// 采购单(或退货单)的应付款(或应退款)记录
		/// </summary>
		public MELSALIN.Model.ProvideMoney GetShouldPayModel(string ParentOrderID, bool WhetherBack)
		{
			// OrderType 2 is used when WhetherBack is true, and 0 otherwise. GetFirstPayModel
			// picks 3 or 1 the same way.
			return GetModelByParent(ParentOrderID, WhetherBack ? 2 : 0);
		}

		/// <summary>
		/// 采购单(或退货单)的实付款(或退款)记录
		/// </summary>
		public MELSALIN.Model.ProvideMoney GetFirstPayModel(string ParentOrderID, bool WhetherBack)
		{
			return GetModelByParent(ParentOrderID, WhetherBack ? 3 : 1);
		}

		private MELSALIN.Model.ProvideMoney GetModelByParent(string ParentOrderID, int OrderType)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ParentOrderID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderType", SqlDbType.Int)};
			parameters[0].Value = ParentOrderID;
			parameters[1].Value = OrderType;
			// As in the OrderID lookup, top 1 with order by ID returns the lowest-ID row when a
			// parent order has several rows of the same type.
			return GetModel("select top 1 * from ProvideMoney where ParentOrderID=@ParentOrderID and OrderType=@OrderType order by ID", parameters);
		}

		private MELSALIN.Model.ProvideMoney GetModel(string strSql, SqlParameter[] parameters)
		{
			DataSet ds=DbHelperSQL.Query(strSql,parameters);
			// No matching row gives null, so callers check before reading fields.
			if(ds.Tables[0].Rows.Count>0)
			{
				DataRow row=ds.Tables[0].Rows[0];
				MELSALIN.Model.ProvideMoney model=new MELSALIN.Model.ProvideMoney();
				model.ID=ConvertObject.GetString(row["ID"]);
				model.OrderID=ConvertObject.GetString(row["OrderID"]);
				model.ParentOrderID=ConvertObject.GetString(row["ParentOrderID"]);
				model.ProvideID=ConvertObject.GetString(row["ProvideID"]);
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
			strSql.Append("select ID,OrderID,ParentOrderID,ProvideID,MoneyDate,PayMoneyMan,ReceiptMoneyMan,[Money],PayType,PayTicketID,OrderType,Remark,ComeAndGoShouldMoney ");
			strSql.Append(" FROM ProvideMoney ");
			// strWhere is appended verbatim after where. Blank or whitespace-only text lists every
			// row, and null throws in Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 截止某日(不含当日)的应付款:供应商现有的应付款,减去当日起的往来(应付款、退款加,实付款、应退款减)
		/// </summary>
		public decimal GetEndDateShouldPay(string EndDate, string strProvideID)
		{
			StringBuilder strSql=new StringBuilder();
			// The query starts from the supplier's stored ShouldPay and backs out every movement
			// dated on or after EndDate. Types 0 and 3 count as positive and the other types as
			// negative, and the net sum is subtracted. Example: ShouldPay 1000, with a type 0 row
			// of 200 and a type 1 row of 50 on or after EndDate, gives 1000 - (200 - 50) = 850.
			// isnull turns a missing supplier, or no rows, into 0.
			strSql.Append("select isnull((select ShouldPay from Provide where ProvideID=@ProvideID),0)");
			strSql.Append(" - isnull((select Sum(case when OrderType=0 or OrderType=3 then [Money] else -[Money] end) from ProvideMoney");
			strSql.Append(" where ProvideID=@ProvideID and MoneyDate>=@EndDate),0)");
			SqlParameter[] parameters = {
					new SqlParameter("@ProvideID", SqlDbType.VarChar,17),
					new SqlParameter("@EndDate", SqlDbType.DateTime)};
			parameters[0].Value = strProvideID;
			// DateTime.Parse throws FormatException on text it cannot read. A date-only string
			// parses to midnight, so rows dated on EndDate itself are also backed out.
			parameters[1].Value = DateTime.Parse(EndDate);
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// The select has no FROM clause, so it always yields exactly one row and Rows[0]
			// exists.
			return ConvertObject.GetDecimal(ds.Tables[0].Rows[0][0]);
		}

		#endregion  BasicMethod
	}
}
