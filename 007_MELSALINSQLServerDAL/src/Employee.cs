/*
 * Reads and writes rows of the Employee table on SQL Server, keyed by EmployeeID, and turns them
 * into MELSALIN.Model.Employee objects. Each public method builds its SQL in a StringBuilder and
 * passes it to the static DbHelperSQL helper. Exists, Add, Update, Delete and GetModel(string)
 * send their values as named SqlParameters. GetDataSet instead appends caller-written filter text
 * after WHERE. Reads go from GetList(string) to GetDataSet, then to the private GetList(DataSet),
 * which calls the private GetModel(DataRow) for each row; GetModel(string) uses the same row
 * mapper for a single record.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;//Please add references
using MELSALIN.Common;
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Employee
	/// </summary>
	public class Employee:IEmployee
	{
        /// <summary>
        /// The class has no fields, so an instance keeps nothing between calls, and its methods can
        /// be called in any order.
        /// </summary>
        public Employee()
		{}
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string EmployeeID)
        {
            StringBuilder strSql = new StringBuilder();
            // count(1) returns one row that holds the number of matching rows, and
            // DbHelperSQL.Exists turns that query result into the bool returned here.
            strSql.Append("select count(1) from Employee");
            strSql.Append(" where EmployeeID=@EmployeeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@EmployeeID", SqlDbType.Char,50)			};
            parameters[0].Value = EmployeeID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.Employee model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into Employee(");
            // INSERT pairs the column list with the values list by position, so both lists must
            // keep the same order. The parameters themselves are bound by their @ names.
            strSql.Append("EmployeeID,ShopID,WorkerID,EmployeeName,IDCardSn,HeadshipName,Phone,BasicWage,Remark,Inf1,Inf2,Inf3)");
            strSql.Append(" values (");
            strSql.Append("@EmployeeID,@ShopID,@WorkerID,@EmployeeName,@IDCardSn,@HeadshipName,@Phone,@BasicWage,@Remark,@Inf1,@Inf2,@Inf3)");
            // The assignments below address parameters by index, so position in this array
            // matters. For example, parameters[7] is @BasicWage and receives model.BasicWage.
            // Inserting a new parameter in the middle shifts every later index.
            SqlParameter[] parameters = {
					new SqlParameter("@EmployeeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WorkerID", SqlDbType.VarChar,50),
					new SqlParameter("@EmployeeName", SqlDbType.VarChar,50),
					new SqlParameter("@IDCardSn", SqlDbType.VarChar,50),
					new SqlParameter("@HeadshipName", SqlDbType.VarChar,100),
					new SqlParameter("@Phone", SqlDbType.VarChar,50),
					new SqlParameter("@BasicWage", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50)};
            parameters[0].Value = model.EmployeeID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.WorkerID;
            parameters[3].Value = model.EmployeeName;
            parameters[4].Value = model.IDCardSn;
            parameters[5].Value = model.HeadshipName;
            parameters[6].Value = model.Phone;
            parameters[7].Value = model.BasicWage;
            parameters[8].Value = model.Remark;
            parameters[9].Value = model.Inf1;
            parameters[10].Value = model.Inf2;
            parameters[11].Value = model.Inf3;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Employee model)
        {
            StringBuilder strSql = new StringBuilder();
            // Every column except the key is overwritten from the model, so a model property left
            // unset replaces whatever was stored.
            strSql.Append("update Employee set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("WorkerID=@WorkerID,");
            strSql.Append("EmployeeName=@EmployeeName,");
            strSql.Append("IDCardSn=@IDCardSn,");
            strSql.Append("HeadshipName=@HeadshipName,");
            strSql.Append("Phone=@Phone,");
            strSql.Append("BasicWage=@BasicWage,");
            strSql.Append("Remark=@Remark,");
            strSql.Append("Inf1=@Inf1,");
            strSql.Append("Inf2=@Inf2,");
            strSql.Append("Inf3=@Inf3");
            // EmployeeID is used only to pick the row. If no row matches, the statement affects
            // zero rows and this method gives no sign of it.
            strSql.Append(" where EmployeeID=@EmployeeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@EmployeeID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WorkerID", SqlDbType.VarChar,50),
					new SqlParameter("@EmployeeName", SqlDbType.VarChar,50),
					new SqlParameter("@IDCardSn", SqlDbType.VarChar,50),
					new SqlParameter("@HeadshipName", SqlDbType.VarChar,100),
					new SqlParameter("@Phone", SqlDbType.VarChar,50),
					new SqlParameter("@BasicWage", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50)};
            // This is the same index-to-name layout as in Add. Index 0 is the key used in WHERE,
            // and indexes 1 to 11 feed the SET list above.
            parameters[0].Value = model.EmployeeID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.WorkerID;
            parameters[3].Value = model.EmployeeName;
            parameters[4].Value = model.IDCardSn;
            parameters[5].Value = model.HeadshipName;
            parameters[6].Value = model.Phone;
            parameters[7].Value = model.BasicWage;
            parameters[8].Value = model.Remark;
            parameters[9].Value = model.Inf1;
            parameters[10].Value = model.Inf2;
            parameters[11].Value = model.Inf3;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string EmployeeID)
        {

            StringBuilder strSql = new StringBuilder();
            // In T-SQL, "delete Employee" is shorthand for DELETE FROM Employee. It removes every
            // row whose EmployeeID matches.
            strSql.Append("delete Employee ");
            strSql.Append(" where EmployeeID=@EmployeeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@EmployeeID", SqlDbType.Char,50)			};
            parameters[0].Value = EmployeeID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Employee GetModel(string EmployeeID)
        {

            StringBuilder strSql = new StringBuilder();
            // All columns are selected because GetModel(DataRow) indexes each column by name. A
            // column absent from the result would make that row[...] lookup throw.
            strSql.Append("select * From Employee");
            strSql.Append(" where EmployeeID=@EmployeeID ");
            SqlParameter[] parameters = {
					new SqlParameter("@EmployeeID", SqlDbType.Char)			};
            parameters[0].Value = EmployeeID;

            MELSALIN.Model.Employee model = new MELSALIN.Model.Employee();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first returned row is mapped. An empty result gives null rather than an
            // empty model, so callers must check for null.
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
            StringBuilder strSql = new StringBuilder();
            // strWhere is placed verbatim after WHERE. For example, "ShopID='S1'" produces select
            // * FROM Employee where ShopID='S1'. It must not be null, because Trim() is called on
            // it.
            strSql.Append("select * ");
            strSql.Append(" FROM Employee ");
            // An empty or whitespace-only filter adds no WHERE clause, so the whole table is
            // returned.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        ///得到一个对象列表
        /// </summary>
        public IList<MELSALIN.Model.Employee> GetList(string strWhere)
        {
            // The filter goes first to GetDataSet for the rows, then to the private overload,
            // which builds one model per row.
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 构建对象列表
        /// </summary>
        /// <param name="ds"></param>
        /// <returns></returns>
        private IList<MELSALIN.Model.Employee> GetList(DataSet ds)
        {
            // When the first table has no rows, the result is an empty list, never null. The list
            // keeps the row order of the DataSet.
            List<MELSALIN.Model.Employee> EmployeeList = new List<MELSALIN.Model.Employee>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                EmployeeList.Add(GetModel(row));
            }

            return EmployeeList;
        }

        /// <summary>
        /// 构建对象实体
        /// </summary>
        /// <param name="row"></param>
        /// <returns></returns>
        private MELSALIN.Model.Employee GetModel(DataRow row)
        {
            MELSALIN.Model.Employee model = new MELSALIN.Model.Employee();
            // Every column name read here must exist in the row. ConvertObject converts each value
            // to the model's type, and BasicWage is read as a decimal to match the Money parameter
            // used when writing.
            model.EmployeeID = ConvertObject.GetString(row["EmployeeID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.WorkerID = ConvertObject.GetString(row["WorkerID"]);
            model.EmployeeName = ConvertObject.GetString(row["EmployeeName"]);
            model.IDCardSn = ConvertObject.GetString(row["IDCardSn"]);
            model.HeadshipName = ConvertObject.GetString(row["HeadshipName"]);
            model.Phone = ConvertObject.GetString(row["Phone"]);
            model.BasicWage = ConvertObject.GetDecimal(row["BasicWage"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            model.Inf1 = ConvertObject.GetString(row["Inf1"]);
            model.Inf2 = ConvertObject.GetString(row["Inf2"]);
            model.Inf3 = ConvertObject.GetString(row["Inf3"]);

            return model;
        }

        #endregion  BasicMethod
	}
}
