/*
 * Stores album records in the SuiteOrderTakeGoodAlbumWare table: AblumSize, AblumType, AblumHeart,
 * three integer counts, AblumTempate and OldMarkNodeID, each row under an ID and a ServiceID.
 * Writes go through DbHelperSQL.ExecuteSql and reads go through DbHelperSQL.Query. Add and Update
 * share one ten-parameter layout, and Update keys on ID while Delete removes by ServiceID. Reads
 * by ID and reads by filter both end in the private GetModel(DataRow), which copies each column
 * into a new model. Nothing is cached or shared between calls.
 */
namespace MELSALIN.SQLServerDAL
{
	using System;
	using System.Data;
	using System.Text;
	using System.Data.SqlClient;
	using MELSALIN.IDAL;
	using MELSALIN.Model;
	using MELSALIN.DBUtility;
	
	#region SuiteOrderTakeGoodAlbumWare
	
	/// <summary>
	/// 数据访问类:SuiteOrderTakeGoodAlbumWare
	/// </summary>
	public class SuiteOrderTakeGoodAlbumWare:ISuiteOrderTakeGoodAlbumWare
	{
		/// <summary>
		/// The class holds no fields, so any instance behaves the same and needs no setup before
		/// its methods are called.
		/// </summary>
		public SuiteOrderTakeGoodAlbumWare()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// Builds a count(1) query on ID and lets DbHelperSQL.Exists decide the returned bool
			// from its result.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteOrderTakeGoodAlbumWare");
			strSql.Append(" where ID=@ID ");
			// The ID parameter here is Char of length 17, the same declaration that Add and Update
			// use.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderTakeGoodAlbumWare model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrderTakeGoodAlbumWare(");
			strSql.Append("ID,ServiceID,AblumSize,AblumType,AblumHeart,AblumCount,InAblumCount,AblumPageCount,AblumTempate,OldMarkNodeID)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ServiceID,@AblumSize,@AblumType,@AblumHeart,@AblumCount,@InAblumCount,@AblumPageCount,@AblumTempate,@OldMarkNodeID)");
			// The three Int parameters take AblumCount, InAblumCount and AblumPageCount. The
			// positions 5, 6 and 7 in this array must stay in line with the assignments below, or
			// the counts would be stored in each other's columns.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@AblumSize", SqlDbType.VarChar,50),
					new SqlParameter("@AblumType", SqlDbType.VarChar,50),
					new SqlParameter("@AblumHeart", SqlDbType.VarChar,50),
					new SqlParameter("@AblumCount", SqlDbType.Int,4),
					new SqlParameter("@InAblumCount", SqlDbType.Int,4),
					new SqlParameter("@AblumPageCount", SqlDbType.Int,4),
					new SqlParameter("@AblumTempate", SqlDbType.VarChar,50),
					new SqlParameter("@OldMarkNodeID", SqlDbType.Char,17)};
			// Properties are copied without any null-to-DBNull.Value conversion.
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ServiceID;
			parameters[2].Value = model.AblumSize;
			parameters[3].Value = model.AblumType;
			parameters[4].Value = model.AblumHeart;
			parameters[5].Value = model.AblumCount;
			parameters[6].Value = model.InAblumCount;
			parameters[7].Value = model.AblumPageCount;
			parameters[8].Value = model.AblumTempate;
			parameters[9].Value = model.OldMarkNodeID;

