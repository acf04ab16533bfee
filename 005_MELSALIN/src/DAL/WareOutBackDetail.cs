/*
 * Stores and reads line items of the WareOutBackDetail table, each tied to a return order by
 * OrderID. GetMaxId builds a 17-character timestamp ID and loops on Exists until it finds one not
 * yet in the table. Add inserts a model that must already carry such an ID. DeleteOrder removes
 * all lines of one order, and GetList reads lines back through a caller-supplied filter.
 */
namespace MELSALIN.DAL
{
	using System;
	using System.Data;
	using System.Text;
	using System.Data.SqlClient;
	using Microsoft.VisualBasic;
	using MELSALIN.DBUtility;

	/// <summary>
	/// 数据访问类:WareOutBackDetail（销售退货单明细）
	/// </summary>
	public class WareOutBackDetail
	{
		public WareOutBackDetail()
		{
		}

		#region  BasicMethod

		public string GetMaxId()
		{
			string ID="";
			do
			{
				// Each pass reads the clock again, so while the generated ID already exists the
				// loop keeps retrying until the time reaches an unused millisecond.
				System.DateTime DateOrder = System.DateTime.Now;
				// The format is a four-digit year, then month, day, hour, minute and second padded
				// to two digits, then milliseconds padded to three. Month 3 becomes "003", whose
				// right two characters are "03"; millisecond 7 becomes "0007", giving "007". The
				// total is 17 characters, the size of @ID in Add.
				ID = DateOrder.Year + Strings.Right("00" + DateOrder.Month, 2) + Strings.Right("00" + DateOrder.Day, 2);
				ID = ID + Strings.Right("00" + DateOrder.Hour, 2) + Strings.Right("00" + DateOrder.Minute, 2) + Strings.Right("00" + DateOrder.Second, 2) + Strings.Right("000" + DateOrder.Millisecond, 3);
			}
			while (Exists(ID));
			return ID;
		}

		public bool Exists(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from WareOutBackDetail");
			strSql.Append(" where ID= @ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

		public string  Add(MELSALIN.Model.WareOutBackDetail model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into WareOutBackDetail(");
			strSql.Append("ID,OrderID,WareID,WareName,Unit,Material,Spec,Price,Amount)");
			strSql.Append(" values (");
			strSql.Append("@ID,@OrderID,@WareID,@WareName,@Unit,@Material,@Spec,@Price,@Amount)");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Material", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@Price", SqlDbType.Decimal),
					new SqlParameter("@Amount", SqlDbType.Float,4)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.WareID;
			parameters[3].Value = model.WareName;
			parameters[4].Value = model.Unit;
			parameters[5].Value = model.Material;
			parameters[6].Value = model.Spec;
			parameters[7].Value = model.Price;
			parameters[8].Value = model.Amount;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
			// Returns the order's OrderID, not the line's own ID.
			return model.OrderID;
		}

		public void DeleteOrder(string OrderID)
		{
			StringBuilder strSql=new StringBuilder();
			// Deletes every line with this OrderID in one statement; an OrderID with no lines
			// deletes nothing.
			strSql.Append("delete from WareOutBackDetail ");
			strSql.Append(" where OrderID=@OrderID");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar)			};
			parameters[0].Value = OrderID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList(string strWhere)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select [ID],[OrderID],[WareID],[WareName],[Unit],[Material],[Spec],[Price],[Amount] ");
			strSql.Append(" FROM WareOutBackDetail ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		#endregion  BasicMethod
	}
}
