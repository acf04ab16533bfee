/*
 * Maps the Ware table to MELSALIN.Model.Ware objects through DbHelperSQL. It offers an existence
 * check, insert, update and delete by WareID, a single-record load, and two list queries. Add and
 * Update share GetParameters, so both send the same nine named parameters and each SQL text picks
 * the ones it uses. GetModel turns the first matching row into a model via ConvertObject and
 * returns null when nothing matches. GetList either appends a caller-written where clause to a
 * fixed column list or, in its paged form, passes the filter to the UP_GetRecordByPage stored
 * procedure.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.DBUtility;
using MELSALIN.Common;

namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:Ware
	/// </summary>
	public class Ware
	{
		public Ware()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string WareID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@WareID", SqlDbType.VarChar,50)};
			parameters[0].Value = WareID;
			return DbHelperSQL.Exists("select count(1) from Ware where WareID=@WareID",parameters);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Ware model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into Ware(");
			strSql.Append("WareID,WareName,Unit,Material,Spec,CatalogID,Price,StockCount,Remark)");
			strSql.Append(" values (");
			strSql.Append("@WareID,@WareName,@Unit,@Material,@Spec,@CatalogID,@Price,@StockCount,@Remark)");
			// WareID is inserted as given, so the key comes from the caller; Exists is the check
			// this class offers for whether it is already taken.
			DbHelperSQL.ExecuteSql(strSql.ToString(),GetParameters(model));
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Ware model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update Ware set ");
			strSql.Append("WareName=@WareName,");
			strSql.Append("Unit=@Unit,");
			strSql.Append("Material=@Material,");
			strSql.Append("Spec=@Spec,");
			strSql.Append("CatalogID=@CatalogID,");
			strSql.Append("Price=@Price,");
			strSql.Append("StockCount=@StockCount,");
			strSql.Append("Remark=@Remark");
			// WareID is only matched in the where clause and never changed, so an Update with an
			// unknown WareID touches no row.
			strSql.Append(" where WareID=@WareID");
			DbHelperSQL.ExecuteSql(strSql.ToString(),GetParameters(model));
		}

		/// <summary>
		/// Builds the nine parameters for both Add and Update. SqlClient binds them by name, so
		/// their order here need not follow either statement, but every placeholder in both
		/// statements needs an entry here.
		/// </summary>
		private SqlParameter[] GetParameters(MELSALIN.Model.Ware model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Material", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@CatalogID", SqlDbType.VarChar,17),
					new SqlParameter("@Price", SqlDbType.Money),
					new SqlParameter("@StockCount", SqlDbType.Money),
					new SqlParameter("@Remark", SqlDbType.VarChar,500)};
			parameters[0].Value = model.WareID;
			parameters[1].Value = model.WareName;
			parameters[2].Value = model.Unit;
			parameters[3].Value = model.Material;
			parameters[4].Value = model.Spec;
			parameters[5].Value = model.CatalogID;
			parameters[6].Value = model.Price;
			parameters[7].Value = model.StockCount;
			parameters[8].Value = model.Remark;
			return parameters;
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string WareID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@WareID", SqlDbType.VarChar,50)};
			parameters[0].Value = WareID;
			DbHelperSQL.ExecuteSql("delete Ware where WareID=@WareID",parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Ware GetModel(string WareID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@WareID", SqlDbType.VarChar,50)};
			parameters[0].Value = WareID;
			// select * returns every column, but only the nine named below are read; a column
			// missing from the table makes the DataRow indexer throw.
			DataSet ds=DbHelperSQL.Query("select * from Ware where WareID=@WareID",parameters);
			if(ds.Tables[0].Rows.Count>0)
			{
				DataRow row=ds.Tables[0].Rows[0];
				MELSALIN.Model.Ware model=new MELSALIN.Model.Ware();
				model.WareID=ConvertObject.GetString(row["WareID"]);
				model.WareName=ConvertObject.GetString(row["WareName"]);
				model.Unit=ConvertObject.GetString(row["Unit"]);
				model.Material=ConvertObject.GetString(row["Material"]);
				model.Spec=ConvertObject.GetString(row["Spec"]);
				model.CatalogID=ConvertObject.GetString(row["CatalogID"]);
				model.Price=ConvertObject.GetDecimal(row["Price"]);
				model.StockCount=ConvertObject.GetDecimal(row["StockCount"]);
				model.Remark=ConvertObject.GetString(row["Remark"]);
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
			strSql.Append("select WareID,WareName,Unit,Material,Spec,CatalogID,Price,StockCount,Remark ");
			strSql.Append(" FROM Ware ");
			// strWhere must be non-null because Trim is called on it; blank or whitespace-only
			// text selects every row, and any other text is appended verbatim after where.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 分页获取数据列表
		/// </summary>
		public DataSet GetList(int PageSize,int PageIndex,string strWhere)
		{
			SqlParameter[] parameters = {new SqlParameter("@tblName", SqlDbType.VarChar, 255),
										new SqlParameter("@fldName", SqlDbType.VarChar, 255),
										new SqlParameter("@PageSize", SqlDbType.Int),
										new SqlParameter("@PageIndex", SqlDbType.Int),
										new SqlParameter("@IsReCount", SqlDbType.Bit),
										new SqlParameter("@OrderType", SqlDbType.Bit),
										new SqlParameter("@strWhere", SqlDbType.VarChar,1000),
										};
			// The table and key column are fixed to Ware and WareID, both bit flags go out as 0,
			// and strWhere travels as a parameter of up to 1000 characters; the procedure decides
			// how PageSize and PageIndex pick rows.
			parameters[0].Value = "Ware";
			parameters[1].Value = "WareID";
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
