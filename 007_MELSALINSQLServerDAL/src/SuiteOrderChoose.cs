/*
 * Reads and writes rows of the SuiteOrderChoose table, keyed by ServiceID, and reads rows from the
 * ViewSuiteChoose view. Exists, Add, Update, Delete and GetModel(string) build parameterized SQL
 * and pass it to DbHelperSQL. GetDataSet and GetViewDataSet add the caller's strWhere text after
 * "where". GetList and GetViewList run one of those queries and turn each row of the first result
 * table into a model object through the private mappers GetModel(DataRow) and GetViewModel. The
 * mappers read columns by name, so they must match the table and view columns. The class keeps no
 * state between calls.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;//Please add references
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;//Please add references
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrderChoose
	/// </summary>
	public class SuiteOrderChoose:ISuiteOrderChoose
	{
		/// <summary>
		/// Empty constructor; every method works only on its arguments and the database.
		/// </summary>
		public SuiteOrderChoose()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ServiceID)
		{
			// Counts rows with the given ServiceID and hands the count query to
			// DbHelperSQL.Exists, which produces the bool.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteOrderChoose");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			// The key is sent as VarChar 50, the same type and size used for ServiceID in every
			// method here.
			parameters[0].Value = ServiceID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderChoose model)
		{
			// Inserts all 18 columns, including the ServiceID key, so the caller must supply that
			// key.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrderChoose(");
			// The column list and the VALUES placeholder list pair up by position, so a column
			// added to one list needs its placeholder in the same place in the other.
			strSql.Append("ServiceID,OrderID,SerialNumber,ChooseShouldMoney,ThisFreeMoney,ThisCostMoney,ChooseMan,ChooseDate,PayNegative,InAlifmNegative,PayPhoto,InAlbumPhoto,Inf3,FinalType,EditPhotoDoc,Inf1,Inf2,Remark)");
			strSql.Append(" values (");
			strSql.Append("@ServiceID,@OrderID,@SerialNumber,@ChooseShouldMoney,@ThisFreeMoney,@ThisCostMoney,@ChooseMan,@ChooseDate,@PayNegative,@InAlifmNegative,@PayPhoto,@InAlbumPhoto,@Inf3,@FinalType,@EditPhotoDoc,@Inf1,@Inf2,@Remark)");
			// The array binds to the SQL by name, but the index assignments below bind by
			// position, so the array order and those indexes must stay aligned.
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@SerialNumber", SqlDbType.Int,4),
					new SqlParameter("@ChooseShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisCostMoney", SqlDbType.Money,8),
					new SqlParameter("@ChooseMan", SqlDbType.VarChar,50),
					new SqlParameter("@ChooseDate", SqlDbType.DateTime),
					new SqlParameter("@PayNegative", SqlDbType.Int,4),
					new SqlParameter("@InAlifmNegative", SqlDbType.Int,4),
					new SqlParameter("@PayPhoto", SqlDbType.Int,4),
					new SqlParameter("@InAlbumPhoto", SqlDbType.Int,4),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50),
					new SqlParameter("@FinalType", SqlDbType.VarChar,100),
					new SqlParameter("@EditPhotoDoc", SqlDbType.Image,16),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
			// Index 0 through 17 follow the array order exactly, starting with ServiceID.
			parameters[0].Value = model.ServiceID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.SerialNumber;
			parameters[3].Value = model.ChooseShouldMoney;
			parameters[4].Value = model.ThisFreeMoney;
			parameters[5].Value = model.ThisCostMoney;
			parameters[6].Value = model.ChooseMan;
			parameters[7].Value = model.ChooseDate;
			parameters[8].Value = model.PayNegative;
			parameters[9].Value = model.InAlifmNegative;
			parameters[10].Value = model.PayPhoto;
			parameters[11].Value = model.InAlbumPhoto;
			parameters[12].Value = model.Inf3;
			parameters[13].Value = model.FinalType;
			parameters[14].Value = model.EditPhotoDoc;
			parameters[15].Value = model.Inf1;
			parameters[16].Value = model.Inf2;
			parameters[17].Value = model.Remark;

			// The result of ExecuteSql is ignored, so the caller learns nothing about how many
			// rows were inserted.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderChoose model)
		{
			// Rewrites all 17 non-key columns of the row found by ServiceID; the key itself cannot
			// be changed through this method.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SuiteOrderChoose set ");
			strSql.Append("OrderID=@OrderID,");
			strSql.Append("SerialNumber=@SerialNumber,");
			strSql.Append("ChooseShouldMoney=@ChooseShouldMoney,");
			strSql.Append("ThisFreeMoney=@ThisFreeMoney,");
			strSql.Append("ThisCostMoney=@ThisCostMoney,");
			strSql.Append("ChooseMan=@ChooseMan,");
			strSql.Append("ChooseDate=@ChooseDate,");
			strSql.Append("PayNegative=@PayNegative,");
			strSql.Append("InAlifmNegative=@InAlifmNegative,");
			strSql.Append("PayPhoto=@PayPhoto,");
			strSql.Append("InAlbumPhoto=@InAlbumPhoto,");
			strSql.Append("Inf3=@Inf3,");
			strSql.Append("FinalType=@FinalType,");
			strSql.Append("EditPhotoDoc=@EditPhotoDoc,");
			strSql.Append("Inf1=@Inf1,");
			strSql.Append("Inf2=@Inf2,");
			strSql.Append("Remark=@Remark");
			// ServiceID appears only in the WHERE clause, which is why it is the last entry (index
			// 17) in the array below.
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@SerialNumber", SqlDbType.Int,4),
					new SqlParameter("@ChooseShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisCostMoney", SqlDbType.Money,8),
					new SqlParameter("@ChooseMan", SqlDbType.VarChar,50),
					new SqlParameter("@ChooseDate", SqlDbType.DateTime),
					new SqlParameter("@PayNegative", SqlDbType.Int,4),
					new SqlParameter("@InAlifmNegative", SqlDbType.Int,4),
					new SqlParameter("@PayPhoto", SqlDbType.Int,4),
					new SqlParameter("@InAlbumPhoto", SqlDbType.Int,4),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50),
					new SqlParameter("@FinalType", SqlDbType.VarChar,100),
					new SqlParameter("@EditPhotoDoc", SqlDbType.Image,16),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)};
			// The indexes here are shifted by one compared with Add, because ServiceID has moved
			// from the front of the array to the end.
			parameters[0].Value = model.OrderID;
			parameters[1].Value = model.SerialNumber;
			parameters[2].Value = model.ChooseShouldMoney;
			parameters[3].Value = model.ThisFreeMoney;
			parameters[4].Value = model.ThisCostMoney;
			parameters[5].Value = model.ChooseMan;
			parameters[6].Value = model.ChooseDate;
			parameters[7].Value = model.PayNegative;
			parameters[8].Value = model.InAlifmNegative;
			parameters[9].Value = model.PayPhoto;
			parameters[10].Value = model.InAlbumPhoto;
			parameters[11].Value = model.Inf3;
			parameters[12].Value = model.FinalType;
			parameters[13].Value = model.EditPhotoDoc;
			parameters[14].Value = model.Inf1;
			parameters[15].Value = model.Inf2;
			parameters[16].Value = model.Remark;
			parameters[17].Value = model.ServiceID;

			// If no row has that ServiceID, the update changes nothing and this method reports
			// nothing, because the result is discarded.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
			
			// Removes the row or rows with the given ServiceID; like Update, it does not report
			// whether anything was deleted.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete SuiteOrderChoose ");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderChoose GetModel(string ServiceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// select * returns every column, and the DataRow mapper reads the columns it needs by
			// name.
			strSql.Append("select * From SuiteOrderChoose");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			MELSALIN.Model.SuiteOrderChoose model=new MELSALIN.Model.SuiteOrderChoose();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// No match gives null; if several rows share the ServiceID, only the first one
			// returned is mapped.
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
			// The whole table is returned when strWhere is empty or only whitespace; a null
			// strWhere throws a NullReferenceException at Trim.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM SuiteOrderChoose ");
			if(strWhere.Trim()!="")
			{
				// The text is appended as written. For example, strWhere "OrderID='A1'" produces
				// "select *  FROM SuiteOrderChoose  where OrderID='A1'", so it must be a complete
				// SQL condition.
				strSql.Append(" where "+strWhere);
			}
			// This query has no parameters; any values the caller needs must already be inside
			// strWhere.
			return DbHelperSQL.Query(strSql.ToString());
		}

        /// <summary>
        /// Public entry point that combines the filtered query with the row-by-row mapping.
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderChoose> GetList(string strWhere)
        {
            DataSet ds = GetDataSet(strWhere);
            return GetList(ds);
        }
        /// <summary>
        /// Reads only Tables[0]. An empty result gives an empty list, not null.
        /// </summary>
        private IList<MELSALIN.Model.SuiteOrderChoose> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.SuiteOrderChoose> list =
                new List<MELSALIN.Model.SuiteOrderChoose>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetModel(row));
            }
            return list;
        }

        #endregion  BasicMethod
        #region  ExtensionMethod
        /// <summary>
        /// Each column is read by name, and the DataRow indexer throws if the result has no column
        /// with that name. ConvertObject does the type conversion for each field.
        /// </summary>
        private MELSALIN.Model.SuiteOrderChoose GetModel(DataRow row)
        {
            MELSALIN.Model.SuiteOrderChoose model = new MELSALIN.Model.SuiteOrderChoose();
            model.ServiceID = ConvertObject.GetString(row["ServiceID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.SerialNumber = ConvertObject.GetInt(row["SerialNumber"]);
            model.ChooseShouldMoney = ConvertObject.GetDecimal(row["ChooseShouldMoney"]);
            model.ThisFreeMoney = ConvertObject.GetDecimal(row["ThisFreeMoney"]);
            model.ThisCostMoney = ConvertObject.GetDecimal(row["ThisCostMoney"]);
            model.ChooseMan = ConvertObject.GetString(row["ChooseMan"]);
            model.ChooseDate = ConvertObject.GetDateTime(row["ChooseDate"]);
            model.PayNegative = ConvertObject.GetInt(row["PayNegative"]);
            model.InAlifmNegative = ConvertObject.GetInt(row["InAlifmNegative"]);
            model.PayPhoto = ConvertObject.GetInt(row["PayPhoto"]);
            model.InAlbumPhoto = ConvertObject.GetInt(row["InAlbumPhoto"]);
            model.Inf3 = ConvertObject.GetString(row["Inf3"]);
            model.FinalType = ConvertObject.GetString(row["FinalType"]);
            // The Image column is read through ConvertObject.GetByte into the model's
            // EditPhotoDoc.
            model.EditPhotoDoc = ConvertObject.GetByte(row["EditPhotoDoc"]);
            model.Inf1 = ConvertObject.GetString(row["Inf1"]);
            model.Inf2 = ConvertObject.GetString(row["Inf2"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            return model;
        }
        /// <summary>
        /// Same structure as GetDataSet, but it reads the ViewSuiteChoose view; the same strWhere
        /// rules and null behavior apply.
        /// </summary>
        public DataSet GetViewDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM ViewSuiteChoose ");
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }
        /// <summary>
        /// Filtered view query followed by mapping, mirroring GetList.
        /// </summary>
        public IList<MELSALIN.Model.ViewSuiteChoose> GetViewList(string strWhere)
        {
            DataSet ds = GetViewDataSet(strWhere);
            return GetViewList(ds);
        }

        /// <summary>
        /// As in GetList, only the first table is read, and an empty result gives an empty list.
        /// </summary>
        private IList<MELSALIN.Model.ViewSuiteChoose> GetViewList(DataSet ds)
        {
            IList<MELSALIN.Model.ViewSuiteChoose> list =
                new List<MELSALIN.Model.ViewSuiteChoose>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                list.Add(GetViewModel(row));
            }
            return list;
        }
        /// <summary>
        /// Maps only the view's columns: a subset of the SuiteOrderChoose fields plus order and
        /// customer fields such as ShopID, CustomerID, SuiteName and the money totals.
        /// </summary>
        private MELSALIN.Model.ViewSuiteChoose GetViewModel(DataRow row)
        {
            MELSALIN.Model.ViewSuiteChoose model = new MELSALIN.Model.ViewSuiteChoose();
            model.ServiceID = ConvertObject.GetString(row["ServiceID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.SerialNumber = ConvertObject.GetInt(row["SerialNumber"]);
            model.ChooseShouldMoney = ConvertObject.GetDecimal(row["ChooseShouldMoney"]);
            model.ChooseMan = ConvertObject.GetString(row["ChooseMan"]);
            model.ChooseDate = ConvertObject.GetDateTime(row["ChooseDate"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.CustomerID = ConvertObject.GetString(row["CustomerID"]);
            // The three flag columns, WhetherInsider, WhetherOver and WhetherGrowth, are converted
            // with ConvertObject.GetBool.
            model.WhetherInsider = ConvertObject.GetBool(row["WhetherInsider"]);
            model.CustomerName1 = ConvertObject.GetString(row["CustomerName1"]);
            model.CustomerName2 = ConvertObject.GetString(row["CustomerName2"]);
            model.SuiteName = ConvertObject.GetString(row["SuiteName"]);
            model.BookingDate = ConvertObject.GetDateTime(row["BookingDate"]);
            model.SuiteMoney = ConvertObject.GetDecimal(row["SuiteMoney"]);
            model.SumShouldMoney = ConvertObject.GetDecimal(row["SumShouldMoney"]);
            model.SumFactMoney = ConvertObject.GetDecimal(row["SumFactMoney"]);
            model.OrderMan = ConvertObject.GetString(row["OrderMan"]);
            model.WhetherOver = ConvertObject.GetBool(row["WhetherOver"]);
            model.WhetherGrowth = ConvertObject.GetBool(row["WhetherGrowth"]);
            return model;
        }
        #endregion  ExtensionMethod
    }
}
