/*
 * Stores and reads rows of the SuiteOrderTakeGoodOtherWare table, each holding a ware name, size,
 * photo ID, count and an OldMarkNodeID bound with the same Char 17 type as ID. Add and Update bind
 * seven parameters by name, and Update keys on ID. Delete removes every row with a given
 * ServiceID. GetModel and GetList both convert rows through the private GetModel(DataRow), so
 * column mapping lives in one method.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Model;
using System.Collections.Generic;
using MELSALIN.Common;

namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrderTakeGoodOtherWare
	/// </summary>
	public class SuiteOrderTakeGoodOtherWare:ISuiteOrderTakeGoodOtherWare
	{
		public SuiteOrderTakeGoodOtherWare()
		{}
		#region  BasicMethod

		#region GetData
		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteOrderTakeGoodOtherWare");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}
		#endregion

		#region GetData
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderTakeGoodOtherWare model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrderTakeGoodOtherWare(");
			// The column list, the values list and the parameter array below share one order,
			// which the index assignments depend on.
			strSql.Append("ID,ServiceID,WareName,WareSize,WarePhotoID,WareCount,OldMarkNodeID)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ServiceID,@WareName,@WareSize,@WarePhotoID,@WareCount,@OldMarkNodeID)");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@WareSize", SqlDbType.VarChar,50),
					new SqlParameter("@WarePhotoID", SqlDbType.VarChar,50),
					new SqlParameter("@WareCount", SqlDbType.Int,4),
					new SqlParameter("@OldMarkNodeID", SqlDbType.Char,17)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ServiceID;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.WareSize;
			parameters[4].Value = model.WarePhotoID;
			parameters[5].Value = model.WareCount;
			// OldMarkNodeID is passed through unchanged with the same Char 17 type as ID.
			parameters[6].Value = model.OldMarkNodeID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderTakeGoodOtherWare model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SuiteOrderTakeGoodOtherWare set ");
			strSql.Append("ServiceID=@ServiceID,");
			strSql.Append("WareName=@WareName,");
			strSql.Append("WareSize=@WareSize,");
			strSql.Append("WarePhotoID=@WarePhotoID,");
			strSql.Append("WareCount=@WareCount,");
			strSql.Append("OldMarkNodeID=@OldMarkNodeID");
			// ID appears only in the where clause, so the key is never changed. An unmatched ID
			// updates no rows and reports nothing.
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@WareSize", SqlDbType.VarChar,50),
					new SqlParameter("@WarePhotoID", SqlDbType.VarChar,50),
					new SqlParameter("@WareCount", SqlDbType.Int,4),
					new SqlParameter("@OldMarkNodeID", SqlDbType.Char,17)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ServiceID;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.WareSize;
			parameters[4].Value = model.WarePhotoID;
			parameters[5].Value = model.WareCount;
			parameters[6].Value = model.OldMarkNodeID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete SuiteOrderTakeGoodOtherWare ");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderTakeGoodOtherWare GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SuiteOrderTakeGoodOtherWare");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.SuiteOrderTakeGoodOtherWare model=new MELSALIN.Model.SuiteOrderTakeGoodOtherWare();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Maps the first matching row, or returns null when no row matches.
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
			strSql.Append(" FROM SuiteOrderTakeGoodOtherWare ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
            }
			return DbHelperSQL.Query(strSql.ToString());
		}
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrderTakeGoodOtherWare> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}
		/// <summary>
		/// 获得数据列表
		/// </summary>
		private IList<MELSALIN.Model.SuiteOrderTakeGoodOtherWare> GetList(DataSet ds)
		{
			List<MELSALIN.Model.SuiteOrderTakeGoodOtherWare> modelList = new List<MELSALIN.Model.SuiteOrderTakeGoodOtherWare>();
			foreach(DataRow dr in ds.Tables[0].Rows)
			{
				modelList.Add(GetModel(dr));
			}
			return modelList;
		}
		 /// <summary>
		 /// Each column written by Add and Update is read back here by name, so a new column needs
		 /// a matching line.
		 /// </summary>
		 private MELSALIN.Model.SuiteOrderTakeGoodOtherWare GetModel(DataRow row)
		{
			MELSALIN.Model.SuiteOrderTakeGoodOtherWare model=new MELSALIN.Model.SuiteOrderTakeGoodOtherWare();

						model.ID=ConvertObject.GetString(row["ID"]);
						model.ServiceID=ConvertObject.GetString(row["ServiceID"]);
						model.WareName = ConvertObject.GetString(row["WareName"]);
						model.WareSize=ConvertObject.GetString(row["WareSize"]);
						model.WarePhotoID=ConvertObject.GetString(row["WarePhotoID"]);
						model.WareCount=ConvertObject.GetInt(row["WareCount"]);
						model.OldMarkNodeID=ConvertObject.GetString(row["OldMarkNodeID"]);
			
			return model;
		}
        
		#endregion

		#endregion  BasicMethod
	}
}
