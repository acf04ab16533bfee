/*
 * Reads and writes InsiderPresent records in SQL Server, keyed by a 17-character PresentID. Each
 * record carries a shop, a customer, a present name, an integer amount, a date, DealMan,
 * MarkBillMan, a cause, a remark, Inf1 and the WhetherInsider bit. Single-record calls build
 * parameterized SQL and pass it to DbHelperSQL. Filtered reads go through GetDataSet, and GetList
 * converts each returned row with the private GetModel(DataRow). Twelve columns appear in the
 * insert, and eleven in the update plus the key. They must stay matched to the parameter arrays
 * and to the mapper. The class holds no state.
 */
using System;
using System.Data; 
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;//Please add references
using MELSALIN.Common;

namespace MELSALIN.SQLServerDAL
{
    /// <summary>
    /// 数据访问类:InsiderPresent
    /// </summary>
    public class InsiderPresent:IInsiderPresent
    {
        public InsiderPresent()
        {}
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string PresentID)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select count(1) from InsiderPresent");
            strSql.Append(" where PresentID=@PresentID ");
            // PresentID is declared as Char(17) here, matching Add, Update and Delete.
            SqlParameter[] parameters = {
					new SqlParameter("@PresentID", SqlDbType.Char,17)			};
            parameters[0].Value = PresentID;

