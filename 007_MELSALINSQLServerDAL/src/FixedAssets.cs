/*
 * Maps the FixedAssets table to and from MELSALIN.Model.FixedAssets objects for the IFixedAssets
 * interface, keyed by ID. Each row holds a shop, an item name, a count, a purchase date, a price
 * and a place, a remark and three short Inf fields. Add and Update send all eleven values as named
 * parameters through DbHelperSQL. GetModel and GetList read rows back through the shared
 * DataRowToModel converter. A column added to the table therefore has to be added to the insert,
 * the update, both parameter arrays and the converter together.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using System.Collections.Generic;
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:FixedAssets
	/// </summary>
	public class FixedAssets:IFixedAssets
	{
		public FixedAssets()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// Tests for existence on ID alone, and DbHelperSQL.Exists evaluates the count query.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from FixedAssets");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.FixedAssets model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into FixedAssets(");
			// The column list and the placeholder list both run from ID through Inf3 and must stay
			// aligned one for one.
			strSql.Append("ID,ShopID,WareName,WareCount,PayDate,PayPrice,PayAddress,Remark,Inf1,Inf2,Inf3)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ShopID,@WareName,@WareCount,@PayDate,@PayPrice,@PayAddress,@Remark,@Inf1,@Inf2,@Inf3)");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@WareCount", SqlDbType.Decimal,9),
					new SqlParameter("@PayDate", SqlDbType.DateTime),
					new SqlParameter("@PayPrice", SqlDbType.Money,8),
					new SqlParameter("@PayAddress", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf1", SqlDbType.Char,10),
					new SqlParameter("@Inf2", SqlDbType.Char,10),
					new SqlParameter("@Inf3", SqlDbType.Char,10)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.WareCount;
			parameters[4].Value = model.PayDate;
			parameters[5].Value = model.PayPrice;
			parameters[6].Value = model.PayAddress;
			parameters[7].Value = model.Remark;
			parameters[8].Value = model.Inf1;
			parameters[9].Value = model.Inf2;
			parameters[10].Value = model.Inf3;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.FixedAssets model)
		{
			StringBuilder strSql=new StringBuilder();
			// Rewrites every non-key column from the model in one statement. The ID in the where
			// clause picks the row and cannot itself be changed here.
			strSql.Append("update FixedAssets set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("WareName=@WareName,");
			strSql.Append("WareCount=@WareCount,");
			strSql.Append("PayDate=@PayDate,");
			strSql.Append("PayPrice=@PayPrice,");
			strSql.Append("PayAddress=@PayAddress,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("Inf1=@Inf1,");
			strSql.Append("Inf2=@Inf2,");
			strSql.Append("Inf3=@Inf3");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@WareCount", SqlDbType.Decimal,9),
					new SqlParameter("@PayDate", SqlDbType.DateTime),
					new SqlParameter("@PayPrice", SqlDbType.Money,8),
					new SqlParameter("@PayAddress", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf1", SqlDbType.Char,10),
					new SqlParameter("@Inf2", SqlDbType.Char,10),
					new SqlParameter("@Inf3", SqlDbType.Char,10)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.WareCount;
			parameters[4].Value = model.PayDate;
			parameters[5].Value = model.PayPrice;
			parameters[6].Value = model.PayAddress;
			parameters[7].Value = model.Remark;
			parameters[8].Value = model.Inf1;
			parameters[9].Value = model.Inf2;
			parameters[10].Value = model.Inf3;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Removes the asset with this ID; an unknown ID matches no row.
			strSql.Append("delete FixedAssets ");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.FixedAssets GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From FixedAssets");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.FixedAssets model=new MELSALIN.Model.FixedAssets();
			// Returns null when the ID is not found; otherwise the first row is converted, by the
			// same path that GetList uses.
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			if(ds.Tables[0].Rows.Count>0)
			{
				return DataRowToModel(ds.Tables[0].Rows[0]);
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
			strSql.Append(" FROM FixedAssets ");
			// strWhere goes into the SQL exactly as written, for example "ShopID='S1' and
			// PayPrice>100". An empty or blank string lists all assets, and null throws on Trim.
			if(strWhere.Trim()!="")
			{
                strSql.Append(" where " + strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
        public IList<Model.FixedAssets> GetList(string strWhere)
		{      
			// Runs the filtered query first, then converts the rows one by one, so the list
			// follows the order of the returned rows.
			return GetList(GetDataSet(strWhere));
		}

        /// <summary>
		/// 获得数据列表
		/// </summary>
        private IList<Model.FixedAssets> GetList(DataSet ds)
		{
            List<Model.FixedAssets> list = new List<Model.FixedAssets>();

			// Only Tables[0] is read; an empty result yields an empty list.
			foreach (DataRow row in ds.Tables[0].Rows)
			{				
				list.Add(DataRowToModel(row));
			}

            return list;
		}

		/// <summary>
		/// 对象实体绑定数据
		/// </summary>
        private MELSALIN.Model.FixedAssets DataRowToModel(DataRow row)
		{
            MELSALIN.Model.FixedAssets model = new MELSALIN.Model.FixedAssets();
			// Every column named here must exist in the row, or the DataRow indexer throws.
			model.ID= ConvertObject.GetString(row["ID"]);
			model.ShopID= ConvertObject.GetString(row["ShopID"]);
			model.WareName= ConvertObject.GetString(row["WareName"]);
			// WareCount, PayDate and PayPrice go through ConvertObject's decimal and DateTime
			// readers, as their assignments require, and the other fields through its string
			// reader.
			model.WareCount= ConvertObject.GetDecimal(row["WareCount"]);
			model.PayDate= ConvertObject.GetDateTime(row["PayDate"]);
			model.PayPrice= ConvertObject.GetDecimal(row["PayPrice"]);
			model.PayAddress= ConvertObject.GetString(row["PayAddress"]);
			model.Remark= ConvertObject.GetString(row["Remark"]);
			model.Inf1= ConvertObject.GetString(row["Inf1"]);
			model.Inf2= ConvertObject.GetString(row["Inf2"]);
			model.Inf3= ConvertObject.GetString(row["Inf3"]);
			return model;
		}

		#endregion  BasicMethod
	}
}
