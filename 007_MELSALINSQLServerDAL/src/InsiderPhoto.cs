/*
 * Stores and reads photo rows for an insider in the InsiderPhoto table, where each row holds an
 * InsiderID, an integer PhotoID and the image data. Add inserts one row, Delete removes an
 * insider's rows, and GetDataSet returns those rows as a DataSet. Each call builds parameterised
 * SQL and passes it to DbHelperSQL.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:InsiderPhoto
	/// </summary>
	public class InsiderPhoto:IInsiderPhoto
	{
		public InsiderPhoto()
		{}
		#region  BasicMethod

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.InsiderPhoto model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into InsiderPhoto(");
			strSql.Append("InsiderID,PhotoID,PhotoImage)");
			strSql.Append(" values (");
			strSql.Append("@InsiderID,@PhotoID,@PhotoImage)");
			SqlParameter[] parameters = {
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@PhotoID", SqlDbType.Int,4),
					new SqlParameter("@PhotoImage", SqlDbType.Image)};
			parameters[0].Value = model.InsiderID;
			parameters[1].Value = model.PhotoID;
			parameters[2].Value = model.PhotoImage;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string InsiderID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete InsiderPhoto ");
			// The filter uses InsiderID alone, so every photo of that insider is deleted at once,
			// not one PhotoID.
			strSql.Append(" where InsiderID=@InsiderID");
			SqlParameter[] parameters = {
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50)			};
			parameters[0].Value = InsiderID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string InsiderID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select InsiderID,PhotoID,PhotoImage ");
			strSql.Append(" FROM InsiderPhoto ");
            strSql.Append(" where InsiderID = @InsiderID");
			SqlParameter[] parameters = {
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50)			};
			// A null id is sent as DBNull. Under SQL Server's default ANSI_NULLS setting, "= NULL"
			// matches no row, so the result is an empty table rather than all photos.
			parameters[0].Value = (object)InsiderID ?? DBNull.Value;
			return DbHelperSQL.Query(strSql.ToString(),parameters);
		}
		#endregion  BasicMethod
		#region  ExtensionMethod

		#endregion  ExtensionMethod
	}
}
