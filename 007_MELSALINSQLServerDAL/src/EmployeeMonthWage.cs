/*
 * Reads and writes rows of the EmployeeMonthWage table, each holding a ShopID, an integer YearName
 * and MonthName, and a binary WageTable value under a 17-character ID. Every public method
 * assembles its SQL and parameters locally and passes them to DbHelperSQL, so calls are
 * independent of one another and share no state. Lookups return DataSets that the private
 * GetModel(DataRow) converts into MELSALIN.Model.EmployeeMonthWage objects, either for one row
 * through GetModel(string) or for all rows through the private GetList(DataSet).
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:EmployeeMonthWage
	/// </summary>
	public class EmployeeMonthWage:IEmployeeMonthWage
	{
		public EmployeeMonthWage()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// Checks for a row by ID by passing a count query to DbHelperSQL.Exists and returning
			// its answer.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from EmployeeMonthWage");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.EmployeeMonthWage model)
		{
			// Inserts one wage row with all five columns; no Exists check is made first.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into EmployeeMonthWage(");
			strSql.Append("ID,ShopID,YearName,MonthName,WageTable)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ShopID,@YearName,@MonthName,@WageTable)");
			// YearName and MonthName go as Int and WageTable as Image, the SQL Server binary type,
			// so model.WageTable has to hold a value ADO.NET can send as binary, such as a byte
			// array.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@YearName", SqlDbType.Int,4),
					new SqlParameter("@MonthName", SqlDbType.Int,4),
					new SqlParameter("@WageTable", SqlDbType.Image)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.YearName;
			parameters[3].Value = model.MonthName;
			parameters[4].Value = model.WageTable;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.EmployeeMonthWage model)
		{
			// Overwrites ShopID, YearName, MonthName and WageTable of the row whose ID matches;
			// the ID is only the match key and stays unchanged, and an unknown ID updates no row.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update EmployeeMonthWage set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("YearName=@YearName,");
			strSql.Append("MonthName=@MonthName,");
			strSql.Append("WageTable=@WageTable");
			strSql.Append(" where ID=@ID ");
			// The array lists @ID first while the SQL names it last; binding is by name, so only
			// the index used in each assignment below has to line up.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@YearName", SqlDbType.Int,4),
					new SqlParameter("@MonthName", SqlDbType.Int,4),
					new SqlParameter("@WageTable", SqlDbType.Image)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.YearName;
			parameters[3].Value = model.MonthName;
			parameters[4].Value = model.WageTable;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			
			// Deletes the row whose ID matches; an unknown ID simply deletes nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete EmployeeMonthWage ");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.EmployeeMonthWage GetModel(string ID)
		{
			
			// Returns the first matching row as a model, or null when the ID is not found.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From EmployeeMonthWage");
			strSql.Append(" where ID=@ID ");
			// No size is given for this parameter, so it is taken from the value passed in.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.EmployeeMonthWage model=new MELSALIN.Model.EmployeeMonthWage();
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
			// An empty or whitespace strWhere selects every row; any other text is placed after
			// WHERE unchanged, e.g. MonthName=3 yields "... where MonthName=3". A null strWhere
			// throws at Trim.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM EmployeeMonthWage ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}
          /// <summary>
          /// Chains GetDataSet and the DataSet overload; no matching rows gives an empty list, not
          /// null.
          /// </summary>
          public IList<MELSALIN.Model.EmployeeMonthWage> GetList(string strWhere)
        {
            DataSet ds = GetDataSet(strWhere);
            return GetList(ds);
        }

        private IList<MELSALIN.Model.EmployeeMonthWage> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.EmployeeMonthWage> modelList = new List<MELSALIN.Model.EmployeeMonthWage>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                MELSALIN.Model.EmployeeMonthWage model = GetModel(dr);
                modelList.Add(model);
            }
            return modelList;
        }

        /// <summary>
        /// Maps one row column by column through ConvertObject: strings for the two text columns,
        /// GetInt for YearName and MonthName, and GetByte for the binary WageTable.
        /// </summary>
        private MELSALIN.Model.EmployeeMonthWage GetModel(DataRow row)
        {
            MELSALIN.Model.EmployeeMonthWage model = new MELSALIN.Model.EmployeeMonthWage();
            model.ID = MELSALIN.Common.ConvertObject.GetString(row["ID"]);
            model.ShopID = MELSALIN.Common.ConvertObject.GetString(row["ShopID"]);
            model.YearName = MELSALIN.Common.ConvertObject.GetInt(row["YearName"]);
            model.MonthName = MELSALIN.Common.ConvertObject.GetInt(row["MonthName"]);
            model.WageTable = MELSALIN.Common.ConvertObject.GetByte(row["WageTable"]);
            return model;
        }
		#endregion  BasicMethod
	}
}
