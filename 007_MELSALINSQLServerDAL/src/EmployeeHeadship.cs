/*
 * Reads and writes rows of the EmployeeHeadship table through DbHelperSQL, converting between
 * table rows and MELSALIN.Model.EmployeeHeadship objects. Single-row operations find the row by
 * HeadshipID and pass every value as a named SqlParameter. GetDataSet instead splices a raw filter
 * text into its query. GetList and the public GetModel both go through the private
 * GetModel(DataRow) mapper, so a new column has to be added to Add, Update and that mapper
 * together. The class keeps no state between calls, so its methods can be called in any order.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.DBUtility;
using MELSALIN.IDAL;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:EmployeeHeadship
	/// </summary>
	public class EmployeeHeadship:IEmployeeHeadship
	{
		public EmployeeHeadship()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string HeadshipID)
		{
			// Builds a count(1) query filtered on HeadshipID and hands it to DbHelperSQL.Exists.
			// The key travels as a parameter, not as query text, so quotes or other characters in
			// it are matched literally.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from EmployeeHeadship");
			strSql.Append(" where HeadshipID=@HeadshipID ");
			SqlParameter[] parameters = {
					new SqlParameter("@HeadshipID", SqlDbType.Char,50)			};
			parameters[0].Value = HeadshipID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.EmployeeHeadship model)
		{
			// Inserts one row with all four columns. SqlClient binds parameters by name, so the
			// array order only has to agree with the index assignments below, not with the order
			// of the column list.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into EmployeeHeadship(");
			strSql.Append("HeadshipID,ShopID,HeadshipName,WhetherAllowDelete)");
			strSql.Append(" values (");
			strSql.Append("@HeadshipID,@ShopID,@HeadshipName,@WhetherAllowDelete)");
			SqlParameter[] parameters = {
					new SqlParameter("@HeadshipID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@HeadshipName", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherAllowDelete", SqlDbType.Bit,1)};
			// Indexes 0 to 3 follow the array order above; swapping two of them would store a
			// value in the wrong column.
			parameters[0].Value = model.HeadshipID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.HeadshipName;
			parameters[3].Value = model.WhetherAllowDelete;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.EmployeeHeadship model)
		{
			// Overwrites ShopID, HeadshipName and WhetherAllowDelete on the row whose HeadshipID
			// matches. HeadshipID only locates the row, so it can't be changed here. Every model
			// field is written, so a partly filled model overwrites the stored values.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update EmployeeHeadship set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("HeadshipName=@HeadshipName,");
			strSql.Append("WhetherAllowDelete=@WhetherAllowDelete");
			strSql.Append(" where HeadshipID=@HeadshipID ");
			SqlParameter[] parameters = {
					new SqlParameter("@HeadshipID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@HeadshipName", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherAllowDelete", SqlDbType.Bit,1)};
			parameters[0].Value = model.HeadshipID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.HeadshipName;
			parameters[3].Value = model.WhetherAllowDelete;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string HeadshipID)
		{
			
			// Removes the rows whose HeadshipID matches. An unknown id just affects no rows, and
			// any value ExecuteSql returns is discarded.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete EmployeeHeadship ");
			strSql.Append(" where HeadshipID=@HeadshipID ");
			SqlParameter[] parameters = {
					new SqlParameter("@HeadshipID", SqlDbType.Char,50)			};
			parameters[0].Value = HeadshipID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.EmployeeHeadship GetModel(string headshipID)
		{
			
			// Maps the first matching row through GetModel(DataRow). When nothing matches it
			// returns null, so callers must check for null.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From EmployeeHeadship");
			strSql.Append(" where headshipID=@headshipID ");
			SqlParameter[] parameters = {
					new SqlParameter("@headshipID", SqlDbType.Char)			};
			parameters[0].Value = headshipID;

			MELSALIN.Model.EmployeeHeadship model=new MELSALIN.Model.EmployeeHeadship();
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
			strSql.Append(" FROM EmployeeHeadship ");
			// A blank or whitespace-only filter returns the whole table. Any other text is
			// appended verbatim after " where " and must be valid SQL over this table's columns;
			// for example, "ShopID='S1'" yields select * FROM EmployeeHeadship where ShopID='S1'.
			// A null strWhere throws at Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.EmployeeHeadship> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}
		/// <summary>
		/// Maps every row of the first table, in order. An empty result gives an empty list, not
		/// null.
		/// </summary>
		private IList<MELSALIN.Model.EmployeeHeadship> GetList(DataSet ds)
		{
			List<Model.EmployeeHeadship> modelList = new List<Model.EmployeeHeadship>();
			foreach (DataRow dr in ds.Tables[0].Rows)
			{
				modelList.Add(GetModel(dr));
			}
			return modelList;
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		private MELSALIN.Model.EmployeeHeadship GetModel(DataRow row)
		{
			// Columns are read by name, so a renamed or missing column makes the DataRow indexer
			// throw. The ConvertObject helpers turn each raw cell into the model's field type.
			MELSALIN.Model.EmployeeHeadship model=new MELSALIN.Model.EmployeeHeadship();
			model.HeadshipID=MELSALIN.Common.ConvertObject.GetString(row["HeadshipID"]);
			model.ShopID=MELSALIN.Common.ConvertObject.GetString(row["ShopID"]);
			model.HeadshipName=MELSALIN.Common.ConvertObject.GetString(row["HeadshipName"]);
			model.WhetherAllowDelete=MELSALIN.Common.ConvertObject.GetBool(row["WhetherAllowDelete"]);
			return model;
		}

		#endregion  BasicMethod
	}
}
