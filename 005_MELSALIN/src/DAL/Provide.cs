/*
 * Reads and writes the Provide supplier table, mirroring Customer with ShouldPay in place of
 * ShouldReceipt. GetMaxId builds a 17-digit timestamp key and loops on Exists until the key is
 * free. Add and Update share one parameter builder. GetShouldPay nets a supplier's payable against
 * the receivable of a same-named customer.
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
	/// 数据访问类:Provide
	/// </summary>
	public class Provide
	{
		public Provide()
		{}
		#region  BasicMethod

		/// <summary>
		/// 得到最大ID
		/// </summary>
		public string GetMaxId()
		{
			// Key layout: 4-digit year, then month, day, hour, minute and second at 2 digits each,
			// then a 3-digit millisecond. That is 17 characters, matching @ProvideID's VarChar,17.
			string ID="";
			do
			{
				System.DateTime DateOrder = System.DateTime.Now;
				ID = DateOrder.Year + Strings.Right("00" + DateOrder.Month, 2) + Strings.Right("00" + DateOrder.Day, 2);
				ID = ID + Strings.Right("00" + DateOrder.Hour, 2) + Strings.Right("00" + DateOrder.Minute, 2) + Strings.Right("00" + DateOrder.Second, 2) + Strings.Right("000" + DateOrder.Millisecond, 3);
			}
			while (Exists(ID));
			return ID;
		}

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ProvideID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from Provide");
			strSql.Append(" where ProvideID=@ProvideID");
			SqlParameter[] parameters = {
					new SqlParameter("@ProvideID", SqlDbType.VarChar,17)};
			parameters[0].Value = ProvideID;
			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 是否存在该供应商名称
		/// </summary>
		public bool ExistsName(string ProvideName)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from Provide");
			strSql.Append(" where ProvideName=@ProvideName");
			SqlParameter[] parameters = {
					new SqlParameter("@ProvideName", SqlDbType.VarChar,100)};
			parameters[0].Value = ProvideName;
			// Exact match on the full supplier name, regardless of which ProvideID holds it.
			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 由供应商名称得到供应商编号,不存在时为空
		/// </summary>
		public string GetProvideID(string ProvideName)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select ProvideID from Provide");
			strSql.Append(" where ProvideName=@ProvideName");
			SqlParameter[] parameters = {
					new SqlParameter("@ProvideName", SqlDbType.VarChar,100)};
			parameters[0].Value = ProvideName;
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// The first matching row's ProvideID is returned trimmed. An unknown name gives an
			// empty string, not null.
			if(ds.Tables[0].Rows.Count>0)
			{
				return ds.Tables[0].Rows[0]["ProvideID"].ToString().Trim();
			}
			return "";
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public string Add(MELSALIN.Model.Provide model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into Provide(");
			strSql.Append("ProvideID,ProvideName,LinkMan,Phone,Fax,Mobile,Address,Remark,ShouldPay)");
			strSql.Append(" values (");
			strSql.Append("@ProvideID,@ProvideName,@LinkMan,@Phone,@Fax,@Mobile,@Address,@Remark,@ShouldPay)");
			DbHelperSQL.ExecuteSql(strSql.ToString(),GetParameters(model));
			// The ID comes from the model as set by the caller, normally obtained from GetMaxId
			// beforehand.
			return model.ProvideID;
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Provide model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update Provide set ");
			strSql.Append("ProvideName=@ProvideName,");
			strSql.Append("LinkMan=@LinkMan,");
			strSql.Append("Phone=@Phone,");
			strSql.Append("Fax=@Fax,");
			strSql.Append("Mobile=@Mobile,");
			strSql.Append("Address=@Address,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("ShouldPay=@ShouldPay");
			strSql.Append(" where ProvideID=@ProvideID");
			// @ProvideID is used only in the where clause, so the key is never updated.
			DbHelperSQL.ExecuteSql(strSql.ToString(),GetParameters(model));
		}

		/// <summary>
		/// Parameter order and index assignments must stay in step. A new column needs both a
		/// parameter entry and its value line.
		/// </summary>
		private SqlParameter[] GetParameters(MELSALIN.Model.Provide model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ProvideID", SqlDbType.VarChar,17),
					new SqlParameter("@ProvideName", SqlDbType.VarChar,100),
					new SqlParameter("@LinkMan", SqlDbType.VarChar,50),
					new SqlParameter("@Phone", SqlDbType.VarChar,50),
					new SqlParameter("@Fax", SqlDbType.VarChar,50),
					new SqlParameter("@Mobile", SqlDbType.VarChar,50),
					new SqlParameter("@Address", SqlDbType.VarChar,200),
					new SqlParameter("@Remark", SqlDbType.VarChar,500),
					new SqlParameter("@ShouldPay", SqlDbType.Money)};
			parameters[0].Value = model.ProvideID;
			parameters[1].Value = model.ProvideName;
			parameters[2].Value = model.LinkMan;
			parameters[3].Value = model.Phone;
			parameters[4].Value = model.Fax;
			parameters[5].Value = model.Mobile;
			parameters[6].Value = model.Address;
			parameters[7].Value = model.Remark;
			parameters[8].Value = model.ShouldPay;
			return parameters;
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ProvideID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete Provide ");
			strSql.Append(" where ProvideID=@ProvideID");
			SqlParameter[] parameters = {
					new SqlParameter("@ProvideID", SqlDbType.VarChar,17)};
			parameters[0].Value = ProvideID;
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Provide GetModel(string ProvideID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from Provide ");
			strSql.Append(" where ProvideID=@ProvideID");
			SqlParameter[] parameters = {
					new SqlParameter("@ProvideID", SqlDbType.VarChar,17)};
			parameters[0].Value = ProvideID;
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Null when no supplier has this ID. Otherwise each column is converted through
			// ConvertObject.
			if(ds.Tables[0].Rows.Count>0)
			{
				DataRow row=ds.Tables[0].Rows[0];
				MELSALIN.Model.Provide model=new MELSALIN.Model.Provide();
				model.ProvideID=ConvertObject.GetString(row["ProvideID"]);
				model.ProvideName=ConvertObject.GetString(row["ProvideName"]);
				model.LinkMan=ConvertObject.GetString(row["LinkMan"]);
				model.Phone=ConvertObject.GetString(row["Phone"]);
				model.Fax=ConvertObject.GetString(row["Fax"]);
				model.Mobile=ConvertObject.GetString(row["Mobile"]);
				model.Address=ConvertObject.GetString(row["Address"]);
				model.Remark=ConvertObject.GetString(row["Remark"]);
				model.ShouldPay=ConvertObject.GetDecimal(row["ShouldPay"]);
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
			strSql.Append("select ProvideID,ProvideName,LinkMan,Phone,Fax,Mobile,Address,Remark,ShouldPay ");
			strSql.Append(" FROM Provide ");
			// strWhere is appended after "where" as written. A blank string lists every supplier,
			// and null throws on Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 供应商的应付款:应付款减去同名客户的应收款
		/// </summary>
		public decimal GetShouldPay(string ProvideName)
		{
			StringBuilder strSql=new StringBuilder();
			// Result is ShouldPay minus the ShouldReceipt of the Customer named the same, or minus
			// 0 if none. For example, a payable of 800 and a receivable of 300 give 500. With one
			// row on each side, it is the negative of Customer.GetShouldReceipt.
			strSql.Append("select ShouldPay - IsNull((Select ShouldReceipt From Customer Where CustomerName = @ProvideName),0) from Provide");
			strSql.Append(" where ProvideName=@ProvideName");
			SqlParameter[] parameters = {
					new SqlParameter("@ProvideName", SqlDbType.VarChar,100)};
			parameters[0].Value = ProvideName;
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			if(ds.Tables[0].Rows.Count>0)
			{
				return ConvertObject.GetDecimal(ds.Tables[0].Rows[0][0]);
			}
			// Zero when no supplier has the name, the same value as a real zero balance.
			return 0;
		}

		#endregion  BasicMethod
	}
}
