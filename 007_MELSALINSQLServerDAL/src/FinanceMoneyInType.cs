/*
 * Reads and writes rows of the FinanceMoneyInType table, which holds three columns keyed by
 * TypeID. The public methods build parameterised SQL and hand it to DbHelperSQL. Lookups and
 * filtered lists both pass their rows to the private GetModel(DataRow), which copies the three
 * columns into a model. The class keeps no state between calls.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Model;
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:FinanceMoneyInType
	/// </summary>
	public class FinanceMoneyInType:IFinanceMoneyInType
	{
		/// <summary>
		/// The class holds no fields; each call builds everything it needs.
		/// </summary>
		public FinanceMoneyInType()
		{}
		#region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string TypeID)
        {
            StringBuilder strSql = new StringBuilder();
            // DbHelperSQL.Exists derives the boolean from this count of rows that have the given
            // TypeID.
            strSql.Append("select count(1) from FinanceMoneyInType");
            strSql.Append(" where TypeID=@TypeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@TypeID", SqlDbType.Char,17)			};
            parameters[0].Value = TypeID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.FinanceMoneyInType model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into FinanceMoneyInType(");
            // Column names and value placeholders are paired by position, TypeID with @TypeID and
            // so on, so both lists must change together.
            strSql.Append("TypeID,ShopID,MoneyInType)");
            strSql.Append(" values (");
            strSql.Append("@TypeID,@ShopID,@MoneyInType)");
            SqlParameter[] parameters = {
					new SqlParameter("@TypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyInType", SqlDbType.VarChar,50)};
            // Indexes 0 to 2 follow the declaration order of the array above, not the order of the
            // SQL text.
            parameters[0].Value = model.TypeID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.MoneyInType;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.FinanceMoneyInType model)
        {
            StringBuilder strSql = new StringBuilder();
            // ShopID and MoneyInType are both overwritten on every update; TypeID cannot be
            // changed here because it only selects the row.
            strSql.Append("update FinanceMoneyInType set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("MoneyInType=@MoneyInType");
            strSql.Append(" where TypeID=@TypeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@TypeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@MoneyInType", SqlDbType.VarChar,50)};
            parameters[0].Value = model.TypeID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.MoneyInType;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string TypeID)
        {
            
            StringBuilder strSql = new StringBuilder();
            // Only the row with a matching TypeID is removed; if no row matches, the table is
            // unchanged.
            strSql.Append("delete FinanceMoneyInType ");
            strSql.Append(" where TypeID=@TypeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@TypeID", SqlDbType.Char,17)			};
            parameters[0].Value = TypeID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.FinanceMoneyInType GetModel(string TypeID)
        {
            
            StringBuilder strSql = new StringBuilder();
            // The lookup returns every column, and the private GetModel(DataRow) below reads them
            // by name.
            strSql.Append("select * From FinanceMoneyInType");
            strSql.Append(" where TypeID=@TypeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@TypeID", SqlDbType.Char)			};
            parameters[0].Value = TypeID;
            MELSALIN.Model.FinanceMoneyInType model = new MELSALIN.Model.FinanceMoneyInType();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // The first row found is mapped; an empty result yields null.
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
        /// Callers receive the DataSet as it comes back from DbHelperSQL; GetList builds its models
        /// from the same call.
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM FinanceMoneyInType ");
            // An empty or blank filter returns every money-in type; a null filter throws at Trim
            // before any query runs.
            if (strWhere.Trim() != "")
            {
                // strWhere must be a complete SQL condition such as "ShopID='S1'", because it is
                // appended to the query unchanged.
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }
        
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceMoneyInType> GetList(string strWhere)
        {
            // The string overload runs the query and then passes the DataSet to the private
            // overload, which is chosen by argument type.
            return GetList(GetDataSet(strWhere));
        }
        /// <summary>
        /// The first table is read in row order, one model per row; no rows gives an empty list.
        /// </summary>
        private IList<MELSALIN.Model.FinanceMoneyInType> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.FinanceMoneyInType> modelList = new List<Model.FinanceMoneyInType>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                modelList.Add(GetModel(row));
            }
            return modelList;
        }
        #endregion  BasicMethod

        /// <summary>
        /// A missing column makes the row indexer throw; ConvertObject controls how a DBNull is
        /// turned into a string.
        /// </summary>
        private MELSALIN.Model.FinanceMoneyInType GetModel(DataRow row)
        {
            MELSALIN.Model.FinanceMoneyInType model = new MELSALIN.Model.FinanceMoneyInType();
            model.TypeID=ConvertObject.GetString(row["TypeID"]);
            model.ShopID=ConvertObject.GetString(row["ShopID"]);
            model.MoneyInType=ConvertObject.GetString(row["MoneyInType"]);
            return model;
        }
    }
}
