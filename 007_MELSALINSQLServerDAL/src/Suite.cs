/*
 * Reads and writes rows of the Suite table, moving them to and from MELSALIN.Model.Suite objects.
 * Each public method builds one SQL statement in a StringBuilder, binds its values as
 * SqlParameters and hands it to DbHelperSQL, so nothing is kept between calls. Add and Update send
 * the same fifteen columns, and SuiteID is the value that matches a row. Every read ends in the
 * private GetModel(DataRow), which maps one result row to a model. GetList(string) runs
 * GetDataSet, then the private GetList(DataSet), then GetModel for each row.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Suite
	/// </summary>
	public class Suite:ISuite
	{
		public Suite()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string SuiteID)
		{
			// Counts the rows carrying this SuiteID; how that count becomes true or false is left
			// to DbHelperSQL.Exists.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from Suite");
			strSql.Append(" where SuiteID=@SuiteID ");
			SqlParameter[] parameters = {
					new SqlParameter("@SuiteID", SqlDbType.VarChar,50)			};
			parameters[0].Value = SuiteID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Suite model)
		{
			// The insert names every column explicitly. The column list, the value list, the
			// parameter array and the Value assignments below must therefore stay in step, and a
			// new column has to be added to all four.
			StringBuilder strSql=new StringBuilder();
            strSql.Append("insert into Suite(");
            strSql.Append("SuiteID,ShopID,SuiteTypeID,SuiteName,ShortName,AlbumAmount,InAlbumPhotoAmount,InAlbumPlateAmount,CostPrice,SellPrice,DiscountType,DiscountValue,WhetherFreeze,Remark,Inf1)");
			strSql.Append(" values (");
            strSql.Append("@SuiteID,@ShopID,@SuiteTypeID,@SuiteName,@ShortName,@AlbumAmount,@InAlbumPhotoAmount,@InAlbumPlateAmount,@CostPrice,@SellPrice,@DiscountType,@DiscountValue,@WhetherFreeze,@Remark,@Inf1)");
            SqlParameter[] parameters = {
					new SqlParameter("@SuiteID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@SuiteTypeID", SqlDbType.Char,17),
					new SqlParameter("@SuiteName", SqlDbType.VarChar,100),
					new SqlParameter("@ShortName", SqlDbType.VarChar,50),
					new SqlParameter("@AlbumAmount", SqlDbType.Int,4),
					new SqlParameter("@InAlbumPhotoAmount", SqlDbType.Int,4),
					new SqlParameter("@InAlbumPlateAmount", SqlDbType.Int,4),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@SellPrice", SqlDbType.Money,8),
					new SqlParameter("@DiscountType", SqlDbType.Char,1),
					new SqlParameter("@DiscountValue", SqlDbType.Money,8),
					new SqlParameter("@WhetherFreeze", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
                    new SqlParameter("@Inf1", SqlDbType.VarChar,50)};
            // Values are assigned by array index, so each index must point at the parameter whose
            // name matches the property. The names, not the positions, bind the values into the
            // SQL text.
            parameters[0].Value = model.SuiteID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.SuiteTypeID;
            parameters[3].Value = model.SuiteName;
            parameters[4].Value = model.ShortName;
            parameters[5].Value = model.AlbumAmount;
            parameters[6].Value = model.InAlbumPhotoAmount;
            parameters[7].Value = model.InAlbumPlateAmount;
            parameters[8].Value = model.CostPrice;
            parameters[9].Value = model.SellPrice;
            parameters[10].Value = model.DiscountType;
            parameters[11].Value = model.DiscountValue;
            parameters[12].Value = model.WhetherFreeze;
            parameters[13].Value = model.Remark;
            parameters[14].Value = model.Inf1;
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.Suite model)
		{
			// SuiteID appears only in the where clause. It selects the row and is never changed,
			// and an ID with no matching row makes the statement touch nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update Suite set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("SuiteTypeID=@SuiteTypeID,");
            strSql.Append("SuiteName=@SuiteName,");
            strSql.Append("ShortName=@ShortName,");
            strSql.Append("AlbumAmount=@AlbumAmount,");
            strSql.Append("InAlbumPhotoAmount=@InAlbumPhotoAmount,");
            strSql.Append("InAlbumPlateAmount=@InAlbumPlateAmount,");
            strSql.Append("CostPrice=@CostPrice,");
            strSql.Append("SellPrice=@SellPrice,");
            strSql.Append("DiscountType=@DiscountType,");
            strSql.Append("DiscountValue=@DiscountValue,");
            strSql.Append("WhetherFreeze=@WhetherFreeze,");
            strSql.Append("Remark=@Remark,");
            strSql.Append("Inf1=@Inf1");
            strSql.Append(" where SuiteID=@SuiteID ");
            SqlParameter[] parameters = {
					new SqlParameter("@SuiteID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@SuiteTypeID", SqlDbType.Char,17),
					new SqlParameter("@SuiteName", SqlDbType.VarChar,100),
					new SqlParameter("@ShortName", SqlDbType.VarChar,50),
					new SqlParameter("@AlbumAmount", SqlDbType.Int,4),
					new SqlParameter("@InAlbumPhotoAmount", SqlDbType.Int,4),
					new SqlParameter("@InAlbumPlateAmount", SqlDbType.Int,4),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@SellPrice", SqlDbType.Money,8),
					new SqlParameter("@DiscountType", SqlDbType.Char,1),
					new SqlParameter("@DiscountValue", SqlDbType.Money,8),
					new SqlParameter("@WhetherFreeze", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
                    new SqlParameter("@Inf1", SqlDbType.VarChar,50)};
            // Same index-to-name pairing as in Add; parameter 0 feeds only the where clause.
            parameters[0].Value = model.SuiteID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.SuiteTypeID;
            parameters[3].Value = model.SuiteName;
            parameters[4].Value = model.ShortName;
            parameters[5].Value = model.AlbumAmount;
            parameters[6].Value = model.InAlbumPhotoAmount;
            parameters[7].Value = model.InAlbumPlateAmount;
            parameters[8].Value = model.CostPrice;
            parameters[9].Value = model.SellPrice;
            parameters[10].Value = model.DiscountType;
            parameters[11].Value = model.DiscountValue;
            parameters[12].Value = model.WhetherFreeze;
            parameters[13].Value = model.Remark;
            parameters[14].Value = model.Inf1;
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string SuiteID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// T-SQL accepts delete without FROM. A SuiteID that matches nothing deletes zero rows.
			strSql.Append("delete Suite ");
			strSql.Append(" where SuiteID=@SuiteID ");
			SqlParameter[] parameters = {
					new SqlParameter("@SuiteID", SqlDbType.VarChar,50)			};
			parameters[0].Value = SuiteID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
        /// <summary>
        /// Returns the first row of the result mapped to a model, or null when no row has this
        /// SuiteID, so callers must check for null before use.
        /// </summary>
        public MELSALIN.Model.Suite GetModel(string SuiteID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from Suite ");
			strSql.Append(" where SuiteID=@SuiteID ");
			SqlParameter[] parameters = {
					new SqlParameter("@SuiteID", SqlDbType.VarChar,50)			};
			parameters[0].Value = SuiteID;
            MELSALIN.Model.Suite model = new MELSALIN.Model.Suite();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			if(ds.Tables[0].Rows.Count>0)
			{
				// Overload resolution on the DataRow argument sends this to the private mapper in
				// ExtensionMethod.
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
			// strWhere must not be null, because Trim is called on it. Empty or blank text returns
			// the whole table. Any other text is appended verbatim after where, so it must be a
			// valid SQL condition: ShopID = 5 gives select *  FROM Suite  where ShopID = 5.
			StringBuilder strSql=new StringBuilder();
            strSql.Append("select * ");
			strSql.Append(" FROM Suite ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
        public IList<MELSALIN.Model.Suite> GetList(string strWhere)
		{			
			// Runs the same query as GetDataSet and maps each row; a query with no rows yields an
			// empty list, not null.
			return GetList(GetDataSet(strWhere));
		}

		#endregion  BasicMethod
		#region  ExtensionMethod

		/// <summary>
		/// Only the first table of the DataSet is read, and models are added in the order the rows
		/// came back.
		/// </summary>
		private IList<MELSALIN.Model.Suite> GetList(DataSet ds)
		{
            List<MELSALIN.Model.Suite> theList = new List<MELSALIN.Model.Suite>();
			foreach(DataRow row in ds.Tables[0].Rows)
			{
				theList.Add(GetModel(row));
			}
			return theList;
		}

        /// <summary>
        /// Reads columns by name, so the row must carry all fifteen Suite columns, which select *
        /// provides. A missing column makes the DataRow indexer throw ArgumentException. How each
        /// cell is converted is up to Common.ConvertObject.
        /// </summary>
        private MELSALIN.Model.Suite GetModel(DataRow row)
		{
            MELSALIN.Model.Suite model = new MELSALIN.Model.Suite();
			model.SuiteID = Common.ConvertObject.GetString(row["SuiteID"]);
			model.ShopID = Common.ConvertObject.GetString(row["ShopID"]);
			model.SuiteTypeID = Common.ConvertObject.GetString(row["SuiteTypeID"]);
			model.SuiteName = Common.ConvertObject.GetString(row["SuiteName"]);
			model.ShortName = Common.ConvertObject.GetString(row["ShortName"]);
			model.AlbumAmount = Common.ConvertObject.GetInt(row["AlbumAmount"]);
			model.InAlbumPhotoAmount = Common.ConvertObject.GetInt(row["InAlbumPhotoAmount"]);
			model.InAlbumPlateAmount = Common.ConvertObject.GetInt(row["InAlbumPlateAmount"]);
            model.CostPrice = Common.ConvertObject.GetDecimal(row["CostPrice"]);
            model.SellPrice = Common.ConvertObject.GetDecimal(row["SellPrice"]);
			model.DiscountType = Common.ConvertObject.GetString(row["DiscountType"]);
            model.DiscountValue = Common.ConvertObject.GetDecimal(row["DiscountValue"]);
			model.WhetherFreeze = Common.ConvertObject.GetBool(row["WhetherFreeze"]);
			model.Remark = Common.ConvertObject.GetString(row["Remark"]);
			model.Inf1 = Common.ConvertObject.GetString(row["Inf1"]);
			return model;
		}

		#endregion  ExtensionMethod
	}
}
