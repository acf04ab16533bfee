/*
 * Stores and reads rows of the SuiteOrderMarkNodeAlbumWare table, each holding size, type, count,
 * template and remark fields, two Bit flags with two dates, name fields and a barcode. Add and
 * Update bind the same nineteen parameters by name. Update keys on the 17-character ID, while
 * Delete removes by ServiceID and so clears every row sharing that value. Reads go either through
 * GetDataSet, which returns the raw rows, or through GetModel and GetList. Both of those pass each
 * DataRow to the private GetModel(DataRow), so all column-to-property conversion sits in one
 * place.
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
	/// 数据访问类:SuiteOrderMarkNodeAlbumWare
	/// </summary>
	public class SuiteOrderMarkNodeAlbumWare:ISuiteOrderMarkNodeAlbumWare
	{
		public SuiteOrderMarkNodeAlbumWare()
		{}
		#region  BasicMethod

		#region GetData
		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteOrderMarkNodeAlbumWare");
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
		public void Add(MELSALIN.Model.SuiteOrderMarkNodeAlbumWare model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrderMarkNodeAlbumWare(");
			// The column list, the values list and the parameter array below share one order, and
			// the array is filled by index. Adding a column means changing all three, plus the
			// assignments, in step.
			strSql.Append("ID,ServiceID,AblumSize,AblumType,AblumHeart,AblumCount,InAblumCount,AblumPageCount,AblumTempate,AblumRemark,TakeGoodCount,AblumID,WhetherQuality,WhetherMatchGood,QualityDate,MatchGoodDate,DesignMan,ArgMan,BarCode)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ServiceID,@AblumSize,@AblumType,@AblumHeart,@AblumCount,@InAblumCount,@AblumPageCount,@AblumTempate,@AblumRemark,@TakeGoodCount,@AblumID,@WhetherQuality,@WhetherMatchGood,@QualityDate,@MatchGoodDate,@DesignMan,@ArgMan,@BarCode)");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@AblumSize", SqlDbType.VarChar,50),
					new SqlParameter("@AblumType", SqlDbType.VarChar,50),
					new SqlParameter("@AblumHeart", SqlDbType.VarChar,50),
					new SqlParameter("@AblumCount", SqlDbType.Int,4),
					new SqlParameter("@InAblumCount", SqlDbType.Int,4),
					new SqlParameter("@AblumPageCount", SqlDbType.VarChar,50),
					new SqlParameter("@AblumTempate", SqlDbType.VarChar,50),
					new SqlParameter("@AblumRemark", SqlDbType.VarChar,100),
					new SqlParameter("@TakeGoodCount", SqlDbType.Int,4),
					new SqlParameter("@AblumID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherQuality", SqlDbType.Bit,1),
					new SqlParameter("@WhetherMatchGood", SqlDbType.Bit,1),
					new SqlParameter("@QualityDate", SqlDbType.DateTime),
					new SqlParameter("@MatchGoodDate", SqlDbType.DateTime),
					new SqlParameter("@DesignMan", SqlDbType.VarChar,50),
					new SqlParameter("@ArgMan", SqlDbType.VarChar,50),
					new SqlParameter("@BarCode", SqlDbType.VarChar,50)};
			// ID is taken from the model as given; nothing here generates it, so the caller
			// supplies it.
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ServiceID;
			parameters[2].Value = model.AblumSize;
			parameters[3].Value = model.AblumType;
			parameters[4].Value = model.AblumHeart;
			parameters[5].Value = model.AblumCount;
			parameters[6].Value = model.InAblumCount;
			parameters[7].Value = model.AblumPageCount;
			parameters[8].Value = model.AblumTempate;
			parameters[9].Value = model.AblumRemark;
			parameters[10].Value = model.TakeGoodCount;
			parameters[11].Value = model.AblumID;
			// The two flags bind to Bit parameters and the two dates to DateTime parameters,
			// matching the GetBool and GetDateTime reads in the private GetModel.
			parameters[12].Value = model.WhetherQuality;
			parameters[13].Value = model.WhetherMatchGood;
			parameters[14].Value = model.QualityDate;
			parameters[15].Value = model.MatchGoodDate;
			parameters[16].Value = model.DesignMan;
			parameters[17].Value = model.ArgMan;
			parameters[18].Value = model.BarCode;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderMarkNodeAlbumWare model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SuiteOrderMarkNodeAlbumWare set ");
			strSql.Append("ServiceID=@ServiceID,");
			strSql.Append("AblumSize=@AblumSize,");
			strSql.Append("AblumType=@AblumType,");
			strSql.Append("AblumHeart=@AblumHeart,");
			strSql.Append("AblumCount=@AblumCount,");
			strSql.Append("InAblumCount=@InAblumCount,");
			strSql.Append("AblumPageCount=@AblumPageCount,");
			strSql.Append("AblumTempate=@AblumTempate,");
			strSql.Append("AblumRemark=@AblumRemark,");
			strSql.Append("TakeGoodCount=@TakeGoodCount,");
			strSql.Append("AblumID=@AblumID,");
			strSql.Append("WhetherQuality=@WhetherQuality,");
			strSql.Append("WhetherMatchGood=@WhetherMatchGood,");
			strSql.Append("QualityDate=@QualityDate,");
			strSql.Append("MatchGoodDate=@MatchGoodDate,");
			strSql.Append("DesignMan=@DesignMan,");
			strSql.Append("ArgMan=@ArgMan,");
			strSql.Append("BarCode=@BarCode");
			// ID appears only in the where clause, so Update changes every other column but not
			// the key itself. An ID with no matching row updates nothing and reports nothing.
			strSql.Append(" where ID=@ID ");
			// ID sits at index 0 although it comes last in the statement. SqlClient binds
			// parameters by name, so array position only matters to the index assignments below.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@AblumSize", SqlDbType.VarChar,50),
					new SqlParameter("@AblumType", SqlDbType.VarChar,50),
					new SqlParameter("@AblumHeart", SqlDbType.VarChar,50),
					new SqlParameter("@AblumCount", SqlDbType.Int,4),
					new SqlParameter("@InAblumCount", SqlDbType.Int,4),
					new SqlParameter("@AblumPageCount", SqlDbType.VarChar,50),
					new SqlParameter("@AblumTempate", SqlDbType.VarChar,50),
					new SqlParameter("@AblumRemark", SqlDbType.VarChar,100),
					new SqlParameter("@TakeGoodCount", SqlDbType.Int,4),
					new SqlParameter("@AblumID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherQuality", SqlDbType.Bit,1),
					new SqlParameter("@WhetherMatchGood", SqlDbType.Bit,1),
					new SqlParameter("@QualityDate", SqlDbType.DateTime),
					new SqlParameter("@MatchGoodDate", SqlDbType.DateTime),
					new SqlParameter("@DesignMan", SqlDbType.VarChar,50),
					new SqlParameter("@ArgMan", SqlDbType.VarChar,50),
					new SqlParameter("@BarCode", SqlDbType.VarChar,50)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ServiceID;
			parameters[2].Value = model.AblumSize;
			parameters[3].Value = model.AblumType;
			parameters[4].Value = model.AblumHeart;
			parameters[5].Value = model.AblumCount;
			parameters[6].Value = model.InAblumCount;
			parameters[7].Value = model.AblumPageCount;
			parameters[8].Value = model.AblumTempate;
			parameters[9].Value = model.AblumRemark;
			parameters[10].Value = model.TakeGoodCount;
			parameters[11].Value = model.AblumID;
			parameters[12].Value = model.WhetherQuality;
			parameters[13].Value = model.WhetherMatchGood;
			parameters[14].Value = model.QualityDate;
			parameters[15].Value = model.MatchGoodDate;
			parameters[16].Value = model.DesignMan;
			parameters[17].Value = model.ArgMan;
			parameters[18].Value = model.BarCode;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete SuiteOrderMarkNodeAlbumWare ");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderMarkNodeAlbumWare GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SuiteOrderMarkNodeAlbumWare");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.SuiteOrderMarkNodeAlbumWare model=new MELSALIN.Model.SuiteOrderMarkNodeAlbumWare();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only the first matching row is mapped; with no match the method returns null.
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
			strSql.Append(" FROM SuiteOrderMarkNodeAlbumWare ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
            }
			return DbHelperSQL.Query(strSql.ToString());
		}
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrderMarkNodeAlbumWare> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}
		/// <summary>
		/// 获得数据列表
		/// </summary>
		private IList<MELSALIN.Model.SuiteOrderMarkNodeAlbumWare> GetList(DataSet ds)
		{
			List<MELSALIN.Model.SuiteOrderMarkNodeAlbumWare> modelList = new List<MELSALIN.Model.SuiteOrderMarkNodeAlbumWare>();
			foreach(DataRow dr in ds.Tables[0].Rows)
			{
				modelList.Add(GetModel(dr));
			}
			return modelList;
		}
		 /// <summary>
		 /// Shared by GetModel(string) and GetList. A column renamed in Add or Update has to be
		 /// renamed here too, or the row lookup by name fails.
		 /// </summary>
		 private MELSALIN.Model.SuiteOrderMarkNodeAlbumWare GetModel(DataRow row)
		{
			MELSALIN.Model.SuiteOrderMarkNodeAlbumWare model=new MELSALIN.Model.SuiteOrderMarkNodeAlbumWare();

						model.ID=ConvertObject.GetString(row["ID"]);
						model.ServiceID=ConvertObject.GetString(row["ServiceID"]);
						model.AblumSize=ConvertObject.GetString(row["AblumSize"]);
						model.AblumType=ConvertObject.GetString(row["AblumType"]);
						model.AblumHeart=ConvertObject.GetString(row["AblumHeart"]);
						model.AblumCount=ConvertObject.GetInt(row["AblumCount"]);
						model.InAblumCount=ConvertObject.GetInt(row["InAblumCount"]);
						model.AblumPageCount=ConvertObject.GetString(row["AblumPageCount"]);
						model.AblumTempate=ConvertObject.GetString(row["AblumTempate"]);
						model.AblumRemark=ConvertObject.GetString(row["AblumRemark"]);
						model.TakeGoodCount=ConvertObject.GetInt(row["TakeGoodCount"]);
						model.AblumID=ConvertObject.GetString(row["AblumID"]);
						// Flags are read back through GetBool and dates through GetDateTime,
						// mirroring the Bit and DateTime parameters used on write.
						model.WhetherQuality=ConvertObject.GetBool(row["WhetherQuality"]);
						model.WhetherMatchGood=ConvertObject.GetBool(row["WhetherMatchGood"]);
						model.QualityDate=ConvertObject.GetDateTime(row["QualityDate"]);
						model.MatchGoodDate=ConvertObject.GetDateTime(row["MatchGoodDate"]);
						model.DesignMan=ConvertObject.GetString(row["DesignMan"]);
						model.ArgMan=ConvertObject.GetString(row["ArgMan"]);
						model.BarCode=ConvertObject.GetString(row["BarCode"]);
			
			return model;
		}
        
		#endregion

		#endregion  BasicMethod
	}
}
