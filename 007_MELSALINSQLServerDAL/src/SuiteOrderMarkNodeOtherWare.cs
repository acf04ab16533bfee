/*
 * Reads and writes rows of the SuiteOrderMarkNodeOtherWare table through DbHelperSQL and maps each
 * row to and from the Model class of the same name. Exists, Update and GetModel find a row by its
 * ID, while Delete matches on ServiceID, so one Delete call can remove several rows that share a
 * ServiceID. Add and Update pass every value as a typed SqlParameter. The list reads instead
 * append a filter string written by the caller to a SELECT. GetList runs GetDataSet and then turns
 * each returned row into a model through the private GetModel(DataRow); the single-row GetModel
 * uses the same method, so the column-to-property mapping is kept in one place.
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
	/// 数据访问类:SuiteOrderMarkNodeOtherWare
	/// </summary>
	public class SuiteOrderMarkNodeOtherWare:ISuiteOrderMarkNodeOtherWare
	{
		/// <summary>
		/// Has no fields: each method builds its own command text and parameters, so calls do not
		/// depend on one another or on their order.
		/// </summary>
		public SuiteOrderMarkNodeOtherWare()
		{}
		
		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// Counts the rows with the given ID and passes the SQL to DbHelperSQL.Exists, which
			// turns that count into the returned bool.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteOrderMarkNodeOtherWare");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderMarkNodeOtherWare model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrderMarkNodeOtherWare(");
			strSql.Append("ID,ServiceID,WareName,WareSize,WareCount,WarePhotoID,TakeGoodCount,WareID,WhetherQuality,WhetherMatchGood,QualityDate,MatchGoodDate,DesignMan,ArgMan,BarCode)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ServiceID,@WareName,@WareSize,@WareCount,@WarePhotoID,@TakeGoodCount,@WareID,@WhetherQuality,@WhetherMatchGood,@QualityDate,@MatchGoodDate,@DesignMan,@ArgMan,@BarCode)");
			// Each @name in the VALUES list is bound by name to the SqlParameter declared here, so
			// the column list and the VALUES list must keep the same length and order.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@WareSize", SqlDbType.VarChar,50),
					new SqlParameter("@WareCount", SqlDbType.Int,4),
					new SqlParameter("@WarePhotoID", SqlDbType.VarChar,50),
					new SqlParameter("@TakeGoodCount", SqlDbType.Int,4),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherQuality", SqlDbType.Bit,1),
					new SqlParameter("@WhetherMatchGood", SqlDbType.Bit,1),
					new SqlParameter("@QualityDate", SqlDbType.DateTime),
					new SqlParameter("@MatchGoodDate", SqlDbType.DateTime),
					new SqlParameter("@DesignMan", SqlDbType.VarChar,50),
					new SqlParameter("@ArgMan", SqlDbType.VarChar,50),
					new SqlParameter("@BarCode", SqlDbType.VarChar,50)};
			// Values are set by array index, so each index must match the position of its
			// SqlParameter above. A new column means changing the column list, the VALUES list,
			// the array and this block together.
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ServiceID;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.WareSize;
			parameters[4].Value = model.WareCount;
			parameters[5].Value = model.WarePhotoID;
			parameters[6].Value = model.TakeGoodCount;
			parameters[7].Value = model.WareID;
			parameters[8].Value = model.WhetherQuality;
			parameters[9].Value = model.WhetherMatchGood;
			parameters[10].Value = model.QualityDate;
			parameters[11].Value = model.MatchGoodDate;
			parameters[12].Value = model.DesignMan;
			parameters[13].Value = model.ArgMan;
			parameters[14].Value = model.BarCode;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderMarkNodeOtherWare model)
		{
			StringBuilder strSql=new StringBuilder();
			// Writes every column except the key from the model, so a property left at its default
			// is stored as that default and is not skipped. If no row has the ID, the statement
			// changes nothing.
			strSql.Append("update SuiteOrderMarkNodeOtherWare set ");
			strSql.Append("ServiceID=@ServiceID,");
			strSql.Append("WareName=@WareName,");
			strSql.Append("WareSize=@WareSize,");
			strSql.Append("WareCount=@WareCount,");
			strSql.Append("WarePhotoID=@WarePhotoID,");
			strSql.Append("TakeGoodCount=@TakeGoodCount,");
			strSql.Append("WareID=@WareID,");
			strSql.Append("WhetherQuality=@WhetherQuality,");
			strSql.Append("WhetherMatchGood=@WhetherMatchGood,");
			strSql.Append("QualityDate=@QualityDate,");
			strSql.Append("MatchGoodDate=@MatchGoodDate,");
			strSql.Append("DesignMan=@DesignMan,");
			strSql.Append("ArgMan=@ArgMan,");
			strSql.Append("BarCode=@BarCode");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@WareSize", SqlDbType.VarChar,50),
					new SqlParameter("@WareCount", SqlDbType.Int,4),
					new SqlParameter("@WarePhotoID", SqlDbType.VarChar,50),
					new SqlParameter("@TakeGoodCount", SqlDbType.Int,4),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherQuality", SqlDbType.Bit,1),
					new SqlParameter("@WhetherMatchGood", SqlDbType.Bit,1),
					new SqlParameter("@QualityDate", SqlDbType.DateTime),
					new SqlParameter("@MatchGoodDate", SqlDbType.DateTime),
					new SqlParameter("@DesignMan", SqlDbType.VarChar,50),
					new SqlParameter("@ArgMan", SqlDbType.VarChar,50),
					new SqlParameter("@BarCode", SqlDbType.VarChar,50)};
			// @ID is at index 0 even though the SQL text uses it last. SqlClient binds parameters
			// by name, so only the pairing of index and value in this block has to agree with the
			// array.
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ServiceID;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.WareSize;
			parameters[4].Value = model.WareCount;
			parameters[5].Value = model.WarePhotoID;
			parameters[6].Value = model.TakeGoodCount;
			parameters[7].Value = model.WareID;
			parameters[8].Value = model.WhetherQuality;
			parameters[9].Value = model.WhetherMatchGood;
			parameters[10].Value = model.QualityDate;
			parameters[11].Value = model.MatchGoodDate;
			parameters[12].Value = model.DesignMan;
			parameters[13].Value = model.ArgMan;
			parameters[14].Value = model.BarCode;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Filters on ServiceID, not ID, so every row with the given ServiceID is removed in
			// one statement. A ServiceID that has no rows removes nothing.
			strSql.Append("delete SuiteOrderMarkNodeOtherWare ");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderMarkNodeOtherWare GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SuiteOrderMarkNodeOtherWare");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.SuiteOrderMarkNodeOtherWare model=new MELSALIN.Model.SuiteOrderMarkNodeOtherWare();
			// The first table of the returned DataSet holds the matching rows. If several rows
			// share the ID, only the first one is mapped.
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			if(ds.Tables[0].Rows.Count>0)
			{
				return GetModel(ds.Tables[0].Rows[0]);
			}
			else
			{
				// Null means no row matched, so callers must check the result before they use it.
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
			strSql.Append(" FROM SuiteOrderMarkNodeOtherWare ");
			// strWhere is added as written after " where ", so it must be a complete SQL
			// condition. An empty or whitespace-only string returns the whole table, and null
			// throws because Trim is called on it. For example, "ServiceID='S1'" gives "select *
			// FROM SuiteOrderMarkNodeOtherWare  where ServiceID='S1'".
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderMarkNodeOtherWare> GetList(string strWhere)
        {
            // Follows the same filter rules as GetDataSet and wraps each returned row in a model.
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        private IList<MELSALIN.Model.SuiteOrderMarkNodeOtherWare> GetList(DataSet ds)
        {
            // Reads only the first table and keeps the rows in the order the query returned them.
            // A query with no rows gives an empty list, not null.
            IList<MELSALIN.Model.SuiteOrderMarkNodeOtherWare> modelList = new List<MELSALIN.Model.SuiteOrderMarkNodeOtherWare>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                modelList.Add(GetModel(row));
            }
            return modelList;
        }
        /// <summary>
        /// Reads each value by column name, so the row must contain every column named below; a
        /// missing column makes the DataRow indexer throw. ConvertObject decides how each raw
        /// value, including a database null, becomes a string, int, bool or DateTime.
        /// </summary>
        private MELSALIN.Model.SuiteOrderMarkNodeOtherWare GetModel(DataRow row)
        {
            MELSALIN.Model.SuiteOrderMarkNodeOtherWare model = new MELSALIN.Model.SuiteOrderMarkNodeOtherWare();
                model.ID=ConvertObject.GetString(row["ID"]);
                model.ServiceID=ConvertObject.GetString(row["ServiceID"]);
                model.WareName=ConvertObject.GetString(row["WareName"]);
                model.WareSize=ConvertObject.GetString(row["WareSize"]);
                model.WareCount=ConvertObject.GetInt(row["WareCount"]);
                model.WarePhotoID=ConvertObject.GetString(row["WarePhotoID"]);
                model.TakeGoodCount=ConvertObject.GetInt(row["TakeGoodCount"]);
                model.WareID=ConvertObject.GetString(row["WareID"]);
                model.WhetherQuality=ConvertObject.GetBool(row["WhetherQuality"]);
                model.WhetherMatchGood=ConvertObject.GetBool(row["WhetherMatchGood"]);
                model.QualityDate=ConvertObject.GetDateTime(row["QualityDate"]);
                model.MatchGoodDate=ConvertObject.GetDateTime(row["MatchGoodDate"]);
                model.DesignMan=ConvertObject.GetString(row["DesignMan"]);
                model.ArgMan=ConvertObject.GetString(row["ArgMan"]);
                model.BarCode=ConvertObject.GetString(row["BarCode"]);
            return model;
        }
    }
}
