/*
 * Reads and writes the attach-card records in SQL Server, one row per AttachCardID. The
 * single-record methods build parameterized statements against the InsiderAttachCard table and
 * hand them to DbHelperSQL. Lookups by key return the first matching row mapped to a model, or
 * null. GetList works in two steps: GetDataSet queries the ViewAttachCard view with a
 * caller-supplied condition, and the private GetList then maps each row through GetModel(DataRow).
 * The class holds no state, so its methods can be called in any order.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:InsiderAttachCard
	/// </summary>
	public class InsiderAttachCard : IInsiderAttachCard
	{
		public InsiderAttachCard()
		{}
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string AttachCardID)
		{
			// Builds a count query on the key column; DbHelperSQL.Exists turns that query and its
			// one parameter into the boolean result.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from InsiderAttachCard");
			strSql.Append(" where AttachCardID=@AttachCardID ");
			SqlParameter[] parameters = {
					new SqlParameter("@AttachCardID", SqlDbType.VarChar,50)			};
			parameters[0].Value = AttachCardID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.InsiderAttachCard model)
		{
			// Inserts one row and fills all nine columns from the model. SQL binds the values by
			// their @ names, while the code fills the array by position. Adding a column therefore
			// needs an entry in the column list, the values list, the parameter array and the
			// index assignments, with matching positions in the last two.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into InsiderAttachCard(");
			strSql.Append("AttachCardID,InsiderID,PresentDate,WhetherConsume,ConsumeDate,InsiderName1,InsiderName2,Inf1,Inf2)");
			strSql.Append(" values (");
			strSql.Append("@AttachCardID,@InsiderID,@PresentDate,@WhetherConsume,@ConsumeDate,@InsiderName1,@InsiderName2,@Inf1,@Inf2)");
			SqlParameter[] parameters = {
					new SqlParameter("@AttachCardID", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@PresentDate", SqlDbType.DateTime),
					new SqlParameter("@WhetherConsume", SqlDbType.Bit,1),
					new SqlParameter("@ConsumeDate", SqlDbType.DateTime),
					new SqlParameter("@InsiderName1", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50)};
			parameters[0].Value = model.AttachCardID;
			parameters[1].Value = model.InsiderID;
			parameters[2].Value = model.PresentDate;
			parameters[3].Value = model.WhetherConsume;
			parameters[4].Value = model.ConsumeDate;
			parameters[5].Value = model.InsiderName1;
			parameters[6].Value = model.InsiderName2;
			parameters[7].Value = model.Inf1;
			parameters[8].Value = model.Inf2;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.InsiderAttachCard model)
		{
			// Overwrites every non-key column of the row whose AttachCardID equals
			// model.AttachCardID, so any model field left unset is written as it stands. The key
			// appears only in the where clause, so this method cannot change it.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update InsiderAttachCard set ");
			strSql.Append("InsiderID=@InsiderID,");
			strSql.Append("PresentDate=@PresentDate,");
			strSql.Append("WhetherConsume=@WhetherConsume,");
			strSql.Append("ConsumeDate=@ConsumeDate,");
			strSql.Append("InsiderName1=@InsiderName1,");
			strSql.Append("InsiderName2=@InsiderName2,");
			strSql.Append("Inf1=@Inf1,");
			strSql.Append("Inf2=@Inf2");
			strSql.Append(" where AttachCardID=@AttachCardID ");
			SqlParameter[] parameters = {
					new SqlParameter("@AttachCardID", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@PresentDate", SqlDbType.DateTime),
					new SqlParameter("@WhetherConsume", SqlDbType.Bit,1),
					new SqlParameter("@ConsumeDate", SqlDbType.DateTime),
					new SqlParameter("@InsiderName1", SqlDbType.VarChar,50),
					new SqlParameter("@InsiderName2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50)};
			parameters[0].Value = model.AttachCardID;
			parameters[1].Value = model.InsiderID;
			parameters[2].Value = model.PresentDate;
			parameters[3].Value = model.WhetherConsume;
			parameters[4].Value = model.ConsumeDate;
			parameters[5].Value = model.InsiderName1;
			parameters[6].Value = model.InsiderName2;
			parameters[7].Value = model.Inf1;
			parameters[8].Value = model.Inf2;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string AttachCardID)
		{
			// Removes the row with the given card ID; the method returns nothing, so the caller
			// gets no sign of whether a row matched.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete InsiderAttachCard ");
			strSql.Append(" where AttachCardID=@AttachCardID ");
			SqlParameter[] parameters = {
					new SqlParameter("@AttachCardID", SqlDbType.VarChar,50)			};
			parameters[0].Value = AttachCardID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.InsiderAttachCard GetModel(string AttachCardID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From InsiderAttachCard");
			strSql.Append(" where AttachCardID=@AttachCardID ");
			SqlParameter[] parameters = {
					new SqlParameter("@AttachCardID", SqlDbType.Char)			};
			parameters[0].Value = AttachCardID;

			MELSALIN.Model.InsiderAttachCard model=new MELSALIN.Model.InsiderAttachCard();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only the first returned row is mapped through GetModel(DataRow); when nothing
			// matches, the caller gets null rather than an empty model.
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
		/// 获得记录集
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			// Queries the ViewAttachCard view rather than the table, so results carry whatever the
			// view exposes.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM ViewAttachCard ");
			// strWhere must not be null, because Trim is called on it. An empty or whitespace-only
			// string leaves the query unfiltered. Any other text is appended as written after
			// "where", e.g. "InsiderID='A01'" yields "select *  FROM ViewAttachCard  where
			// InsiderID='A01'".
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<Model.InsiderAttachCard> GetList(string strWhere)
        {
            // Because these rows come from the view, the view must expose every column that
            // GetModel(DataRow) reads by name.
            DataSet dsOrders = GetDataSet(strWhere);
            return GetList(dsOrders);
        }

		/// <summary>
		/// 批量转换数据集
		/// </summary>
		private IList<Model.InsiderAttachCard> GetList(DataSet ds)
		{
            List<MELSALIN.Model.InsiderAttachCard> list = new List<MELSALIN.Model.InsiderAttachCard>();
            // A query that returns no rows yields an empty list, not null.
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                list.Add(GetModel(dr));
            }
            return list;
		}

        /// <summary>
        /// Copies each column by name through the Common.ConvertObject helpers: string, DateTime
        /// and bool conversions. If a column is missing from the row, the DataRow indexer throws
        /// ArgumentException, so the table and the view must both supply all nine names.
        /// </summary>
        private MELSALIN.Model.InsiderAttachCard GetModel(DataRow row)
        {
            MELSALIN.Model.InsiderAttachCard model = new MELSALIN.Model.InsiderAttachCard();
            model.AttachCardID = Common.ConvertObject.GetString(row["AttachCardID"]);
            model.InsiderID = Common.ConvertObject.GetString(row["InsiderID"]);
            model.PresentDate = Common.ConvertObject.GetDateTime(row["PresentDate"]);
            model.WhetherConsume = Common.ConvertObject.GetBool(row["WhetherConsume"]);
            model.ConsumeDate = Common.ConvertObject.GetDateTime(row["ConsumeDate"]);
            model.InsiderName1 = Common.ConvertObject.GetString(row["InsiderName1"]);
            model.InsiderName2 = Common.ConvertObject.GetString(row["InsiderName2"]);
            model.Inf1 = Common.ConvertObject.GetString(row["Inf1"]);
            model.Inf2 = Common.ConvertObject.GetString(row["Inf2"]);            
            return model;
        }
		#endregion  BasicMethod
	}
}