            // The count(1) result goes to DbHelperSQL.Exists, which turns it into true or false.
            return DbHelperSQL.Exists(strSql.ToString(),parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderPresent model)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("insert into InsiderPresent(");
            // Twelve columns are written. They line up one-to-one with the VALUES list and with
            // the parameter array below.
            strSql.Append("PresentID,ShopID,CustomerID,PresentName,PresentAmount,PresentDate,DealMan,MarkBillMan,PresentCause,Remark,Inf1,WhetherInsider)");
            strSql.Append(" values (");
            strSql.Append("@PresentID,@ShopID,@CustomerID,@PresentName,@PresentAmount,@PresentDate,@DealMan,@MarkBillMan,@PresentCause,@Remark,@Inf1,@WhetherInsider)");
            // Three types differ from plain text: PresentAmount is Int, Inf1 is a fixed Char(10),
            // and WhetherInsider is Bit. PresentCause and Remark allow 100 characters; the other
            // text fields allow 50.
            SqlParameter[] parameters = {
					new SqlParameter("@PresentID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50),
					new SqlParameter("@PresentName", SqlDbType.VarChar,50),
					new SqlParameter("@PresentAmount", SqlDbType.Int,4),
					new SqlParameter("@PresentDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@MarkBillMan", SqlDbType.VarChar,50),
					new SqlParameter("@PresentCause", SqlDbType.VarChar,100),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf1", SqlDbType.Char,10),
					new SqlParameter("@WhetherInsider", SqlDbType.Bit)};
            // Indices follow the array above, with PresentID first and WhetherInsider last at
            // index 11.
            parameters[0].Value = model.PresentID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.CustomerID;
            parameters[3].Value = model.PresentName;
            // PresentAmount comes from the model as a whole number; GetInt converts it on the way
            // back.
            parameters[4].Value = model.PresentAmount;
            parameters[5].Value = model.PresentDate;
            parameters[6].Value = model.DealMan;
            parameters[7].Value = model.MarkBillMan;
            parameters[8].Value = model.PresentCause;
            parameters[9].Value = model.Remark;
            parameters[10].Value = model.Inf1;
            // The WhetherInsider bit is written last here, although the row mapper reads it
            // fourth. The mapper reads by name, so the two orders need not agree.
            parameters[11].Value = model.WhetherInsider;

            // The key is taken from the model, so callers must assign a unique PresentID before
            // calling Add.
            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderPresent model)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("update InsiderPresent set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("CustomerID=@CustomerID,");
            strSql.Append("PresentName=@PresentName,");
            strSql.Append("PresentAmount=@PresentAmount,");
            strSql.Append("PresentDate=@PresentDate,");
            strSql.Append("DealMan=@DealMan,");
            strSql.Append("MarkBillMan=@MarkBillMan,");
            strSql.Append("PresentCause=@PresentCause,");
            strSql.Append("Remark=@Remark,");
            strSql.Append("Inf1=@Inf1,");
            strSql.Append("WhetherInsider=@WhetherInsider");
            strSql.Append(" where PresentID=@PresentID ");
            // In this array @PresentID is last, at index 11, and the eleven SET parameters fill
            // indices 0 to 10. The index assignments below are tied to this order and not to
            // Add's.
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50),
					new SqlParameter("@PresentName", SqlDbType.VarChar,50),
					new SqlParameter("@PresentAmount", SqlDbType.Int,4),
					new SqlParameter("@PresentDate", SqlDbType.DateTime),
					new SqlParameter("@DealMan", SqlDbType.VarChar,50),
					new SqlParameter("@MarkBillMan", SqlDbType.VarChar,50),
					new SqlParameter("@PresentCause", SqlDbType.VarChar,100),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf1", SqlDbType.Char,10),
					new SqlParameter("@WhetherInsider", SqlDbType.Bit),
					new SqlParameter("@PresentID", SqlDbType.Char,17)};
            parameters[0].Value = model.ShopID;
            parameters[1].Value = model.CustomerID;
            parameters[2].Value = model.PresentName;
            parameters[3].Value = model.PresentAmount;
            parameters[4].Value = model.PresentDate;
            parameters[5].Value = model.DealMan;
            parameters[6].Value = model.MarkBillMan;
            parameters[7].Value = model.PresentCause;
            parameters[8].Value = model.Remark;
            parameters[9].Value = model.Inf1;
            // WhetherInsider at index 10 is the final SET value, just before the key.
            parameters[10].Value = model.WhetherInsider;
            // The key only selects the row. Because it is absent from SET, Update never changes
            // PresentID.
            parameters[11].Value = model.PresentID;

            // An unknown PresentID updates no row, and the void result does not report this.
            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string PresentID)
        {
            StringBuilder strSql=new StringBuilder();
            // This delete uses T-SQL's optional-FROM syntax and targets only the row whose
            // PresentID matches.
            strSql.Append("delete InsiderPresent ");
            strSql.Append(" where PresentID=@PresentID ");
            SqlParameter[] parameters = {
					new SqlParameter("@PresentID", SqlDbType.Char,17)			};
            parameters[0].Value = PresentID;

            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.InsiderPresent GetModel(string PresentID)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * From InsiderPresent");
            strSql.Append(" where PresentID=@PresentID ");
            SqlParameter[] parameters = {
					new SqlParameter("@PresentID", SqlDbType.Char)			};
            parameters[0].Value = PresentID;

            MELSALIN.Model.InsiderPresent model=new MELSALIN.Model.InsiderPresent();
            // Only the first table of the returned DataSet is examined.
            DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
            // The first matching row is mapped. No match returns null, which callers must handle.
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
            strSql.Append(" FROM InsiderPresent ");
            // A null strWhere throws at Trim. An empty or blank string lists the whole table. Any
            // other string is placed after " where " unchanged, e.g. "CustomerID='C1'" lists that
            // customer's presents.
            if(strWhere.Trim()!="")
            {
                strSql.Append(" where "+strWhere);
            }
            // No SqlParameter accompanies this query, so the condition must carry its own literal
            // values.
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// Filters with the same rules as GetDataSet and returns typed models. An empty match gives
        /// an empty list.
        /// </summary>
        public IList<MELSALIN.Model.InsiderPresent> GetList(string strWhere)
        {
            DataSet ds = GetDataSet(strWhere);
            return GetList(ds);
        }

        #endregion
        /// <summary>
        /// Each row of the first table becomes one model, in the order the database returned the
        /// rows.
        /// </summary>
        private IList<MELSALIN.Model.InsiderPresent> GetList(DataSet ds)
        {
            List<MELSALIN.Model.InsiderPresent> modelList = new List<MELSALIN.Model.InsiderPresent>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                modelList.Add(GetModel(row));
            }
            return modelList;
        }

        /// <summary>
        /// Columns are read by name, so all twelve must be present in the select * result. The
        /// conversion of DBNull and of types is left to ConvertObject.
        /// </summary>
        private MELSALIN.Model.InsiderPresent GetModel(DataRow row)
        {
            MELSALIN.Model.InsiderPresent model = new MELSALIN.Model.InsiderPresent();
            model.PresentID= ConvertObject.GetString(row["PresentID"]);
            model.ShopID= ConvertObject.GetString(row["ShopID"]);
            model.CustomerID= ConvertObject.GetString(row["CustomerID"]);
            // WhetherInsider is read as a bool through GetBool, matching the Bit parameter used on
            // write.
            model.WhetherInsider= ConvertObject.GetBool(row["WhetherInsider"]);
            model.PresentName= ConvertObject.GetString(row["PresentName"]);
            model.PresentAmount= ConvertObject.GetInt(row["PresentAmount"]);
            model.PresentDate= ConvertObject.GetDateTime(row["PresentDate"]);
            model.DealMan= ConvertObject.GetString(row["DealMan"]);
            model.MarkBillMan= ConvertObject.GetString(row["MarkBillMan"]);
            model.PresentCause= ConvertObject.GetString(row["PresentCause"]);
            model.Remark= ConvertObject.GetString(row["Remark"]);
            // Inf1 is stored as Char(10), and it is read back through GetString like the other
            // text fields.
            model.Inf1= ConvertObject.GetString(row["Inf1"]);
            return model;
        }

    }
}
