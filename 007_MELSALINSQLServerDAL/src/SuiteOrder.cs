/*
 * Stores and retrieves SuiteOrder rows keyed by OrderID, moving 28 columns between the table and
 * MELSALIN.Model.SuiteOrder through DbHelperSQL. Add and Update each build one typed SqlParameter
 * per column, Delete and Exists send only the key, and GetDataSet runs a select that takes an
 * optional filter written by the caller. Reads from GetModel(string) and from GetList both pass
 * through the private GetModel(DataRow), which converts each column with the ConvertObject helper
 * suited to its type. The column list is repeated in the insert, the update, both parameter
 * arrays, both assignment blocks and the mapper, and all of these must stay in step when a column
 * is added or removed.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;//Please add references
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrder
	/// </summary>
	public class SuiteOrder:ISuiteOrder
	{
		public SuiteOrder()
		{}
	

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string OrderID)
		{
			StringBuilder strSql=new StringBuilder();
			// OrderID is sent as VarChar(50), the same declaration used by Add, Update, Delete and
			// GetModel.
			strSql.Append("select count(1) from SuiteOrder");
			strSql.Append(" where OrderID=@OrderID ");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
			parameters[0].Value = OrderID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrder model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrder(");
			// INSERT pairs columns with values by position, so this column order must match the
			// @-name order in the values list that follows; the parameter array itself binds by
			// name.
			strSql.Append("OrderID,ShopID,CustomerID,WhetherInsider,CustomerName1,CustomerName2,CustomerPhone,SuiteName,AlbumAmount,InAlbumPhotoAmount,InAlbumPlateAmount,BookingDate,SuiteMoney,SecondConsumeMoney,SumFactMoney,SumBackMoney,BookShouldMoney,SumFreeMoney,SumCostPrice,OrderMan,WhetherOver,WhetherBack,BookMode,Remark,SumShouldMoney,ThisFreeMoney,ThisCostMoney,WhetherGrowth)");
			strSql.Append(" values (");
			strSql.Append("@OrderID,@ShopID,@CustomerID,@WhetherInsider,@CustomerName1,@CustomerName2,@CustomerPhone,@SuiteName,@AlbumAmount,@InAlbumPhotoAmount,@InAlbumPlateAmount,@BookingDate,@SuiteMoney,@SecondConsumeMoney,@SumFactMoney,@SumBackMoney,@BookShouldMoney,@SumFreeMoney,@SumCostPrice,@OrderMan,@WhetherOver,@WhetherBack,@BookMode,@Remark,@SumShouldMoney,@ThisFreeMoney,@ThisCostMoney,@WhetherGrowth)");
			// Sizes follow the column types: Money parameters take 8 bytes, Bit flags take 1, and
			// text columns take their VarChar lengths, such as 800 for Remark and 30 for OrderMan.
			// AlbumAmount and the two InAlbum amounts are sent as VarChar text, not as numbers.
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherInsider", SqlDbType.Bit,1),
					new SqlParameter("@CustomerName1", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerName2", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerPhone", SqlDbType.VarChar,50),
					new SqlParameter("@SuiteName", SqlDbType.VarChar,50),
					new SqlParameter("@AlbumAmount", SqlDbType.VarChar,50),
					new SqlParameter("@InAlbumPhotoAmount", SqlDbType.VarChar,50),
					new SqlParameter("@InAlbumPlateAmount", SqlDbType.VarChar,50),
					new SqlParameter("@BookingDate", SqlDbType.DateTime),
					new SqlParameter("@SuiteMoney", SqlDbType.Money,8),
					new SqlParameter("@SecondConsumeMoney", SqlDbType.Money,8),
					new SqlParameter("@SumFactMoney", SqlDbType.Money,8),
					new SqlParameter("@SumBackMoney", SqlDbType.Money,8),
					new SqlParameter("@BookShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@SumFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@SumCostPrice", SqlDbType.Money,8),
					new SqlParameter("@OrderMan", SqlDbType.VarChar,30),
					new SqlParameter("@WhetherOver", SqlDbType.Bit,1),
					new SqlParameter("@WhetherBack", SqlDbType.Bit,1),
					new SqlParameter("@BookMode", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,800),
					new SqlParameter("@SumShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisCostMoney", SqlDbType.Money,8),
					new SqlParameter("@WhetherGrowth", SqlDbType.Bit)};
			// Each index must point at the parameter declared in the same position above; for
			// example, index 11 is @BookingDate (DateTime) and 12 is @SuiteMoney (Money), so
			// shifting one assignment would send a date into a Money slot.
			parameters[0].Value = model.OrderID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.CustomerID;
			parameters[3].Value = model.WhetherInsider;
			parameters[4].Value = model.CustomerName1;
			parameters[5].Value = model.CustomerName2;
			parameters[6].Value = model.CustomerPhone;
			parameters[7].Value = model.SuiteName;
			parameters[8].Value = model.AlbumAmount;
			parameters[9].Value = model.InAlbumPhotoAmount;
			parameters[10].Value = model.InAlbumPlateAmount;
			parameters[11].Value = model.BookingDate;
			parameters[12].Value = model.SuiteMoney;
			parameters[13].Value = model.SecondConsumeMoney;
			parameters[14].Value = model.SumFactMoney;
			parameters[15].Value = model.SumBackMoney;
			parameters[16].Value = model.BookShouldMoney;
			parameters[17].Value = model.SumFreeMoney;
			parameters[18].Value = model.SumCostPrice;
			parameters[19].Value = model.OrderMan;
			parameters[20].Value = model.WhetherOver;
			parameters[21].Value = model.WhetherBack;
			parameters[22].Value = model.BookMode;
			parameters[23].Value = model.Remark;
			parameters[24].Value = model.SumShouldMoney;
			parameters[25].Value = model.ThisFreeMoney;
			parameters[26].Value = model.ThisCostMoney;
			parameters[27].Value = model.WhetherGrowth;

			// The result of ExecuteSql is not checked, so this method reports nothing about how
			// many rows were written.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrder model)
		{
			StringBuilder strSql=new StringBuilder();
			// Every column except OrderID is rewritten from the model in one statement. A caller
			// changing a few fields must first load the full order, for instance with GetModel, or
			// the untouched columns are overwritten with whatever the model holds.
			strSql.Append("update SuiteOrder set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("CustomerID=@CustomerID,");
			strSql.Append("WhetherInsider=@WhetherInsider,");
			strSql.Append("CustomerName1=@CustomerName1,");
			strSql.Append("CustomerName2=@CustomerName2,");
			strSql.Append("CustomerPhone=@CustomerPhone,");
			strSql.Append("SuiteName=@SuiteName,");
			strSql.Append("AlbumAmount=@AlbumAmount,");
			strSql.Append("InAlbumPhotoAmount=@InAlbumPhotoAmount,");
			strSql.Append("InAlbumPlateAmount=@InAlbumPlateAmount,");
			strSql.Append("BookingDate=@BookingDate,");
			strSql.Append("SuiteMoney=@SuiteMoney,");
			strSql.Append("SecondConsumeMoney=@SecondConsumeMoney,");
			strSql.Append("SumFactMoney=@SumFactMoney,");
			strSql.Append("SumBackMoney=@SumBackMoney,");
			strSql.Append("BookShouldMoney=@BookShouldMoney,");
			strSql.Append("SumFreeMoney=@SumFreeMoney,");
			strSql.Append("SumCostPrice=@SumCostPrice,");
			strSql.Append("OrderMan=@OrderMan,");
			strSql.Append("WhetherOver=@WhetherOver,");
			strSql.Append("WhetherBack=@WhetherBack,");
			strSql.Append("BookMode=@BookMode,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("SumShouldMoney=@SumShouldMoney,");
			strSql.Append("ThisFreeMoney=@ThisFreeMoney,");
			strSql.Append("ThisCostMoney=@ThisCostMoney,");
			strSql.Append("WhetherGrowth=@WhetherGrowth");
			// OrderID is only the match condition, so an order's key cannot be changed here, and a
			// key with no row updates nothing and raises no error in this method.
			strSql.Append(" where OrderID=@OrderID ");
			// The array repeats the declarations from Add exactly, including @OrderID at index 0
			// even though the SQL uses it last; binding is by name.
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherInsider", SqlDbType.Bit,1),
					new SqlParameter("@CustomerName1", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerName2", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerPhone", SqlDbType.VarChar,50),
					new SqlParameter("@SuiteName", SqlDbType.VarChar,50),
					new SqlParameter("@AlbumAmount", SqlDbType.VarChar,50),
					new SqlParameter("@InAlbumPhotoAmount", SqlDbType.VarChar,50),
					new SqlParameter("@InAlbumPlateAmount", SqlDbType.VarChar,50),
					new SqlParameter("@BookingDate", SqlDbType.DateTime),
					new SqlParameter("@SuiteMoney", SqlDbType.Money,8),
					new SqlParameter("@SecondConsumeMoney", SqlDbType.Money,8),
					new SqlParameter("@SumFactMoney", SqlDbType.Money,8),
					new SqlParameter("@SumBackMoney", SqlDbType.Money,8),
					new SqlParameter("@BookShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@SumFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@SumCostPrice", SqlDbType.Money,8),
					new SqlParameter("@OrderMan", SqlDbType.VarChar,30),
					new SqlParameter("@WhetherOver", SqlDbType.Bit,1),
					new SqlParameter("@WhetherBack", SqlDbType.Bit,1),
					new SqlParameter("@BookMode", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,800),
					new SqlParameter("@SumShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisCostMoney", SqlDbType.Money,8),
					new SqlParameter("@WhetherGrowth", SqlDbType.Bit)};
			parameters[0].Value = model.OrderID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.CustomerID;
			parameters[3].Value = model.WhetherInsider;
			parameters[4].Value = model.CustomerName1;
			parameters[5].Value = model.CustomerName2;
			parameters[6].Value = model.CustomerPhone;
			parameters[7].Value = model.SuiteName;
			parameters[8].Value = model.AlbumAmount;
			parameters[9].Value = model.InAlbumPhotoAmount;
			parameters[10].Value = model.InAlbumPlateAmount;
			parameters[11].Value = model.BookingDate;
			parameters[12].Value = model.SuiteMoney;
			parameters[13].Value = model.SecondConsumeMoney;
			parameters[14].Value = model.SumFactMoney;
			parameters[15].Value = model.SumBackMoney;
			parameters[16].Value = model.BookShouldMoney;
			parameters[17].Value = model.SumFreeMoney;
			parameters[18].Value = model.SumCostPrice;
			parameters[19].Value = model.OrderMan;
			parameters[20].Value = model.WhetherOver;
			parameters[21].Value = model.WhetherBack;
			parameters[22].Value = model.BookMode;
			parameters[23].Value = model.Remark;
			parameters[24].Value = model.SumShouldMoney;
			parameters[25].Value = model.ThisFreeMoney;
			parameters[26].Value = model.ThisCostMoney;
			parameters[27].Value = model.WhetherGrowth;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string OrderID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Removes every row whose OrderID equals the argument, and because the result is
			// ignored, deleting a missing order raises nothing here.
			strSql.Append("delete SuiteOrder ");
			strSql.Append(" where OrderID=@OrderID ");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
			parameters[0].Value = OrderID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrder GetModel(string OrderID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SuiteOrder");
			strSql.Append(" where OrderID=@OrderID ");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
			parameters[0].Value = OrderID;

			// Only Tables[0].Rows[0] is mapped, and an absent OrderID returns null, so callers
			// must check the result before using it.
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			if(ds.Tables[0].Rows.Count>0)
			{
				return GetModel(ds.Tables[0].Rows[0]);
			}
			else
			{
				return null;
			}
		}
	

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM SuiteOrder ");
			// A whitespace-only filter such as "  " adds no where clause and returns the whole
			// table, while "ShopID='S1'" gives "select *  FROM SuiteOrder  where ShopID='S1'". A
			// null strWhere throws on Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		 /// <summary>
		 /// Goes through GetDataSet, so the same filter rules apply. The list keeps the row order
		 /// the query returns and is empty, not null, when nothing matches.
		 /// </summary>
		 public IList<MELSALIN.Model.SuiteOrder> GetList(string strWhere)
		{
			DataSet ds=this.GetDataSet(strWhere);
			return GetList(ds);
		}

		/// <summary>
		/// Converts every row of the first table in order, and a DataSet with no tables would make
		/// Tables[0] throw.
		/// </summary>
		private IList <MELSALIN.Model.SuiteOrder> GetList(DataSet ds)
		{
			List<MELSALIN.Model.SuiteOrder> list=new List<MELSALIN.Model.SuiteOrder>();
		foreach (DataRow row in ds.Tables[0].Rows)
			{
				list.Add(GetModel(row));
			}
			return list;
		}
        /// <summary>
        /// Each column is read by name and converted with the ConvertObject helper that matches the
        /// model field: GetBool for the four Whether flags, GetDateTime for BookingDate, GetDecimal
        /// for the ten money columns and GetString for the rest.
        /// </summary>
        private MELSALIN.Model.SuiteOrder GetModel(DataRow row)
		{
			MELSALIN.Model.SuiteOrder model=new MELSALIN.Model.SuiteOrder();

			model.OrderID=ConvertObject.GetString(row["OrderID"]);
			model.ShopID=ConvertObject.GetString(row["ShopID"]);
			model.CustomerID=ConvertObject.GetString(row["CustomerID"]);
			model.WhetherInsider= ConvertObject.GetBool (row["WhetherInsider"]);
			model.CustomerName1=ConvertObject.GetString(row["CustomerName1"]);
			model.CustomerName2=ConvertObject.GetString(row["CustomerName2"]);
			model.CustomerPhone=ConvertObject.GetString(row["CustomerPhone"]);
			model.SuiteName=ConvertObject.GetString(row["SuiteName"]);
			// The album amounts come back as strings, matching their VarChar storage, so any
			// arithmetic on them needs the caller to parse them.
			model.AlbumAmount=ConvertObject.GetString(row["AlbumAmount"]);
			model.InAlbumPhotoAmount=ConvertObject.GetString(row["InAlbumPhotoAmount"]);
			model.InAlbumPlateAmount=ConvertObject.GetString(row["InAlbumPlateAmount"]);
			model.BookingDate= ConvertObject.GetDateTime (row["BookingDate"]);
			model.SuiteMoney= ConvertObject.GetDecimal (row["SuiteMoney"]);
			model.SecondConsumeMoney= ConvertObject.GetDecimal (row["SecondConsumeMoney"]);
			model.SumFactMoney= ConvertObject.GetDecimal (row["SumFactMoney"]);
			model.SumBackMoney= ConvertObject.GetDecimal (row["SumBackMoney"]);
			model.BookShouldMoney= ConvertObject.GetDecimal (row["BookShouldMoney"]);
			model.SumFreeMoney= ConvertObject.GetDecimal (row["SumFreeMoney"]);
			model.SumCostPrice= ConvertObject.GetDecimal (row["SumCostPrice"]);
			model.OrderMan=ConvertObject.GetString(row["OrderMan"]);
			model.WhetherOver= ConvertObject.GetBool (row["WhetherOver"]);
			model.WhetherBack= ConvertObject.GetBool (row["WhetherBack"]);
			model.BookMode=ConvertObject.GetString(row["BookMode"]);
			model.Remark=ConvertObject.GetString(row["Remark"]);
			model.SumShouldMoney= ConvertObject.GetDecimal (row["SumShouldMoney"]);
			model.ThisFreeMoney= ConvertObject.GetDecimal (row["ThisFreeMoney"]);
			model.ThisCostMoney= ConvertObject.GetDecimal (row["ThisCostMoney"]);
			// WhetherGrowth is sent as Bit without a declared size and is read back with GetBool
			// like the other flags.
			model.WhetherGrowth= ConvertObject.GetBool (row["WhetherGrowth"]);
			return model;
		}
		#region  ExtensionMethod

		#endregion
	}
}
