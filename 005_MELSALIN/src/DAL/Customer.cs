/*
 * Reads and writes the Customer table through DbHelperSQL. Keys come from GetMaxId as 17-digit
 * timestamps, retried until Exists finds them free. Add and Update share one parameter builder.
 * GetShouldReceipt nets a customer's receivable against the payable of a supplier with the same
 * name in Provide. The paged GetList hands paging to the stored procedure UP_GetRecordByPage.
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
	/// 数据访问类:Customer
	/// </summary>
	public class Customer
	{
		public Customer()
		{}
		#region  BasicMethod

		/// <summary>
		/// 得到最大ID
		/// </summary>
		public string GetMaxId()
		{
			// The key is a 4-digit year followed by month, day, hour, minute and second at 2
			// digits each and the millisecond at 3 digits. That makes 17 characters, matching the
			// VarChar,17 used for @CustomerID.
			string ID="";
			do
			{
				System.DateTime DateOrder = System.DateTime.Now;
				// Each part is left-padded and cut with Strings.Right. A month of 3 gives "003"
				// and keeps "03"; a millisecond of 7 gives "0007" and keeps "007". The int Year
				// joined to a string yields string concatenation.
				ID = DateOrder.Year + Strings.Right("00" + DateOrder.Month, 2) + Strings.Right("00" + DateOrder.Day, 2);
				ID = ID + Strings.Right("00" + DateOrder.Hour, 2) + Strings.Right("00" + DateOrder.Minute, 2) + Strings.Right("00" + DateOrder.Second, 2) + Strings.Right("000" + DateOrder.Millisecond, 3);
			}
			while (Exists(ID));
			return ID;
		}

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string CustomerID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from Customer");
			strSql.Append(" where CustomerID=@CustomerID");
			SqlParameter[] parameters = {
					new SqlParameter("@CustomerID", SqlDbType.VarChar,17)};
			parameters[0].Value = CustomerID;
			// The count(1) query goes to DbHelperSQL.Exists, which turns it into the bool.
			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 是否存在该客户名称
		/// </summary>
		public bool ExistsName(string CustomerName)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from Customer");
			strSql.Append(" where CustomerName=@CustomerName");
			SqlParameter[] parameters = {
					new SqlParameter("@CustomerName", SqlDbType.VarChar,100)};
			parameters[0].Value = CustomerName;
			// Exact match on the full name. A name already in use is reported even when it belongs
			// to another CustomerID.
			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 由客户名称得到客户编号,不存在时为空
		/// </summary>
		public string GetCustomerID(string CustomerName)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select CustomerID from Customer");
			strSql.Append(" where CustomerName=@CustomerName");
			SqlParameter[] parameters = {
					new SqlParameter("@CustomerName", SqlDbType.VarChar,100)};
			parameters[0].Value = CustomerName;
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// The first matching row wins, and its CustomerID is trimmed of padding. No matching
			// name yields an empty string, never null.
			if(ds.Tables[0].Rows.Count>0)
			{
				return ds.Tables[0].Rows[0]["CustomerID"].ToString().Trim();
			}
			return "";
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public string Add(MELSALIN.Model.Customer model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into Customer(");
			strSql.Append("CustomerID,CustomerName,LinkMan,Phone,Fax,Mobile,Address,Remark,ShouldReceipt)");
			strSql.Append(" values (");
			strSql.Append("@CustomerID,@CustomerName,@LinkMan,@Phone,@Fax,@Mobile,@Address,@Remark,@ShouldReceipt)");
			DbHelperSQL.ExecuteSql(strSql.ToString(),GetParameters(model));
			// Returns the ID the caller already set on the model; Add does not generate one, so
			// callers obtain it from GetMaxId first.
			return model.CustomerID;
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Customer model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update Customer set ");
			strSql.Append("CustomerName=@CustomerName,");
			strSql.Append("LinkMan=@LinkMan,");
			strSql.Append("Phone=@Phone,");
			strSql.Append("Fax=@Fax,");
			strSql.Append("Mobile=@Mobile,");
			strSql.Append("Address=@Address,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("ShouldReceipt=@ShouldReceipt");
			strSql.Append(" where CustomerID=@CustomerID");
			// Update reuses the same parameter array. @CustomerID appears only in the where
			// clause, so the key itself is never changed.
			DbHelperSQL.ExecuteSql(strSql.ToString(),GetParameters(model));
		}

		/// <summary>
		/// Values are assigned by array index. A new column needs both a parameter entry and the
		/// matching index assignment, kept in the same order as here.
		/// </summary>
		private SqlParameter[] GetParameters(MELSALIN.Model.Customer model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@CustomerID", SqlDbType.VarChar,17),
					new SqlParameter("@CustomerName", SqlDbType.VarChar,100),
					new SqlParameter("@LinkMan", SqlDbType.VarChar,50),
					new SqlParameter("@Phone", SqlDbType.VarChar,50),
					new SqlParameter("@Fax", SqlDbType.VarChar,50),
					new SqlParameter("@Mobile", SqlDbType.VarChar,50),
					new SqlParameter("@Address", SqlDbType.VarChar,200),
					new SqlParameter("@Remark", SqlDbType.VarChar,500),
					new SqlParameter("@ShouldReceipt", SqlDbType.Money)};
			parameters[0].Value = model.CustomerID;
			parameters[1].Value = model.CustomerName;
			parameters[2].Value = model.LinkMan;
			parameters[3].Value = model.Phone;
			parameters[4].Value = model.Fax;
			parameters[5].Value = model.Mobile;
			parameters[6].Value = model.Address;
			parameters[7].Value = model.Remark;
			parameters[8].Value = model.ShouldReceipt;
			return parameters;
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string CustomerID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete Customer ");
			strSql.Append(" where CustomerID=@CustomerID");
			SqlParameter[] parameters = {
					new SqlParameter("@CustomerID", SqlDbType.VarChar,17)};
			parameters[0].Value = CustomerID;
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Customer GetModel(string CustomerID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from Customer ");
			strSql.Append(" where CustomerID=@CustomerID");
			SqlParameter[] parameters = {
					new SqlParameter("@CustomerID", SqlDbType.VarChar,17)};
			parameters[0].Value = CustomerID;
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Null when no customer has this ID. Otherwise columns are converted through
			// ConvertObject into the model.
			if(ds.Tables[0].Rows.Count>0)
			{
				DataRow row=ds.Tables[0].Rows[0];
				MELSALIN.Model.Customer model=new MELSALIN.Model.Customer();
				model.CustomerID=ConvertObject.GetString(row["CustomerID"]);
				model.CustomerName=ConvertObject.GetString(row["CustomerName"]);
				model.LinkMan=ConvertObject.GetString(row["LinkMan"]);
				model.Phone=ConvertObject.GetString(row["Phone"]);
				model.Fax=ConvertObject.GetString(row["Fax"]);
				model.Mobile=ConvertObject.GetString(row["Mobile"]);
				model.Address=ConvertObject.GetString(row["Address"]);
				model.Remark=ConvertObject.GetString(row["Remark"]);
				model.ShouldReceipt=ConvertObject.GetDecimal(row["ShouldReceipt"]);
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
			strSql.Append("select CustomerID,CustomerName,LinkMan,Phone,Fax,Mobile,Address,Remark,ShouldReceipt ");
			strSql.Append(" FROM Customer ");
			// strWhere is appended as written after "where", so the caller supplies a complete SQL
			// condition. An empty or blank string returns all rows, and a null strWhere throws on
			// Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 客户的应收款:应收款减去同名供应商的应付款
		/// </summary>
		public decimal GetShouldReceipt(string CustomerName)
		{
			StringBuilder strSql=new StringBuilder();
			// Subtracts ShouldPay of the Provide row whose ProvideName equals this customer name,
			// treating no such supplier as 0. For example, a receivable of 500 and a same-named
			// supplier payable of 200 give 300.
			strSql.Append("select ShouldReceipt - IsNull((Select ShouldPay From Provide Where ProvideName = @CustomerName),0) from Customer");
			strSql.Append(" where CustomerName=@CustomerName");
			SqlParameter[] parameters = {
					new SqlParameter("@CustomerName", SqlDbType.VarChar,100)};
			parameters[0].Value = CustomerName;
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			if(ds.Tables[0].Rows.Count>0)
			{
				return ConvertObject.GetDecimal(ds.Tables[0].Rows[0][0]);
			}
			// Zero is returned when no customer has the name, the same value as a real net balance
			// of zero.
			return 0;
		}

		/// <summary>
		/// 分页获取数据列表
		/// </summary>
		public DataSet GetList(int PageSize,int PageIndex,string strWhere)
		{
			// Table and key column are fixed to Customer and CustomerID. Both bit flags are sent
			// as 0, and strWhere passes through unchanged to UP_GetRecordByPage.
			SqlParameter[] parameters = {new SqlParameter("@tblName", SqlDbType.VarChar, 255),
										new SqlParameter("@fldName", SqlDbType.VarChar, 255),
										new SqlParameter("@PageSize", SqlDbType.Int),
										new SqlParameter("@PageIndex", SqlDbType.Int),
										new SqlParameter("@IsReCount", SqlDbType.Bit),
										new SqlParameter("@OrderType", SqlDbType.Bit),
										new SqlParameter("@strWhere", SqlDbType.VarChar,1000),
										};
			parameters[0].Value = "Customer";
			parameters[1].Value = "CustomerID";
			parameters[2].Value = PageSize;
			parameters[3].Value = PageIndex;
			parameters[4].Value = 0;
			parameters[5].Value = 0;
			parameters[6].Value = strWhere;
			// The returned DataSet is named "ds".
			return DbHelperSQL.RunProcedure("UP_GetRecordByPage",parameters,"ds");
		}

		#endregion  BasicMethod
	}
}
