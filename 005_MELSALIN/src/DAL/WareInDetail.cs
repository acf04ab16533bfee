/*
 * Reads and writes purchase detail lines in the WareInDetail table through DbHelperSQL, each line
 * keyed by ID and grouped under an OrderID. GetMaxId derives a 17-character timestamp ID not yet
 * present in the table, and Add inserts whatever ID the model holds. Single rows come back as
 * models through GetModel, lists and pages as DataSets, and the report joins lines to WareIn by
 * OrderID to total them over a date range.
 */
namespace MELSALIN.DAL
{
	using System;
	using System.Data;
	using System.Text;
	using System.Data.SqlClient;
	using Microsoft.VisualBasic;
	using MELSALIN.DBUtility;
	using MELSALIN.Common;

	public class WareInDetail
	{
		public WareInDetail()
		{
		}

		#region  BasicMethod

		/// <summary>
		/// Builds year, month, day, hour, minute, second and millisecond digits from the current
		/// time: Strings.Right keeps the rightmost characters of a zero-prefixed value, so month 3
		/// gives "003" then "03", and millisecond 7 gives "0007" then "007", for 17 characters with
		/// a four-digit year. When the ID already exists the loop reads the clock again, repeating
		/// until the time reaches an unused value.
		/// </summary>
		public string GetMaxId()
		{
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

		public bool Exists(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from WareInDetail");
			strSql.Append(" where ID= @ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// Returns the model's OrderID, not the new row's ID; the ID is inserted exactly as set on
		/// the model.
		/// </summary>
		public string  Add(MELSALIN.Model.WareInDetail model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into WareInDetail(");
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
			return model.OrderID;
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		/// <param name="ID">记录ID</param>
		public void Delete(string  ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete from WareInDetail ");
			strSql.Append(" where ID=@ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// Removes every line with this OrderID in one statement, whereas Delete above removes one
		/// line by its ID.
		/// </summary>
		public void DeleteOrder(string OrderID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete from WareInDetail ");
			strSql.Append(" where OrderID=@OrderID");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar)			};
			parameters[0].Value = OrderID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareInDetail GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from WareInDetail ");
			strSql.Append(" where ID=@ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar)			};
			parameters[0].Value = ID;

			// ID is copied from the argument rather than read from the row.
			MELSALIN.Model.WareInDetail model=new MELSALIN.Model.WareInDetail();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			model.ID=ID;
			if(ds.Tables[0].Rows.Count>0)
			{
				model.OrderID=ds.Tables[0].Rows[0]["OrderID"].ToString();
				model.WareID=ds.Tables[0].Rows[0]["WareID"].ToString();
				model.WareName=ds.Tables[0].Rows[0]["WareName"].ToString();
				model.Unit=ds.Tables[0].Rows[0]["Unit"].ToString();
				model.Material=ds.Tables[0].Rows[0]["Material"].ToString();
				model.Spec=ds.Tables[0].Rows[0]["Spec"].ToString();
				// Price and Amount stay at 0 when their column text is empty, as it is for a
				// DBNull value, because DBNull.ToString() returns an empty string.
				if(ds.Tables[0].Rows[0]["Price"].ToString() !="")
				{
					model.Price=decimal.Parse(ds.Tables[0].Rows[0]["Price"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Amount"].ToString() !="")
				{
					model.Amount=decimal.Parse(ds.Tables[0].Rows[0]["Amount"].ToString());
				}
				return model;
			}
			else
			{
				// No matching row yields null rather than the partly filled model.
				return null;
			}
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList(string strWhere)
		{
			// strWhere goes in after " where " as written; an empty or whitespace-only string
			// means no filter.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select [ID],[OrderID],[WareID],[WareName],[Unit],[Material],[Spec],[Price],[Amount] ");
			strSql.Append(" FROM WareInDetail ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// Groups lines of orders whose WareIn.OrderDate lies in the inclusive range by WareName,
		/// Spec and Unit. AvgPrice is the plain mean of the line prices, not weighted by amount:
		/// lines of price 10 with amount 1 and price 20 with amount 3 give AvgPrice 15, SumAmount 4
		/// and SumMoney 10×1 + 20×3 = 70. SumWareMoney comes from dbo.GetWareInMoney, called per
		/// WareName.
		/// </summary>
		public DataSet GetWareInDetailReport(DateTime SmallDate,DateTime LargeDate)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select [WareName],dbo.GetWareInMoney([WareName],@SmallDate,@LargeDate) as SumWareMoney,[Spec],[Unit],Avg([Price]) as AvgPrice,Sum([Amount]) as SumAmount,Sum([Price]*[Amount]) as SumMoney");
			strSql.Append(" FROM WareInDetail ");
			strSql.Append(" Where [OrderID] In(Select OrderID From WareIn Where [OrderDate] >= @SmallDate And [OrderDate] <= @LargeDate )");
			strSql.Append(" Group By [WareName],[Spec],[Unit]");
			strSql.Append(" Order By [WareName],[Spec]");
			SqlParameter[] parameters={new SqlParameter("@SmallDate",SqlDbType.DateTime),
										  new SqlParameter("@LargeDate",SqlDbType.DateTime)};
			parameters[0].Value=SmallDate;
			parameters[1].Value=LargeDate;

			return DbHelperSQL.Query(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 获得查询分页数据
		/// </summary>
		public DataSet GetList(int PageSize,int PageIndex,string strWhere)
		{
			// Paging is delegated to the stored procedure UP_GetRecordByPage, which receives the
			// table name WareInDetail and the field OrderID; both bit flags are fixed at 0, and
			// only the page size, page index and filter come from the caller.
			SqlParameter[] parameters = {new SqlParameter("@tblName", SqlDbType.VarChar, 255),
										new SqlParameter("@fldName", SqlDbType.VarChar, 255),
										new SqlParameter("@PageSize", SqlDbType.Int),
										new SqlParameter("@PageIndex", SqlDbType.Int),
										new SqlParameter("@IsReCount", SqlDbType.Bit),
										new SqlParameter("@OrderType", SqlDbType.Bit),
										new SqlParameter("@strWhere", SqlDbType.VarChar,1000),
										};
			parameters[0].Value = "WareInDetail";
			parameters[1].Value = "OrderID";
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
