/*
 * Reads and writes rows of the SuiteWare table, where each row links a ware (WareID) to a suite
 * (SuiteID) with an amount, a one-character class and a long AblumInf text. Inserts, updates and
 * single lookups use the row ID, while Delete clears every row of a suite by SuiteID. Each method
 * sends parameterised SQL through DbHelperSQL. Reads funnel into the private GetModel(DataRow),
 * which copies each column by name through ConvertObject.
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
	/// 数据访问类:SuiteWare
	/// </summary>
	public class SuiteWare:ISuiteWare
	{
		/// <summary>
		/// The class has no fields, so there is nothing to initialise and no order in which methods
		/// must be called.
		/// </summary>
		public SuiteWare()
		{}
		#region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            // The count of rows with this ID is what DbHelperSQL.Exists turns into the returned
            // boolean.
            strSql.Append("select count(1) from SuiteWare");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
            parameters[0].Value = ID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SuiteWare model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into SuiteWare(");
            // Nine columns are paired by position with nine placeholders; keep both lists and the
            // parameter array in step.
            strSql.Append("ID,WareID,SuiteID,WareName,WareSpec,WareAmount,SuiteWareClass,Remark,AblumInf)");
            strSql.Append(" values (");
            strSql.Append("@ID,@WareID,@SuiteID,@WareName,@WareSpec,@WareAmount,@SuiteWareClass,@Remark,@AblumInf)");
            // SuiteWareClass is declared as a single char and AblumInf as varchar of up to 8000,
            // the largest declared size in this class.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@SuiteID", SqlDbType.Char,17),
					new SqlParameter("@WareName", SqlDbType.Char,50),
					new SqlParameter("@WareSpec", SqlDbType.VarChar,50),
					new SqlParameter("@WareAmount", SqlDbType.Int,4),
					new SqlParameter("@SuiteWareClass", SqlDbType.Char,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
					new SqlParameter("@AblumInf", SqlDbType.VarChar,8000)};
            // The indexes follow the parameter declarations; index 1 is WareID and index 2 is
            // SuiteID, and swapping them would link the ware and suite the wrong way round.
            parameters[0].Value = model.ID;
            parameters[1].Value = model.WareID;
            parameters[2].Value = model.SuiteID;
            parameters[3].Value = model.WareName;
            parameters[4].Value = model.WareSpec;
            parameters[5].Value = model.WareAmount;
            parameters[6].Value = model.SuiteWareClass;
            parameters[7].Value = model.Remark;
            parameters[8].Value = model.AblumInf;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteWare model)
        {
            StringBuilder strSql = new StringBuilder();
            // Every column other than ID is overwritten, including the long AblumInf text, so the
            // model must carry its current value to keep it.
            strSql.Append("update SuiteWare set ");
            strSql.Append("WareID=@WareID,");
            strSql.Append("SuiteID=@SuiteID,");
            strSql.Append("WareName=@WareName,");
            strSql.Append("WareSpec=@WareSpec,");
            strSql.Append("WareAmount=@WareAmount,");
            strSql.Append("SuiteWareClass=@SuiteWareClass,");
            strSql.Append("Remark=@Remark,");
            strSql.Append("AblumInf=@AblumInf");
            // An ID that matches no row updates nothing.
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@SuiteID", SqlDbType.Char,17),
					new SqlParameter("@WareName", SqlDbType.Char,50),
					new SqlParameter("@WareSpec", SqlDbType.VarChar,50),
					new SqlParameter("@WareAmount", SqlDbType.Int,4),
					new SqlParameter("@SuiteWareClass", SqlDbType.Char,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
					new SqlParameter("@AblumInf", SqlDbType.VarChar,8000)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.WareID;
            parameters[2].Value = model.SuiteID;
            parameters[3].Value = model.WareName;
            parameters[4].Value = model.WareSpec;
            parameters[5].Value = model.WareAmount;
            parameters[6].Value = model.SuiteWareClass;
            parameters[7].Value = model.Remark;
            parameters[8].Value = model.AblumInf;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string SuiteID)
        {
            
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete SuiteWare ");
            // The filter is SuiteID, so one call removes every ware row of that suite; a suite
            // with four wares loses all four rows.
            strSql.Append(" where SuiteID=@SuiteID ");
            SqlParameter[] parameters = {
					new SqlParameter("@SuiteID", SqlDbType.Char,17)			};
            parameters[0].Value = SuiteID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteWare GetModel(string ID)
        {
            
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From SuiteWare");
            strSql.Append(" where ID=@ID ");
            // This lookup gives its key a fixed size of 17, matching the ID declared in Add and
            // Update.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
            parameters[0].Value = ID;
            MELSALIN.Model.SuiteWare model = new MELSALIN.Model.SuiteWare();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // The first matching row becomes the model; no match gives null.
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
        /// Returns the query result untouched for callers that bind the DataSet; GetList turns the
        /// same result into models.
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM SuiteWare ");
            // With blank text every suite row is returned; a null filter throws at Trim.
            if (strWhere.Trim() != "")
            {
                // The condition is appended unchanged, so a filter such as "SuiteID='A1'" must be
                // valid SQL with its value quoted.
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }
        
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteWare> GetList(string strWhere)
        {
            // The string argument selects this overload, and the DataSet it produces selects the
            // private one.
            return GetList(GetDataSet(strWhere));
        }
        /// <summary>
        /// One model per row in the order returned; no rows gives an empty list.
        /// </summary>
        private IList<MELSALIN.Model.SuiteWare> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.SuiteWare> modelList = new List<Model.SuiteWare>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                modelList.Add(GetModel(row));
            }
            return modelList;
        }
        #endregion  BasicMethod

        /// <summary>
        /// Columns are read by name, so the order of these assignments does not matter, but each
        /// column must exist in the result.
        /// </summary>
        private MELSALIN.Model.SuiteWare GetModel(DataRow row)
        {
            MELSALIN.Model.SuiteWare model = new MELSALIN.Model.SuiteWare();
            model.ID=ConvertObject.GetString(row["ID"]);
            model.SuiteID=ConvertObject.GetString(row["SuiteID"]);
            model.WareID=ConvertObject.GetString(row["WareID"]);
            model.WareName=ConvertObject.GetString(row["WareName"]);
            model.WareSpec=ConvertObject.GetString(row["WareSpec"]);
            model.WareAmount=ConvertObject.GetInt(row["WareAmount"]);
            // SuiteWareClass comes back as a string even though it is sent as a single char.
            model.SuiteWareClass=ConvertObject.GetString(row["SuiteWareClass"]);
            model.Remark=ConvertObject.GetString(row["Remark"]);
            model.AblumInf=ConvertObject.GetString(row["AblumInf"]);
            return model;
        }
    }
}
