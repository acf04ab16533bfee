/*
 * Maps purchase orders in the WareIn table to MELSALIN.Model.WareIn objects, keyed by OrderID. Add
 * and Update each build their own fourteen-parameter array, GetModel reads one row back through
 * ConvertObject, and GetList returns rows as a DataSet. The column set is spelled out in the
 * insert text, the update text, both parameter arrays and GetModel, so a new or renamed column has
 * to be changed in all five places.
 */
namespace MELSALIN.DAL
{
	using System;
	using System.Data;
	using System.Text;
	using System.Data.SqlClient;
	using MELSALIN.DBUtility;
	using MELSALIN.Common;

	/// <summary>
	/// 数据访问类:WareIn（采购单）
	/// </summary>
	public class WareIn
	{
		public WareIn()
		{
		}

		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string OrderID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from WareIn");
			strSql.Append(" where OrderID= @OrderID");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
			parameters[0].Value = OrderID;

			// The OrderID parameter is VarChar(50), the same size used in Add, Update and
			// GetModel; the count decision is left to DbHelperSQL.Exists.
			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareIn model)
		{
			// OrderID is inserted as given, so the caller supplies a key not yet in use; Exists is
			// the check this class offers for that.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into WareIn(");
			strSql.Append("OrderID,ProvideID,OrderDate,OrderMan,ShouldMoney,FirstMoney,MoneyDate,PayMoneyMan,ReceiptMoneyMan,PayType,PayTicketID,Remark,WhetherOver,ComeAndGoShouldMoney)");
			strSql.Append(" values (");
			strSql.Append("@OrderID,@ProvideID,@OrderDate,@OrderMan,@ShouldMoney,@FirstMoney,@MoneyDate,@PayMoneyMan,@ReceiptMoneyMan,@PayType,@PayTicketID,@Remark,@WhetherOver,@ComeAndGoShouldMoney)");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ProvideID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderDate", SqlDbType.DateTime),
					new SqlParameter("@OrderMan", SqlDbType.VarChar,50),
					new SqlParameter("@ShouldMoney", SqlDbType.Money),
					new SqlParameter("@FirstMoney", SqlDbType.Money),
					new SqlParameter("@MoneyDate", SqlDbType.DateTime),
					new SqlParameter("@PayMoneyMan", SqlDbType.VarChar,50),
					new SqlParameter("@ReceiptMoneyMan", SqlDbType.VarChar,50),
					new SqlParameter("@PayType", SqlDbType.VarChar,50),
					new SqlParameter("@PayTicketID", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,500),
					new SqlParameter("@WhetherOver", SqlDbType.Bit),
					new SqlParameter("@ComeAndGoShouldMoney", SqlDbType.VarChar,50)};
			// Values are assigned by index, so index k must stay in step with the k-th parameter
			// declared above. Here OrderID is index 0, while in Update it is index 13.
			parameters[0].Value = model.OrderID;
			parameters[1].Value = model.ProvideID;
			parameters[2].Value = model.OrderDate;
			parameters[3].Value = model.OrderMan;
			parameters[4].Value = model.ShouldMoney;
			parameters[5].Value = model.FirstMoney;
			parameters[6].Value = model.MoneyDate;
			parameters[7].Value = model.PayMoneyMan;
			parameters[8].Value = model.ReceiptMoneyMan;
			parameters[9].Value = model.PayType;
			parameters[10].Value = model.PayTicketID;
			parameters[11].Value = model.Remark;
			// WhetherOver goes out as Bit and is read back with ConvertObject.GetBool.
			parameters[12].Value = model.WhetherOver;
			// ComeAndGoShouldMoney is a VarChar(50) string, unlike ShouldMoney and FirstMoney,
			// which are Money.
			parameters[13].Value = model.ComeAndGoShouldMoney;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareIn model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update WareIn set ");
			strSql.Append("ProvideID=@ProvideID,");
			strSql.Append("OrderDate=@OrderDate,");
			strSql.Append("OrderMan=@OrderMan,");
			strSql.Append("ShouldMoney=@ShouldMoney,");
			strSql.Append("FirstMoney=@FirstMoney,");
			strSql.Append("MoneyDate=@MoneyDate,");
			strSql.Append("PayMoneyMan=@PayMoneyMan,");
			strSql.Append("ReceiptMoneyMan=@ReceiptMoneyMan,");
			strSql.Append("PayType=@PayType,");
			strSql.Append("PayTicketID=@PayTicketID,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("WhetherOver=@WhetherOver,");
			strSql.Append("ComeAndGoShouldMoney=@ComeAndGoShouldMoney");
			// OrderID appears only in the where clause, so it is never changed, and an unmatched
			// OrderID updates no row.
			strSql.Append(" where OrderID=@OrderID");
			SqlParameter[] parameters = {
					new SqlParameter("@ProvideID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderDate", SqlDbType.DateTime),
					new SqlParameter("@OrderMan", SqlDbType.VarChar,50),
					new SqlParameter("@ShouldMoney", SqlDbType.Money),
					new SqlParameter("@FirstMoney", SqlDbType.Money),
					new SqlParameter("@MoneyDate", SqlDbType.DateTime),
					new SqlParameter("@PayMoneyMan", SqlDbType.VarChar,50),
					new SqlParameter("@ReceiptMoneyMan", SqlDbType.VarChar,50),
					new SqlParameter("@PayType", SqlDbType.VarChar,50),
					new SqlParameter("@PayTicketID", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,500),
					new SqlParameter("@WhetherOver", SqlDbType.Bit),
					new SqlParameter("@ComeAndGoShouldMoney", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)};
			parameters[0].Value = model.ProvideID;
			parameters[1].Value = model.OrderDate;
			parameters[2].Value = model.OrderMan;
			parameters[3].Value = model.ShouldMoney;
			parameters[4].Value = model.FirstMoney;
			parameters[5].Value = model.MoneyDate;
			parameters[6].Value = model.PayMoneyMan;
			parameters[7].Value = model.ReceiptMoneyMan;
			parameters[8].Value = model.PayType;
			parameters[9].Value = model.PayTicketID;
			parameters[10].Value = model.Remark;
			parameters[11].Value = model.WhetherOver;
			parameters[12].Value = model.ComeAndGoShouldMoney;
			parameters[13].Value = model.OrderID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareIn GetModel(string OrderID)
		{
			StringBuilder strSql=new StringBuilder();
			// select * returns every column; only the fourteen read below are used, and a column
			// missing from the table makes the DataRow indexer throw.
			strSql.Append("select * from WareIn ");
			strSql.Append(" where OrderID=@OrderID");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
			parameters[0].Value = OrderID;

			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// No matching row gives null instead of a model; if duplicate OrderIDs exist, only the
			// first returned row is read.
			if(ds.Tables[0].Rows.Count>0)
			{
				DataRow row=ds.Tables[0].Rows[0];
				MELSALIN.Model.WareIn model=new MELSALIN.Model.WareIn();
				model.OrderID=ConvertObject.GetString(row["OrderID"]);
				model.ProvideID=ConvertObject.GetString(row["ProvideID"]);
				model.OrderDate=ConvertObject.GetDateTime(row["OrderDate"]);
				model.OrderMan=ConvertObject.GetString(row["OrderMan"]);
				model.ShouldMoney=ConvertObject.GetDecimal(row["ShouldMoney"]);
				model.FirstMoney=ConvertObject.GetDecimal(row["FirstMoney"]);
				model.MoneyDate=ConvertObject.GetDateTime(row["MoneyDate"]);
				model.PayMoneyMan=ConvertObject.GetString(row["PayMoneyMan"]);
				model.ReceiptMoneyMan=ConvertObject.GetString(row["ReceiptMoneyMan"]);
				model.PayType=ConvertObject.GetString(row["PayType"]);
				model.PayTicketID=ConvertObject.GetString(row["PayTicketID"]);
				model.Remark=ConvertObject.GetString(row["Remark"]);
				model.WhetherOver=ConvertObject.GetBool(row["WhetherOver"]);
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
			strSql.Append("select * ");
			strSql.Append(" FROM WareIn ");
			// strWhere must be non-null because Trim is called on it; blank text returns the whole
			// table, and any other text is appended after where as written.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		#endregion  BasicMethod
	}
}