			// No row count or success flag reaches the caller, because the ExecuteSql result is
			// not kept.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderTakeGoodAlbumWare model)
		{
			// Every column except ID is overwritten from the model, so fields left unset on the
			// model replace the stored values. ID only selects the row, and an unknown ID updates
			// nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SuiteOrderTakeGoodAlbumWare set ");
			strSql.Append("ServiceID=@ServiceID,");
			strSql.Append("AblumSize=@AblumSize,");
			strSql.Append("AblumType=@AblumType,");
			strSql.Append("AblumHeart=@AblumHeart,");
			strSql.Append("AblumCount=@AblumCount,");
			strSql.Append("InAblumCount=@InAblumCount,");
			strSql.Append("AblumPageCount=@AblumPageCount,");
			strSql.Append("AblumTempate=@AblumTempate,");
			strSql.Append("OldMarkNodeID=@OldMarkNodeID");
			strSql.Append(" where ID=@ID ");
			// This array repeats the exact layout used by Add, so a change to one should be
			// mirrored in the other to keep names, types and sizes in step.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@AblumSize", SqlDbType.VarChar,50),
					new SqlParameter("@AblumType", SqlDbType.VarChar,50),
					new SqlParameter("@AblumHeart", SqlDbType.VarChar,50),
					new SqlParameter("@AblumCount", SqlDbType.Int,4),
					new SqlParameter("@InAblumCount", SqlDbType.Int,4),
					new SqlParameter("@AblumPageCount", SqlDbType.Int,4),
					new SqlParameter("@AblumTempate", SqlDbType.VarChar,50),
					new SqlParameter("@OldMarkNodeID", SqlDbType.Char,17)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ServiceID;
			parameters[2].Value = model.AblumSize;
			parameters[3].Value = model.AblumType;
			parameters[4].Value = model.AblumHeart;
			parameters[5].Value = model.AblumCount;
			parameters[6].Value = model.InAblumCount;
			parameters[7].Value = model.AblumPageCount;
			parameters[8].Value = model.AblumTempate;
			parameters[9].Value = model.OldMarkNodeID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
			
			// The filter is ServiceID rather than ID, so every album row under one ServiceID is
			// removed in a single statement.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete SuiteOrderTakeGoodAlbumWare ");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderTakeGoodAlbumWare GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SuiteOrderTakeGoodAlbumWare");
			strSql.Append(" where ID=@ID ");
			// Because the Char parameter has no size, its length is inferred from the value,
			// unlike the size of 17 used in Exists.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only row 0 is used when several match, and an empty result returns null instead of
			// throwing.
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
			strSql.Append(" FROM SuiteOrderTakeGoodAlbumWare ");
			// A null strWhere throws at Trim. Any other text goes after WHERE unchanged, and an
			// empty or whitespace value returns the whole table. For example, "AblumCount>2"
			// produces select *  FROM SuiteOrderTakeGoodAlbumWare  where AblumCount>2.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

         public System.Collections.Generic.IList<MELSALIN.Model.SuiteOrderTakeGoodAlbumWare> GetList(string strWhere)
         {
             // Chains GetDataSet into the private overload, so the filter text follows the same
             // rules as in GetDataSet.
             return GetList(GetDataSet(strWhere));
         }

         /// <summary>
         /// 得到对象集
         /// </summary>
         /// <param name="ds"></param>
         /// <returns></returns>
         private System.Collections.Generic.IList<MELSALIN.Model.SuiteOrderTakeGoodAlbumWare> GetList(DataSet ds)
         {
             System.Collections.Generic.List<MELSALIN.Model.SuiteOrderTakeGoodAlbumWare> List = new System.Collections.Generic.List<MELSALIN.Model.SuiteOrderTakeGoodAlbumWare>();
             // Reads only the first table of the DataSet. Zero rows give an empty list, and each
             // row becomes one new model in query order.
             foreach (DataRow row in ds.Tables[0].Rows)
             {
                 List.Add(GetModel(row));
             }
             return List;
         }

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		private MELSALIN.Model.SuiteOrderTakeGoodAlbumWare GetModel(DataRow row)
		{
			// A new model is built per row and each column is read by name, so a column missing
			// from the SELECT result makes the indexer throw. Cell conversion is delegated to
			// Common.ConvertObject.
			MELSALIN.Model.SuiteOrderTakeGoodAlbumWare model=new MELSALIN.Model.SuiteOrderTakeGoodAlbumWare();
			model.ID=Common.ConvertObject.GetString(row["ID"]);
			model.ServiceID=Common.ConvertObject.GetString(row["ServiceID"]);
			model.AblumSize=Common.ConvertObject.GetString(row["AblumSize"]);
			model.AblumType=Common.ConvertObject.GetString(row["AblumType"]);
			model.AblumHeart=Common.ConvertObject.GetString(row["AblumHeart"]);
			model.AblumCount=Common.ConvertObject.GetInt(row["AblumCount"]);
			model.InAblumCount=Common.ConvertObject.GetInt(row["InAblumCount"]);
			model.AblumPageCount=Common.ConvertObject.GetInt(row["AblumPageCount"]);
			model.AblumTempate=Common.ConvertObject.GetString(row["AblumTempate"]);
			model.OldMarkNodeID=Common.ConvertObject.GetString(row["OldMarkNodeID"]);
			return model;
		}


		#endregion  BasicMethod
	}
	#endregion

}
