/*
 * Maps rows of the DeductSetupDesignerAndArt table to and from
 * MELSALIN.Model.DeductSetupDesignerAndArt objects through DbHelperSQL, keyed by a 17-character
 * DeductID. Each public method builds its own SQL text and parameter array and hands both to
 * DbHelperSQL, so the class keeps no state between calls and needs no call order. Reads all end in
 * the private GetModel(DataRow), which turns one row into a model. GetModel(string) applies it to
 * the first row found, and GetList runs GetDataSet and then the private GetList(DataSet), which
 * maps every row of the first table.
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
	/// 数据访问类:DeductSetupDesignerAndArt
	/// </summary>
	public class DeductSetupDesignerAndArt:IDeductSetupDesignerAndArt
	{
		public DeductSetupDesignerAndArt()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string DeductID)
		{
			// Builds a count query on the key and returns whatever DbHelperSQL.Exists reports for
			// it.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from DeductSetupDesignerAndArt");
			strSql.Append(" where DeductID=@DeductID ");
			// Char of 17 is the key width also used by Add, Update and Delete; SQL Server ignores
			// trailing spaces when comparing char values, so a shorter key still matches its
			// space-padded stored form.
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17)	};
			parameters[0].Value = DeductID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.DeductSetupDesignerAndArt model)
		{
			// Inserts all five columns in one statement; Add makes no Exists check of its own
			// before inserting.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into DeductSetupDesignerAndArt(");
			strSql.Append("DeductID,ShopID,HeadshipType,PicOrAlbumSize,DeductValue)");
			strSql.Append(" values (");
			strSql.Append("@DeductID,@ShopID,@HeadshipType,@PicOrAlbumSize,@DeductValue)");
			// Parameters are bound by name, so this array's order only has to agree with the
			// indexes used in the assignments below, not with the order of the column list in the
			// SQL.
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@HeadshipType", SqlDbType.Char,1),
					new SqlParameter("@PicOrAlbumSize", SqlDbType.Decimal,9),
					new SqlParameter("@DeductValue", SqlDbType.Money,8)};
			parameters[0].Value = model.DeductID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.HeadshipType;
			parameters[3].Value = model.PicOrAlbumSize;
			parameters[4].Value = model.DeductValue;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.DeductSetupDesignerAndArt model)
		{
			// Overwrites every non-key column of the row whose DeductID equals model.DeductID; the
			// key itself is only the match condition and cannot be changed here, and a key with no
			// row changes nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update DeductSetupDesignerAndArt set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("HeadshipType=@HeadshipType,");
			strSql.Append("PicOrAlbumSize=@PicOrAlbumSize,");
			strSql.Append("DeductValue=@DeductValue");
			strSql.Append(" where DeductID=@DeductID ");
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@HeadshipType", SqlDbType.Char,1),
					new SqlParameter("@PicOrAlbumSize", SqlDbType.Decimal,9),
					new SqlParameter("@DeductValue", SqlDbType.Money,8)};
			parameters[0].Value = model.DeductID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.HeadshipType;
			parameters[3].Value = model.PicOrAlbumSize;
			parameters[4].Value = model.DeductValue;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string DeductID)
		{
			
			// Removes the row with this key; a key that has no row deletes nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete DeductSetupDesignerAndArt ");
			strSql.Append(" where DeductID=@DeductID ");
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char,17)	};
			parameters[0].Value = DeductID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.DeductSetupDesignerAndArt GetModel(string DeductID)
		{
			
			// Looks up one record by key and returns null when no row matches, so callers must
			// test the result before using it.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From DeductSetupDesignerAndArt");
			strSql.Append(" where DeductID=@DeductID ");
			// This @DeductID parameter is declared without a size, so ADO.NET takes the size from
			// the value passed in.
			SqlParameter[] parameters = {
					new SqlParameter("@DeductID", SqlDbType.Char)			};
			parameters[0].Value = DeductID;

			MELSALIN.Model.DeductSetupDesignerAndArt model=new MELSALIN.Model.DeductSetupDesignerAndArt();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only the first row is mapped, even if the query returns more than one.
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
			// An empty or all-space strWhere returns the whole table; any other text is appended
			// after WHERE as it stands, so it must be a complete condition, e.g. ShopID='S01'
			// gives "... where ShopID='S01'". A null strWhere throws at Trim.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM DeductSetupDesignerAndArt ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}
          /// <summary>
          /// Runs GetDataSet with the same filter and converts its rows; when nothing matches the
          /// result is an empty list, not null.
          /// </summary>
          public IList<MELSALIN.Model.DeductSetupDesignerAndArt> GetList(string strWhere)
        {
            DataSet ds = GetDataSet(strWhere);
            return GetList(ds);
        }

        private IList<MELSALIN.Model.DeductSetupDesignerAndArt> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.DeductSetupDesignerAndArt> modelList = new List<MELSALIN.Model.DeductSetupDesignerAndArt>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                MELSALIN.Model.DeductSetupDesignerAndArt model = GetModel(dr);
                modelList.Add(model);
            }
            return modelList;
        }

        /// <summary>
        /// Copies each column by name through ConvertObject into a new model; the DataRow indexer
        /// throws ArgumentException if a named column is missing from the query result.
        /// </summary>
        private MELSALIN.Model.DeductSetupDesignerAndArt GetModel(DataRow row)
        {
            MELSALIN.Model.DeductSetupDesignerAndArt model = new MELSALIN.Model.DeductSetupDesignerAndArt();
            model.DeductID = MELSALIN.Common.ConvertObject.GetString(row["DeductID"]);
            model.ShopID = MELSALIN.Common.ConvertObject.GetString(row["ShopID"]);
            model.HeadshipType = MELSALIN.Common.ConvertObject.GetString(row["HeadshipType"]);
            model.PicOrAlbumSize = MELSALIN.Common.ConvertObject.GetDecimal(row["PicOrAlbumSize"]);
            model.DeductValue = MELSALIN.Common.ConvertObject.GetDecimal(row["DeductValue"]);
            return model;
        }
		#endregion  BasicMethod
	}
}
