/*
 * Reads and writes the SuiteOrderFinal table and reads the ViewSuiteFinal view through
 * DbHelperSQL, turning rows into MELSALIN.Model objects. Exists, Update, Delete and
 * GetModel(string) key on ServiceID, bound as VarChar(50). Add writes all eighteen columns as
 * typed parameters, and Update rewrites the seventeen non-key ones. The table path runs
 * GetList(string), then GetDataSet, then GetList(DataSet), then GetModel(DataRow); the view path
 * follows the same pattern through GetViewList, GetViewDataSet and GetViewModel. Both list paths
 * take a caller-written filter that is appended after where, and no state is kept between calls.
 */
namespace MELSALIN.SQLServerDAL
{
	using System;
	using System.Collections.Generic;
	using System.Data;
	using System.Text;
	using System.Data.SqlClient;
	using MELSALIN.IDAL;
	using MELSALIN.DBUtility;
	using MELSALIN.Common;

	/// <summary>
	/// 数据访问类:SuiteOrderFinal
	/// </summary>
	public class SuiteOrderFinal : ISuiteOrderFinal
	{
		public SuiteOrderFinal()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ServiceID)
		{
			// Builds a count(1) query keyed on ServiceID and leaves the true/false decision to
			// DbHelperSQL.Exists.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteOrderFinal");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderFinal model)
		{
			// The column list here and the placeholder list below match by position in the insert,
			// so a new column must go in the same place in both strings and in the parameter
			// array.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrderFinal(");
			strSql.Append("ServiceID,OrderID,SerialNumber,FinalShouldMoney,ThisFreeMoney,ThisCostMoney,FinalMan,FinalDate,PayNegative,InAlifmNegative,PayPhoto,InAlbumPhoto,Inf3,TakeGoodType,EditPhotoDoc,Inf1,Inf2,Remark)");
			strSql.Append(" values (");
			strSql.Append("@ServiceID,@OrderID,@SerialNumber,@FinalShouldMoney,@ThisFreeMoney,@ThisCostMoney,@FinalMan,@FinalDate,@PayNegative,@InAlifmNegative,@PayPhoto,@InAlbumPhoto,@Inf3,@TakeGoodType,@EditPhotoDoc,@Inf1,@Inf2,@Remark)");
			// There are eighteen parameters, one per inserted column. EditPhotoDoc is bound as
			// Image, so the model's value goes to the server as binary data, while the three Money
			// parameters carry the amounts as decimals.
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@SerialNumber", SqlDbType.Int,4),
					new SqlParameter("@FinalShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisCostMoney", SqlDbType.Money,8),
					new SqlParameter("@FinalMan", SqlDbType.VarChar,50),
					new SqlParameter("@FinalDate", SqlDbType.DateTime),
					new SqlParameter("@PayNegative", SqlDbType.Int,4),
					new SqlParameter("@InAlifmNegative", SqlDbType.Int,4),
					new SqlParameter("@PayPhoto", SqlDbType.Int,4),
					new SqlParameter("@InAlbumPhoto", SqlDbType.Int,4),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50),
					new SqlParameter("@TakeGoodType", SqlDbType.VarChar,100),
					new SqlParameter("@EditPhotoDoc", SqlDbType.Image,16),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
			// Index i must be the position of the matching parameter in the array above. A shifted
			// index would send a value under the wrong parameter name, and with mismatched types
			// it could fail conversion or store data in the wrong column.
			parameters[0].Value = model.ServiceID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.SerialNumber;
			parameters[3].Value = model.FinalShouldMoney;
			parameters[4].Value = model.ThisFreeMoney;
			parameters[5].Value = model.ThisCostMoney;
			parameters[6].Value = model.FinalMan;
			parameters[7].Value = model.FinalDate;
			parameters[8].Value = model.PayNegative;
			parameters[9].Value = model.InAlifmNegative;
			parameters[10].Value = model.PayPhoto;
			parameters[11].Value = model.InAlbumPhoto;
			parameters[12].Value = model.Inf3;
			parameters[13].Value = model.TakeGoodType;
			parameters[14].Value = model.EditPhotoDoc;
			parameters[15].Value = model.Inf1;
			parameters[16].Value = model.Inf2;
			parameters[17].Value = model.Remark;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderFinal model)
		{
			// Every column except ServiceID is overwritten from the model, so a caller changing
			// one field must load the full row first. A ServiceID with no row makes the update
			// affect nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SuiteOrderFinal set ");
			strSql.Append("OrderID=@OrderID,");
			strSql.Append("SerialNumber=@SerialNumber,");
			strSql.Append("FinalShouldMoney=@FinalShouldMoney,");
			strSql.Append("ThisFreeMoney=@ThisFreeMoney,");
			strSql.Append("ThisCostMoney=@ThisCostMoney,");
			strSql.Append("FinalMan=@FinalMan,");
			strSql.Append("FinalDate=@FinalDate,");
			strSql.Append("PayNegative=@PayNegative,");
			strSql.Append("InAlifmNegative=@InAlifmNegative,");
			strSql.Append("PayPhoto=@PayPhoto,");
			strSql.Append("InAlbumPhoto=@InAlbumPhoto,");
			strSql.Append("Inf3=@Inf3,");
			strSql.Append("TakeGoodType=@TakeGoodType,");
			strSql.Append("EditPhotoDoc=@EditPhotoDoc,");
			strSql.Append("Inf1=@Inf1,");
			strSql.Append("Inf2=@Inf2,");
			strSql.Append("Remark=@Remark");
			strSql.Append(" where ServiceID=@ServiceID ");
			// In this array the key is last, so ServiceID is index 17 here but index 0 in Add. The
			// assignments below follow this order, not Add's, and OrderID moves from index 1 to
			// index 0.
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@SerialNumber", SqlDbType.Int,4),
					new SqlParameter("@FinalShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisCostMoney", SqlDbType.Money,8),
					new SqlParameter("@FinalMan", SqlDbType.VarChar,50),
					new SqlParameter("@FinalDate", SqlDbType.DateTime),
					new SqlParameter("@PayNegative", SqlDbType.Int,4),
					new SqlParameter("@InAlifmNegative", SqlDbType.Int,4),
					new SqlParameter("@PayPhoto", SqlDbType.Int,4),
					new SqlParameter("@InAlbumPhoto", SqlDbType.Int,4),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50),
					new SqlParameter("@TakeGoodType", SqlDbType.VarChar,100),
					new SqlParameter("@EditPhotoDoc", SqlDbType.Image,16),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)};
			parameters[0].Value = model.OrderID;
			parameters[1].Value = model.SerialNumber;
			parameters[2].Value = model.FinalShouldMoney;
			parameters[3].Value = model.ThisFreeMoney;
			parameters[4].Value = model.ThisCostMoney;
			parameters[5].Value = model.FinalMan;
			parameters[6].Value = model.FinalDate;
			parameters[7].Value = model.PayNegative;
			parameters[8].Value = model.InAlifmNegative;
			parameters[9].Value = model.PayPhoto;
			parameters[10].Value = model.InAlbumPhoto;
			parameters[11].Value = model.Inf3;
			parameters[12].Value = model.TakeGoodType;
			parameters[13].Value = model.EditPhotoDoc;
			parameters[14].Value = model.Inf1;
			parameters[15].Value = model.Inf2;
			parameters[16].Value = model.Remark;
			// The key value fills the final slot and is used only by the where clause, so
			// ServiceID itself is never changed by an update.
			parameters[17].Value = model.ServiceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
			
			// Removes the single row with this ServiceID; a key with no row deletes nothing and
			// raises no error from the SQL itself.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete SuiteOrderFinal ");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderFinal GetModel(string ServiceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SuiteOrderFinal");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			MELSALIN.Model.SuiteOrderFinal model=new MELSALIN.Model.SuiteOrderFinal();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only the first returned row is mapped, and null is returned on a miss, so callers
			// must check the result before use.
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
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM SuiteOrderFinal ");
            // strWhere must not be null, because Trim is called on it. An empty or blank filter
            // returns the whole table. Other text is appended verbatim and must be a valid SQL
            // condition on SuiteOrderFinal columns, e.g. "OrderID='A1'".
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrderFinal> GetList(string strWhere)
		{
			// Builds the DataSet with the same filter rules as GetDataSet, then maps every row, so
			// the list order is whatever order the query returns.
			return GetList(GetDataSet(strWhere));
		}
		private IList<MELSALIN.Model.SuiteOrderFinal> GetList(DataSet ds)
		{
            IList<MELSALIN.Model.SuiteOrderFinal> modelList = new List<MELSALIN.Model.SuiteOrderFinal>();
			// Only the first table is read. No rows give an empty list rather than null.
			foreach (DataRow row in ds.Tables[0].Rows)
			{
				modelList.Add(GetModel(row));
			}
			return modelList;
        }

		/// <summary>
		/// 从DataRow中创建一个实体对象
		/// </summary>
		private MELSALIN.Model.SuiteOrderFinal GetModel(DataRow row)
		{
			// Each of the eighteen columns is read by name from the select * row, so a renamed or
			// dropped column makes the DataRow indexer throw. Numeric, date, money and binary
			// columns go through the matching ConvertObject helper for their model type.
			MELSALIN.Model.SuiteOrderFinal model=new MELSALIN.Model.SuiteOrderFinal();
			model.ServiceID = ConvertObject.GetString(row["ServiceID"]);
			model.OrderID = ConvertObject.GetString(row["OrderID"]);
			model.SerialNumber = ConvertObject.GetInt(row["SerialNumber"]);
			model.FinalShouldMoney = ConvertObject.GetDecimal(row["FinalShouldMoney"]);
            model.ThisFreeMoney = ConvertObject.GetDecimal(row["ThisFreeMoney"]);
			model.ThisCostMoney = ConvertObject.GetDecimal(row["ThisCostMoney"]);
			model.FinalMan = ConvertObject.GetString(row["FinalMan"]);
			model.FinalDate = ConvertObject.GetDateTime(row["FinalDate"]);
			model.PayNegative = ConvertObject.GetInt(row["PayNegative"]);
			model.InAlifmNegative = ConvertObject.GetInt(row["InAlifmNegative"]);
			model.PayPhoto = ConvertObject.GetInt(row["PayPhoto"]);
            model.InAlbumPhoto = ConvertObject.GetInt(row["InAlbumPhoto"]);
			model.Inf3 = ConvertObject.GetString(row["Inf3"]);
            model.TakeGoodType = ConvertObject.GetString(row["TakeGoodType"]);
			model.EditPhotoDoc = ConvertObject.GetByte(row["EditPhotoDoc"]);
			model.Inf1 = ConvertObject.GetString(row["Inf1"]);
			model.Inf2 = ConvertObject.GetString(row["Inf2"]);
			model.Remark = ConvertObject.GetString(row["Remark"]);
			return model;
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetViewDataSet(string strWhere)
        {
            // This uses the same filter rules as GetDataSet, but runs against the ViewSuiteFinal
            // view. A filter may therefore use view columns such as CustomerID or ShopID, which
            // the table itself is not read for here.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM ViewSuiteFinal ");
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.ViewSuiteFinal> GetViewList(string strWhere)
        {
            // Runs the view query and maps each row with GetViewModel, giving an empty list when
            // the filter matches nothing.
            return GetViewList(GetViewDataSet(strWhere));
        }
        private IList<MELSALIN.Model.ViewSuiteFinal> GetViewList(DataSet ds)
        {
            IList<MELSALIN.Model.ViewSuiteFinal> modelList = new List<MELSALIN.Model.ViewSuiteFinal>();
            // Only the first table of the set is read.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                modelList.Add(GetViewModel(row));
            }
            return modelList;
        }

        /// <summary>
        /// 从DataRow中创建一个实体对象
        /// </summary>
        private MELSALIN.Model.ViewSuiteFinal GetViewModel(DataRow row)
        {
            // Reads twenty-one named columns from the view row. The view must expose every one of
            // them, including the customer, suite and sum fields, or the row indexer throws.
            MELSALIN.Model.ViewSuiteFinal viewMoldel = new MELSALIN.Model.ViewSuiteFinal();
            viewMoldel.OrderID = ConvertObject.GetString(row["OrderID"]);
            viewMoldel.ServiceID = ConvertObject.GetString(row["ServiceID"]);
            viewMoldel.SerialNumber = ConvertObject.GetInt(row["SerialNumber"]);
            viewMoldel.FinalShouldMoney = ConvertObject.GetDecimal(row["FinalShouldMoney"]);
            viewMoldel.FinalMan = ConvertObject.GetString(row["FinalMan"]);
            viewMoldel.FinalDate = ConvertObject.GetDateTime(row["FinalDate"]);
            viewMoldel.Remark = ConvertObject.GetString(row["Remark"]);
            viewMoldel.CustomerID = ConvertObject.GetString(row["CustomerID"]);
            // The Whether flags are read through ConvertObject.GetBool, so the view's values for
            // these columns must be ones that helper converts to a bool.
            viewMoldel.WhetherInsider = ConvertObject.GetBool(row["WhetherInsider"]);
            viewMoldel.CustomerName1 = ConvertObject.GetString(row["CustomerName1"]);
            viewMoldel.CustomerName2 = ConvertObject.GetString(row["CustomerName2"]);
            viewMoldel.SuiteName = ConvertObject.GetString(row["SuiteName"]);
            viewMoldel.BookingDate = ConvertObject.GetDateTime(row["BookingDate"]);
            viewMoldel.SuiteMoney = ConvertObject.GetDecimal(row["SuiteMoney"]);
            viewMoldel.SumShouldMoney = ConvertObject.GetDecimal(row["SumShouldMoney"]);
            viewMoldel.SumFactMoney = ConvertObject.GetDecimal(row["SumFactMoney"]);
            viewMoldel.OrderMan = ConvertObject.GetString(row["OrderMan"]);
            viewMoldel.WhetherGrowth = ConvertObject.GetBool(row["WhetherGrowth"]);
            viewMoldel.WhetherOver = ConvertObject.GetBool(row["WhetherOver"]);
            viewMoldel.WhetherBack = ConvertObject.GetBool(row["WhetherBack"]);
            viewMoldel.ShopID = ConvertObject.GetString(row["ShopID"]);
            return viewMoldel;
        }
		#endregion  BasicMethod
	}
}
