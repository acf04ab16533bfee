/*
 * Reads and writes rows of the SuiteOrderTakeGood table by ServiceID, and separately reads the
 * ViewSuiteTake view. Rows of that view carry the take-good columns together with customer, suite,
 * money and status columns. Exists, Update, Delete and GetModel all use ServiceID as the key. Add
 * and Update pass values through typed SqlParameters to DbHelperSQL.ExecuteSql, while GetDataSet
 * and GetViewDataSet add a filter written by the caller to a SELECT. Table rows go from GetDataSet
 * to GetList to GetModel(DataRow), which the single-row GetModel also uses; view rows go from
 * GetViewDataSet to GetViewList to GetViewModel.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrderTakeGood
	/// </summary>
	public class SuiteOrderTakeGood:ISuiteOrderTakeGood
	{
		/// <summary>
		/// Has no fields, so each call stands alone with its own SQL text and parameters.
		/// </summary>
		public SuiteOrderTakeGood()
		{}
		
		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ServiceID)
		{
			// Counts rows with the given ServiceID, and DbHelperSQL.Exists turns that count into
			// the returned bool.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteOrderTakeGood");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderTakeGood model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrderTakeGood(");
			// Fifteen columns, all taken from the model, including ServiceID. No key is generated
			// here, so the model must already carry its ServiceID when Add is called.
			strSql.Append("ServiceID,OrderID,SerialNumber,TakeGoodType,DesignMan,ArtMan,QualityMan,MatchGoodMan,TakeGoodMan,TakeDate,TakeShouldMoney,Inf1,Inf2,Inf3,Remark)");
			strSql.Append(" values (");
			strSql.Append("@ServiceID,@OrderID,@SerialNumber,@TakeGoodType,@DesignMan,@ArtMan,@QualityMan,@MatchGoodMan,@TakeGoodMan,@TakeDate,@TakeShouldMoney,@Inf1,@Inf2,@Inf3,@Remark)");
			// Remark is declared with size 100 and the other text parameters with 50.
			// TakeShouldMoney is sent as SQL money and TakeDate as datetime.
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@SerialNumber", SqlDbType.Int,4),
					new SqlParameter("@TakeGoodType", SqlDbType.VarChar,50),
					new SqlParameter("@DesignMan", SqlDbType.VarChar,50),
					new SqlParameter("@ArtMan", SqlDbType.VarChar,50),
					new SqlParameter("@QualityMan", SqlDbType.VarChar,50),
					new SqlParameter("@MatchGoodMan", SqlDbType.VarChar,50),
					new SqlParameter("@TakeGoodMan", SqlDbType.VarChar,50),
					new SqlParameter("@TakeDate", SqlDbType.DateTime),
					new SqlParameter("@TakeShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
			// Each index here must match the position of its declaration above. A change to the
			// columns needs edits to the column list, the VALUES list, the array and this block
			// together.
			parameters[0].Value = model.ServiceID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.SerialNumber;
			parameters[3].Value = model.TakeGoodType;
			parameters[4].Value = model.DesignMan;
			parameters[5].Value = model.ArtMan;
			parameters[6].Value = model.QualityMan;
			parameters[7].Value = model.MatchGoodMan;
			parameters[8].Value = model.TakeGoodMan;
			parameters[9].Value = model.TakeDate;
			parameters[10].Value = model.TakeShouldMoney;
			parameters[11].Value = model.Inf1;
			parameters[12].Value = model.Inf2;
			parameters[13].Value = model.Inf3;
			parameters[14].Value = model.Remark;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderTakeGood model)
		{
			StringBuilder strSql=new StringBuilder();
			// Overwrites all fourteen columns other than the key from the model. ServiceID is used
			// only as the match condition, so this method cannot change it, and a ServiceID that
			// has no row changes nothing.
			strSql.Append("update SuiteOrderTakeGood set ");
			strSql.Append("OrderID=@OrderID,");
			strSql.Append("SerialNumber=@SerialNumber,");
			strSql.Append("TakeGoodType=@TakeGoodType,");
			strSql.Append("DesignMan=@DesignMan,");
			strSql.Append("ArtMan=@ArtMan,");
			strSql.Append("QualityMan=@QualityMan,");
			strSql.Append("MatchGoodMan=@MatchGoodMan,");
			strSql.Append("TakeGoodMan=@TakeGoodMan,");
			strSql.Append("TakeDate=@TakeDate,");
			strSql.Append("TakeShouldMoney=@TakeShouldMoney,");
			strSql.Append("Inf1=@Inf1,");
			strSql.Append("Inf2=@Inf2,");
			strSql.Append("Inf3=@Inf3,");
			strSql.Append("Remark=@Remark");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@SerialNumber", SqlDbType.Int,4),
					new SqlParameter("@TakeGoodType", SqlDbType.VarChar,50),
					new SqlParameter("@DesignMan", SqlDbType.VarChar,50),
					new SqlParameter("@ArtMan", SqlDbType.VarChar,50),
					new SqlParameter("@QualityMan", SqlDbType.VarChar,50),
					new SqlParameter("@MatchGoodMan", SqlDbType.VarChar,50),
					new SqlParameter("@TakeGoodMan", SqlDbType.VarChar,50),
					new SqlParameter("@TakeDate", SqlDbType.DateTime),
					new SqlParameter("@TakeShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100)};
			// ServiceID is at index 0 although the SQL text uses it last. Binding is by name, so
			// only the pairing of index and value in this block must match the array.
			parameters[0].Value = model.ServiceID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.SerialNumber;
			parameters[3].Value = model.TakeGoodType;
			parameters[4].Value = model.DesignMan;
			parameters[5].Value = model.ArtMan;
			parameters[6].Value = model.QualityMan;
			parameters[7].Value = model.MatchGoodMan;
			parameters[8].Value = model.TakeGoodMan;
			parameters[9].Value = model.TakeDate;
			parameters[10].Value = model.TakeShouldMoney;
			parameters[11].Value = model.Inf1;
			parameters[12].Value = model.Inf2;
			parameters[13].Value = model.Inf3;
			parameters[14].Value = model.Remark;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Removes every row whose ServiceID matches, using the same key as Exists, Update and
			// GetModel.
			strSql.Append("delete SuiteOrderTakeGood ");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderTakeGood GetModel(string ServiceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SuiteOrderTakeGood");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			MELSALIN.Model.SuiteOrderTakeGood model=new MELSALIN.Model.SuiteOrderTakeGood();
			// Only the first row of the first table is mapped when several rows share the
			// ServiceID.
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			if(ds.Tables[0].Rows.Count>0)
			{
				return GetModel(ds.Tables[0].Rows[0]);
			}
			else
			{
				// Null means no match, so callers must check the result before reading its
				// properties.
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
			strSql.Append(" FROM SuiteOrderTakeGood ");
			// strWhere is added as written after " where " and must be a complete SQL condition.
			// Empty or whitespace-only text returns every row, and null throws at Trim. For
			// example, "OrderID='A1'" gives "select *  FROM SuiteOrderTakeGood  where
			// OrderID='A1'".
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderTakeGood> GetList(string strWhere)
        {
            // Combines the filtered query with the row mapping, so it follows the same filter
            // rules as GetDataSet.
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        private IList<MELSALIN.Model.SuiteOrderTakeGood> GetList(DataSet ds)
        {
            // Converts the rows of the first table in the order they were returned. A query with
            // no rows gives an empty list, not null.
            IList<MELSALIN.Model.SuiteOrderTakeGood> modelList = new List<MELSALIN.Model.SuiteOrderTakeGood>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                modelList.Add(GetModel(row));
            }
            return modelList;
        }
        /// <summary>
        /// Reads each value by column name, and a column missing from the row makes the DataRow
        /// indexer throw. TakeShouldMoney is read as a decimal, to match the money parameter that
        /// Add and Update send.
        /// </summary>
        private MELSALIN.Model.SuiteOrderTakeGood GetModel(DataRow row)
        {
            MELSALIN.Model.SuiteOrderTakeGood model = new MELSALIN.Model.SuiteOrderTakeGood();
                model.ServiceID=ConvertObject.GetString(row["ServiceID"]);
                model.OrderID=ConvertObject.GetString(row["OrderID"]);
                model.SerialNumber=ConvertObject.GetInt(row["SerialNumber"]);
                model.TakeGoodType=ConvertObject.GetString(row["TakeGoodType"]);
                model.DesignMan=ConvertObject.GetString(row["DesignMan"]);
                model.ArtMan=ConvertObject.GetString(row["ArtMan"]);
                model.QualityMan=ConvertObject.GetString(row["QualityMan"]);
                model.MatchGoodMan=ConvertObject.GetString(row["MatchGoodMan"]);
                model.TakeGoodMan=ConvertObject.GetString(row["TakeGoodMan"]);
                model.TakeDate=ConvertObject.GetDateTime(row["TakeDate"]);
                model.TakeShouldMoney=ConvertObject.GetDecimal(row["TakeShouldMoney"]);
                model.Inf1=ConvertObject.GetString(row["Inf1"]);
                model.Inf2=ConvertObject.GetString(row["Inf2"]);
                model.Inf3=ConvertObject.GetString(row["Inf3"]);
                model.Remark=ConvertObject.GetString(row["Remark"]);
            return model;
        }



        /// <summary>
        /// Uses the same filter rules as GetDataSet, but on ViewSuiteTake, so strWhere may name any
        /// column the view returns, such as CustomerID or ShopID. This class reads the view and
        /// never writes to it.
        /// </summary>
        public DataSet GetViewDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM ViewSuiteTake ");
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.ViewSuiteTake> GetViewList(string strWhere)
        {
            // Returns typed view rows. The result is never null, because GetViewList(DataSet)
            // starts from a new list.
            return GetViewList(GetViewDataSet(strWhere));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        private IList<MELSALIN.Model.ViewSuiteTake> GetViewList(DataSet ds)
        {
            // Reads only the first table and keeps the order the view query returned.
            IList<MELSALIN.Model.ViewSuiteTake> modelList = new List<MELSALIN.Model.ViewSuiteTake>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                modelList.Add(GetViewModel(row));
            }
            return modelList;
        }
        /// <summary>
        /// Maps the take-good columns except Inf1, Inf2 and Inf3, and then the customer, suite,
        /// money and status columns of the view. Every column named here must be in the view's
        /// result or the DataRow indexer throws, so a renamed view column needs a matching change
        /// here.
        /// </summary>
        private MELSALIN.Model.ViewSuiteTake GetViewModel(DataRow row)
        {
            MELSALIN.Model.ViewSuiteTake model = new MELSALIN.Model.ViewSuiteTake();
            model.ServiceID = ConvertObject.GetString(row["ServiceID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.SerialNumber = ConvertObject.GetInt(row["SerialNumber"]);
            model.TakeGoodType = ConvertObject.GetString(row["TakeGoodType"]);
            model.DesignMan = ConvertObject.GetString(row["DesignMan"]);
            model.ArtMan = ConvertObject.GetString(row["ArtMan"]);
            model.QualityMan = ConvertObject.GetString(row["QualityMan"]);
            model.MatchGoodMan = ConvertObject.GetString(row["MatchGoodMan"]);
            model.TakeGoodMan = ConvertObject.GetString(row["TakeGoodMan"]);
            model.TakeDate = ConvertObject.GetDateTime(row["TakeDate"]);
            model.TakeShouldMoney = ConvertObject.GetDecimal(row["TakeShouldMoney"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            model.CustomerID = ConvertObject.GetString(row["CustomerID"]);
            model.WhetherInsider = ConvertObject.GetBool(row["WhetherInsider"]);
            model.CustomerName1 = ConvertObject.GetString(row["CustomerName1"]);
            model.CustomerName2 = ConvertObject.GetString(row["CustomerName2"]);
            model.SuiteName = ConvertObject.GetString(row["SuiteName"]);
            model.BookingDate = ConvertObject.GetDateTime(row["BookingDate"]);
            // The suite price and the three Sum totals are copied as decimals just as the view
            // returns them; nothing here computes or checks them.
            model.SuiteMoney = ConvertObject.GetDecimal(row["SuiteMoney"]);
            model.SumShouldMoney = ConvertObject.GetDecimal(row["SumShouldMoney"]);
            model.SumFactMoney = ConvertObject.GetDecimal(row["SumFactMoney"]);
            model.SumBackMoney = ConvertObject.GetDecimal(row["SumBackMoney"]);
            model.OrderMan = ConvertObject.GetString(row["OrderMan"]);
            // The three Whether flags are converted by ConvertObject.GetBool, in the same way as
            // WhetherInsider above.
            model.WhetherGrowth = ConvertObject.GetBool(row["WhetherGrowth"]);
            model.WhetherOver = ConvertObject.GetBool(row["WhetherOver"]);
            model.WhetherBack = ConvertObject.GetBool(row["WhetherBack"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            return model;
        }
    }
}
