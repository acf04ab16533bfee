/*
 * Reads and writes the DeductSetupMakeOrderAmount table through DbHelperSQL and turns its rows
 * into MELSALIN.Model.DeductSetupMakeOrderAmount objects. Each public method builds one SQL
 * statement, binds typed parameters for the values the caller supplies, and runs it. Exists,
 * Update and GetModel find a row by DeductID, while Delete removes rows by ShopID. GetList and
 * GetModel(string) both pass rows through the private GetModel(DataRow), so a new column needs a
 * mapping there as well as entries in the insert and update lists. No state is kept, so the calls
 * can run in any order.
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
    /// 介绍按店铺、部门扣率订单款项 - 订单款项返点
	/// </summary>
	public class DeductSetupMakeOrderAmount:IDeductSetupMakeOrderAmount
	{
		public DeductSetupMakeOrderAmount()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string DeductID)
		{
			// Builds a count(1) query on DeductID and leaves the true/false decision to
			// DbHelperSQL.Exists.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from DeductSetupMakeOrderAmount");
			strSql.Append(" where DeductID=@DeductID ");
			// DeductID is bound as Char(17) here, in Add and in Update, so all three send the key
			// with the same fixed-length type.
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17)			};
			parameters[0].Value = DeductID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.DeductSetupMakeOrderAmount model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into DeductSetupMakeOrderAmount(");
			strSql.Append("DeductID,ShopID,HeadshipType,DeductValue)");
			strSql.Append(" values (");
			strSql.Append("@DeductID,@ShopID,@HeadshipType,@DeductValue)");
			// Each value below is assigned by its index in this array, and SqlClient matches each
			// parameter to its placeholder by name, so an index must not drift from the parameter
			// it names.
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@HeadshipType", SqlDbType.Char,1),
					new SqlParameter("@DeductValue", SqlDbType.Money,8)};
			parameters[0].Value = model.DeductID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.HeadshipType;
			parameters[3].Value = model.DeductValue;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.DeductSetupMakeOrderAmount model)
		{
			// Every non-key column is overwritten from the model, so a caller that wants to change
			// one field must load the row first. A DeductID with no matching row changes nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update DeductSetupMakeOrderAmount set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("HeadshipType=@HeadshipType,");
			strSql.Append("DeductValue=@DeductValue");
			strSql.Append(" where DeductID=@DeductID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@HeadshipType", SqlDbType.Char,1),
					new SqlParameter("@DeductValue", SqlDbType.Money,8),
					new SqlParameter("@DeductID", SqlDbType.Char,17)};
			parameters[0].Value = model.ShopID;
			parameters[1].Value = model.HeadshipType;
			parameters[2].Value = model.DeductValue;
			parameters[3].Value = model.DeductID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ShopID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// The filter is ShopID, not DeductID, so one call removes every row that carries that
			// shop.
			strSql.Append("delete DeductSetupMakeOrderAmount ");
			strSql.Append(" where ShopID=@ShopID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.Char)			};
			parameters[0].Value = ShopID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.DeductSetupMakeOrderAmount GetModel(string DeductID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From DeductSetupMakeOrderAmount");
			strSql.Append(" where DeductID=@DeductID ");
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char)			};
			parameters[0].Value = DeductID;

			MELSALIN.Model.DeductSetupMakeOrderAmount model=new MELSALIN.Model.DeductSetupMakeOrderAmount();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only the first returned row is mapped. When nothing matches, the method returns
			// null, so callers must check the result.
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
            strSql.Append(" FROM DeductSetupMakeOrderAmount ");
            // strWhere must not be null, because Trim is called on it. An empty or blank string
            // drops the where clause and returns every row. Any other text is appended as written,
            // so it must be a full SQL condition, e.g. "ShopID='S01'" becomes "... where
            // ShopID='S01'".
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.DeductSetupMakeOrderAmount> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}
		private IList<MELSALIN.Model.DeductSetupMakeOrderAmount> GetList(DataSet ds)
		{
			IList<MELSALIN.Model.DeductSetupMakeOrderAmount> modelList = new List<MELSALIN.Model.DeductSetupMakeOrderAmount>();
			// Only the first table of the set is read. An empty result gives an empty list, not
			// null.
			foreach (DataRow row in ds.Tables[0].Rows)
			{
				modelList.Add(GetModel(row));
			}
			return modelList;
		}

		/// <summary>
		/// 从DataRow中创建一个实体对象
		/// </summary>
		private MELSALIN.Model.DeductSetupMakeOrderAmount GetModel(DataRow row)
		{
			// Columns are read by name from the select * row, so each name here must match a table
			// column or the DataRow indexer throws.
			MELSALIN.Model.DeductSetupMakeOrderAmount model=new MELSALIN.Model.DeductSetupMakeOrderAmount();
			model.DeductID = ConvertObject.GetString(row["DeductID"]);
			model.ShopID = ConvertObject.GetString(row["ShopID"]);
			model.HeadshipType = ConvertObject.GetString(row["HeadshipType"]);
			model.DeductValue = ConvertObject.GetDecimal(row["DeductValue"]);
			return model;
		}
		#endregion  BasicMethod
	}
}
