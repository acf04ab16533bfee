/*
 * Reads and writes rows of the Remind table in SQL Server for the IRemind contract, building each
 * statement in a StringBuilder and handing it with typed SqlParameter arrays to DbHelperSQL.
 * Exists, Update, Delete and the single-row GetModel all key on ID, while Add also prunes old rows
 * after each insert. Reads flow from GetList through GetDataSet to the private GetList, which
 * turns every row of the first result table into a model via GetModel(DataRow). The class keeps no
 * fields, so its methods can be called in any order.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Common;

namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 提醒表
	/// </summary>
	public class Remind:IRemind
	{
		public Remind()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// Counts rows with the given ID and lets DbHelperSQL.Exists turn that count into the
			// boolean result; ID is sent as a fixed-length 17-character value.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from Remind");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.Remind model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into Remind(");
			strSql.Append("ID,ShopID,CustomerID,WhetherInsider,RemindDate,RemindTypeID,OrderID,OrderTypeID,ManName,WomanName,Phone)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ShopID,@CustomerID,@WhetherInsider,@RemindDate,@RemindTypeID,@OrderID,@OrderTypeID,@ManName,@WomanName,@Phone)");
			// Placeholders are bound by name, but values below are assigned by array index, so
			// this array order and the assignments that follow must change together when a column
			// is added or moved.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherInsider", SqlDbType.Bit,1),
					new SqlParameter("@RemindDate", SqlDbType.DateTime),
					new SqlParameter("@RemindTypeID", SqlDbType.Int,4),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderTypeID", SqlDbType.Int,4),
					new SqlParameter("@ManName", SqlDbType.VarChar,50),
					new SqlParameter("@WomanName", SqlDbType.VarChar,50),
					new SqlParameter("@Phone", SqlDbType.VarChar,100)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.CustomerID;
			parameters[3].Value = model.WhetherInsider;
			parameters[4].Value = model.RemindDate;
			parameters[5].Value = model.RemindTypeID;
			parameters[6].Value = model.OrderID;
			parameters[7].Value = model.OrderTypeID;
			parameters[8].Value = model.ManName;
			parameters[9].Value = model.WomanName;
			parameters[10].Value = model.Phone;
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);

            // A second, separate statement then deletes every reminder whose RemindDate is more
            // than ten days in the past, because GetDate() - 10 subtracts ten days from the
            // server's current date and time. If the server clock reads 09:00, a row dated ten
            // days earlier at 08:00 is deleted and one at 10:00 is kept. Pruning happens only when
            // Add runs, and a row just inserted with a date that old is removed at once.
            strSql = new StringBuilder();
            strSql.Append("delete Remind ");
            strSql.Append(" where (RemindDate < GetDate() -10) ");
            DbHelperSQL.ExecuteSql(strSql.ToString());


		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.Remind model)
		{
			// Overwrites every non-key column of the row whose ID matches. ID is used only in the
			// WHERE clause, so this method cannot change it, and a model whose ID has no row
			// updates nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update Remind set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("CustomerID=@CustomerID,");
			strSql.Append("WhetherInsider=@WhetherInsider,");
			strSql.Append("RemindDate=@RemindDate,");
			strSql.Append("RemindTypeID=@RemindTypeID,");
			strSql.Append("OrderID=@OrderID,");
			strSql.Append("OrderTypeID=@OrderTypeID,");
			strSql.Append("ManName=@ManName,");
			strSql.Append("WomanName=@WomanName,");
			strSql.Append("Phone=@Phone");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherInsider", SqlDbType.Bit,1),
					new SqlParameter("@RemindDate", SqlDbType.DateTime),
					new SqlParameter("@RemindTypeID", SqlDbType.Int,4),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderTypeID", SqlDbType.Int,4),
					new SqlParameter("@ManName", SqlDbType.VarChar,50),
					new SqlParameter("@WomanName", SqlDbType.VarChar,50),
					new SqlParameter("@Phone", SqlDbType.VarChar,100)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.CustomerID;
			parameters[3].Value = model.WhetherInsider;
			parameters[4].Value = model.RemindDate;
			parameters[5].Value = model.RemindTypeID;
			parameters[6].Value = model.OrderID;
			parameters[7].Value = model.OrderTypeID;
			parameters[8].Value = model.ManName;
			parameters[9].Value = model.WomanName;
			parameters[10].Value = model.Phone;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			
			// Deletes only the row with this ID; an ID with no matching row simply removes
			// nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete Remind ");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Remind GetModel(string ID)
        {

            // Selects by ID and maps only the first returned row, so a caller gets null, not an
            // empty model, when no row matches.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From Remind");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
            parameters[0].Value = ID;

            MELSALIN.Model.Remind model = new MELSALIN.Model.Remind();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            if (ds.Tables[0].Rows.Count > 0)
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
            // strWhere is appended verbatim as SQL text after " where ", so it must be a complete
            // condition. For example, "ShopID='S1'" gives select * FROM Remind where ShopID='S1'.
            // An empty or blank string returns every row, and a null one throws at Trim.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM Remind ");
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.Remind> GetList(string strWhere)
        {
            // Uses the same filter rules as GetDataSet but returns models instead of a DataSet.
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 取得数据表
        /// </summary>
        private IList<MELSALIN.Model.Remind> GetList(DataSet ds)
        {
            // Builds one model per row of the first table, in the order returned; an empty result
            // gives an empty list, never null.
            List<MELSALIN.Model.Remind> modelList = new List<MELSALIN.Model.Remind>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                MELSALIN.Model.Remind model = GetModel(dr);
                modelList.Add(model);
            }
            return modelList;
        }

        /// <summary>
        /// 根据映射视图模型实体对象
        /// </summary>
        /// <param name="row"></param>
        /// <returns></returns>
        private MELSALIN.Model.Remind GetModel(DataRow row)
        {
            // Copies each of the eleven columns by name through ConvertObject into the matching
            // property. select * on Remind supplies them, but any name missing from the row makes
            // the DataRow indexer throw.
            MELSALIN.Model.Remind model = new MELSALIN.Model.Remind();
            model.ID = ConvertObject.GetString(row["ID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.CustomerID = ConvertObject.GetString(row["CustomerID"]);
            model.WhetherInsider = ConvertObject.GetBool(row["WhetherInsider"]);
            model.RemindDate = ConvertObject.GetDateTime(row["RemindDate"]);
            model.RemindTypeID = ConvertObject.GetInt(row["RemindTypeID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.OrderTypeID = ConvertObject.GetInt(row["OrderTypeID"]);
            model.ManName = ConvertObject.GetString(row["ManName"]);
            model.WomanName = ConvertObject.GetString(row["WomanName"]);
            model.Phone = ConvertObject.GetString(row["Phone"]);
            return model;
        }
		#endregion  BasicMethod
	}
}
