/*
 * Maps rows of the Customer table to MELSALIN.Model.Customer objects and back, implementing
 * ICustomer on top of DbHelperSQL. The single-record methods (Exists, Add, Update, Delete,
 * GetModel) each build a parameterized statement keyed on CustomerID and pass it to DbHelperSQL.
 * The list methods run a select with a filter supplied by the caller and turn every row of the
 * first result table into a model through the private GetModel(DataRow). Delete first queries
 * three other tables and refuses to remove a customer still referenced there. The class keeps no
 * fields, so each call stands alone and calls can come in any order.
 */
using System.Data.SqlClient;
using System.Text;
using System.Data;
using System;
using System.Collections.Generic;
using MELSALIN.DBUtility;
using MELSALIN.Common;

namespace MELSALIN.SQLServerDAL
{
    /// <summary>
    /// 数据访问类:Customer
    /// </summary>
    public class Customer : MELSALIN.IDAL.ICustomer
    {
        public Customer()
        { }

        #region  ICustomer成员

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string CustomerID)
        {
            // Counts rows with the given CustomerID and returns whatever DbHelperSQL.Exists
            // reports for that count query.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from Customer");
            strSql.Append(" where CustomerID=@CustomerID ");
            SqlParameter[] parameters = {
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50)			};
            parameters[0].Value = CustomerID;
            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.Customer model)
        {
            // Inserts one row carrying all 31 columns from the model. The column list, the
            // placeholders and the parameter array must stay in step, because each placeholder is
            // matched by name to one SqlParameter.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into Customer(");
            strSql.Append("CustomerID,ShopID,BookDate,ComeSource,AreaName,FamilyAddress,MarryDate,ManName,ManQQ,ManPhone,ManMSN,ManBirthday,ManEmail,WomanName,WomanQQ,WomanPhone,WomanMSN,WomanBirthday,WomanEmail,SavePath,CommendMan,SumConsumeTime,SumConsumeMoney,Remark,RemindWhether,RemindYear,RemindStart,Inf1,Inf2,Inf3,Inf4)");
            strSql.Append(" values (");
            strSql.Append("@CustomerID,@ShopID,@BookDate,@ComeSource,@AreaName,@FamilyAddress,@MarryDate,@ManName,@ManQQ,@ManPhone,@ManMSN,@ManBirthday,@ManEmail,@WomanName,@WomanQQ,@WomanPhone,@WomanMSN,@WomanBirthday,@WomanEmail,@SavePath,@CommendMan,@SumConsumeTime,@SumConsumeMoney,@Remark,@RemindWhether,@RemindYear,@RemindStart,@Inf1,@Inf2,@Inf3,@Inf4)");
            // The declared types fix how each value is sent. MarryDate and both birthdays travel
            // as VarChar(50) text, while BookDate and RemindStart are DateTime, SumConsumeMoney is
            // Money and RemindWhether is Bit. Inf1 to Inf4 are declared with a size of one
            // character.
            SqlParameter[] parameters = {
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@BookDate", SqlDbType.DateTime,8),
					new SqlParameter("@ComeSource", SqlDbType.VarChar,50),
					new SqlParameter("@AreaName", SqlDbType.VarChar,50),
					new SqlParameter("@FamilyAddress", SqlDbType.VarChar,100),
					new SqlParameter("@MarryDate", SqlDbType.VarChar,50),
					new SqlParameter("@ManName", SqlDbType.VarChar,50),
					new SqlParameter("@ManQQ", SqlDbType.VarChar,50),
					new SqlParameter("@ManPhone", SqlDbType.VarChar,50),
					new SqlParameter("@ManMSN", SqlDbType.VarChar,50),
					new SqlParameter("@ManBirthday", SqlDbType.VarChar,50),
					new SqlParameter("@ManEmail", SqlDbType.VarChar,50),
					new SqlParameter("@WomanName", SqlDbType.VarChar,50),
					new SqlParameter("@WomanQQ", SqlDbType.VarChar,50),
					new SqlParameter("@WomanPhone", SqlDbType.VarChar,50),
					new SqlParameter("@WomanMSN", SqlDbType.VarChar,50),
					new SqlParameter("@WomanBirthday", SqlDbType.VarChar,50),
					new SqlParameter("@WomanEmail", SqlDbType.VarChar,50),
					new SqlParameter("@SavePath", SqlDbType.VarChar,100),
					new SqlParameter("@CommendMan", SqlDbType.VarChar,50),
					new SqlParameter("@SumConsumeTime", SqlDbType.Int,4),
					new SqlParameter("@SumConsumeMoney", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
					new SqlParameter("@RemindWhether", SqlDbType.Bit,1),
					new SqlParameter("@RemindYear", SqlDbType.Int,4),
					new SqlParameter("@RemindStart", SqlDbType.DateTime,8),
					new SqlParameter("@Inf1", SqlDbType.VarChar,1),
					new SqlParameter("@Inf2", SqlDbType.VarChar,1),
					new SqlParameter("@Inf3", SqlDbType.VarChar,1),
					new SqlParameter("@Inf4", SqlDbType.VarChar,1)};
            // Values are assigned by array index, so index i must be the parameter declared i-th
            // above. Adding a column means adding its parameter here and keeping every following
            // index aligned.
            parameters[0].Value = model.CustomerID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.BookDate;
            parameters[3].Value = model.ComeSource;
            parameters[4].Value = model.AreaName;
            parameters[5].Value = model.FamilyAddress;
            parameters[6].Value = model.MarryDate;
            parameters[7].Value = model.ManName;
            parameters[8].Value = model.ManQQ;
            parameters[9].Value = model.ManPhone;
            parameters[10].Value = model.ManMSN;
            parameters[11].Value = model.ManBirthday;
            parameters[12].Value = model.ManEmail;
            parameters[13].Value = model.WomanName;
            parameters[14].Value = model.WomanQQ;
            parameters[15].Value = model.WomanPhone;
            parameters[16].Value = model.WomanMSN;
            parameters[17].Value = model.WomanBirthday;
            parameters[18].Value = model.WomanEmail;
            parameters[19].Value = model.SavePath;
            parameters[20].Value = model.CommendMan;
            parameters[21].Value = model.SumConsumeTime;
            parameters[22].Value = model.SumConsumeMoney;
            parameters[23].Value = model.Remark;
            parameters[24].Value = model.RemindWhether;
            parameters[25].Value = model.RemindYear;
            parameters[26].Value = model.RemindStart;
            parameters[27].Value = model.Inf1;
            parameters[28].Value = model.Inf2;
            parameters[29].Value = model.Inf3;
            parameters[30].Value = model.Inf4;

            // The result of ExecuteSql is not read, so this method tells the caller nothing about
            // how many rows were inserted.
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Customer model)
        {
            // Overwrites every non-key column of the row whose CustomerID matches the model.
            // CustomerID appears only in the where clause, so the key itself cannot be changed
            // through this method.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update Customer set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("BookDate=@BookDate,");
            strSql.Append("ComeSource=@ComeSource,");
            strSql.Append("AreaName=@AreaName,");
            strSql.Append("FamilyAddress=@FamilyAddress,");
            strSql.Append("MarryDate=@MarryDate,");
            strSql.Append("ManName=@ManName,");
            strSql.Append("ManQQ=@ManQQ,");
            strSql.Append("ManPhone=@ManPhone,");
            strSql.Append("ManMSN=@ManMSN,");
            strSql.Append("ManBirthday=@ManBirthday,");
            strSql.Append("ManEmail=@ManEmail,");
            strSql.Append("WomanName=@WomanName,");
            strSql.Append("WomanQQ=@WomanQQ,");
            strSql.Append("WomanPhone=@WomanPhone,");
            strSql.Append("WomanMSN=@WomanMSN,");
            strSql.Append("WomanBirthday=@WomanBirthday,");
            strSql.Append("WomanEmail=@WomanEmail,");
            strSql.Append("SavePath=@SavePath,");
            strSql.Append("CommendMan=@CommendMan,");
            strSql.Append("SumConsumeTime=@SumConsumeTime,");
            strSql.Append("SumConsumeMoney=@SumConsumeMoney,");
            strSql.Append("Remark=@Remark,");
            strSql.Append("RemindWhether=@RemindWhether,");
            strSql.Append("RemindYear=@RemindYear,");
            strSql.Append("RemindStart=@RemindStart,");
            strSql.Append("Inf1=@Inf1,");
            strSql.Append("Inf2=@Inf2,");
            strSql.Append("Inf3=@Inf3,");
            strSql.Append("Inf4=@Inf4");
            strSql.Append(" where CustomerID=@CustomerID");
            // This parameter array has the same order as the one in Add. When a column is added,
            // both arrays and both index-to-property mappings must be changed together.
            SqlParameter[] parameters = {
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@BookDate", SqlDbType.DateTime,8),
					new SqlParameter("@ComeSource", SqlDbType.VarChar,50),
					new SqlParameter("@AreaName", SqlDbType.VarChar,50),
					new SqlParameter("@FamilyAddress", SqlDbType.VarChar,100),
					new SqlParameter("@MarryDate", SqlDbType.VarChar,50),
					new SqlParameter("@ManName", SqlDbType.VarChar,50),
					new SqlParameter("@ManQQ", SqlDbType.VarChar,50),
					new SqlParameter("@ManPhone", SqlDbType.VarChar,50),
					new SqlParameter("@ManMSN", SqlDbType.VarChar,50),
					new SqlParameter("@ManBirthday", SqlDbType.VarChar,50),
					new SqlParameter("@ManEmail", SqlDbType.VarChar,50),
					new SqlParameter("@WomanName", SqlDbType.VarChar,50),
					new SqlParameter("@WomanQQ", SqlDbType.VarChar,50),
					new SqlParameter("@WomanPhone", SqlDbType.VarChar,50),
					new SqlParameter("@WomanMSN", SqlDbType.VarChar,50),
					new SqlParameter("@WomanBirthday", SqlDbType.VarChar,50),
					new SqlParameter("@WomanEmail", SqlDbType.VarChar,50),
					new SqlParameter("@SavePath", SqlDbType.VarChar,100),
					new SqlParameter("@CommendMan", SqlDbType.VarChar,50),
					new SqlParameter("@SumConsumeTime", SqlDbType.Int,4),
					new SqlParameter("@SumConsumeMoney", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
					new SqlParameter("@RemindWhether", SqlDbType.Bit,1),
					new SqlParameter("@RemindYear", SqlDbType.Int,4),
					new SqlParameter("@RemindStart", SqlDbType.DateTime,8),
					new SqlParameter("@Inf1", SqlDbType.VarChar,1),
					new SqlParameter("@Inf2", SqlDbType.VarChar,1),
					new SqlParameter("@Inf3", SqlDbType.VarChar,1),
					new SqlParameter("@Inf4", SqlDbType.VarChar,1)};
            parameters[0].Value = model.CustomerID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.BookDate;
            parameters[3].Value = model.ComeSource;
            parameters[4].Value = model.AreaName;
            parameters[5].Value = model.FamilyAddress;
            parameters[6].Value = model.MarryDate;
            parameters[7].Value = model.ManName;
            parameters[8].Value = model.ManQQ;
            parameters[9].Value = model.ManPhone;
            parameters[10].Value = model.ManMSN;
            parameters[11].Value = model.ManBirthday;
            parameters[12].Value = model.ManEmail;
            parameters[13].Value = model.WomanName;
            parameters[14].Value = model.WomanQQ;
            parameters[15].Value = model.WomanPhone;
            parameters[16].Value = model.WomanMSN;
            parameters[17].Value = model.WomanBirthday;
            parameters[18].Value = model.WomanEmail;
            parameters[19].Value = model.SavePath;
            parameters[20].Value = model.CommendMan;
            parameters[21].Value = model.SumConsumeTime;
            parameters[22].Value = model.SumConsumeMoney;
            parameters[23].Value = model.Remark;
            parameters[24].Value = model.RemindWhether;
            parameters[25].Value = model.RemindYear;
            parameters[26].Value = model.RemindStart;
            parameters[27].Value = model.Inf1;
            parameters[28].Value = model.Inf2;
            parameters[29].Value = model.Inf3;
            parameters[30].Value = model.Inf4;

            // The affected-row count is discarded, so the method does not report whether any row
            // matched the model's CustomerID.
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public bool Delete(string CustomerID)
        {
            // First guard: if any SuiteOrder row for this customer has WhetherInsider = 0, the
            // method returns false before any delete runs.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From SuiteOrder");
            strSql.Append(" Where CustomerID = @CustomerID And WhetherInsider = 0");
            SqlParameter[] parameters = {
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50)			};
            parameters[0].Value = CustomerID;
            // Only the row count of the first result table matters here; the selected rows
            // themselves are never read.
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            if (ds.Tables[0].Rows.Count > 0)
            {
                return false;
            }

            // Second guard: the same rule is applied to SingleOrder, using a fresh builder and a
            // fresh parameter array.
            strSql = new StringBuilder();
            strSql.Append("select * From SingleOrder");
            strSql.Append(" Where CustomerID = @CustomerID And WhetherInsider = 0");
            parameters = new SqlParameter[]{
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50) };
            parameters[0].Value = CustomerID;
            ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            if (ds.Tables[0].Rows.Count > 0)
            {
                return false;
            }

            // Third guard: the same rule is applied to InsiderPresent. The three checks run in
            // this fixed order, and the first table with a match ends the method.
            strSql = new StringBuilder();
            strSql.Append("select * From InsiderPresent");
            strSql.Append(" Where CustomerID = @CustomerID And WhetherInsider = 0");
            parameters = new SqlParameter[]{
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50) };
            parameters[0].Value = CustomerID;
            ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            if (ds.Tables[0].Rows.Count > 0)
            {
                return false;
            }

            // Reached only when none of the three tables holds a matching row with WhetherInsider
            // = 0. Rows in those tables with any other WhetherInsider value do not block the
            // delete.
            strSql = new StringBuilder();
            strSql.Append("delete Customer ");
            strSql.Append(" where CustomerID=@CustomerID ");
            parameters = new SqlParameter[]{
					new SqlParameter("@CustomerID", SqlDbType.VarChar,50)			};
            parameters[0].Value = CustomerID;

            // Any exception from ExecuteSql is caught and reported as false, so callers cannot
            // tell a blocked delete from a failed one. True is returned even when no Customer row
            // had this ID, because the affected count is not checked.
            try
            {
                DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
                return true;
            }
            catch
            {
                return false;
            }

        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Customer GetModel(string CustomerID)
        {

            // Loads one customer by key. It returns null when no row matches; otherwise it maps
            // the first returned row through GetModel(DataRow).
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * From Customer");
            strSql.Append(" where CustomerID=@CustomerID ");
            SqlParameter[] parameters = {
					new SqlParameter("@CustomerID", SqlDbType.Char)			};
            parameters[0].Value = CustomerID;

            MELSALIN.Model.Customer model = new MELSALIN.Model.Customer();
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
            // strWhere is pasted in as raw SQL text after " where ", so it must be a complete
            // condition without that keyword. For example, "ShopID='S01'" yields select *  FROM
            // Customer  where ShopID='S01'.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM Customer ");
            // An empty or whitespace-only strWhere drops the where clause and returns every row. A
            // null strWhere throws NullReferenceException at Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            // Uses the Query overload that takes no parameters, so the filter text is the only
            // input sent with the select.
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.Customer> GetList(string strWhere)
        {
            // Combines GetDataSet with the private GetList(DataSet), so the same rules for
            // strWhere (blank, null, raw text) apply here.
            return GetList(GetDataSet(strWhere));
        }


        /// <summary>
        /// Converts every row of the first table into a model, keeping row order. An empty table
        /// yields an empty list, never null.
        /// </summary>
        IList<MELSALIN.Model.Customer> GetList(DataSet ds)
        {
            IList<MELSALIN.Model.Customer> resultList = new List<MELSALIN.Model.Customer>();

            foreach (DataRow row in ds.Tables[0].Rows)
            {
                resultList.Add(GetModel(row));
            }

            return resultList;
        }

        /// <summary>
        /// Copies each Customer column into the model through ConvertObject, choosing the getter
        /// that matches the property's type. The row must contain all 31 named columns, because
        /// indexing a DataRow by a missing column name throws ArgumentException.
        /// </summary>
        MELSALIN.Model.Customer GetModel(DataRow row)
        {
            MELSALIN.Model.Customer model = new MELSALIN.Model.Customer();

            model.CustomerID = ConvertObject.GetString(row["CustomerID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            // BookDate and RemindStart are read as dates, while MarryDate and the birthdays stay
            // strings, matching how Add and Update send them.
            model.BookDate = ConvertObject.GetDateTime(row["BookDate"]);
            model.ComeSource = ConvertObject.GetString(row["ComeSource"]);
            model.AreaName = ConvertObject.GetString(row["AreaName"]);
            model.FamilyAddress = ConvertObject.GetString(row["FamilyAddress"]);
            model.MarryDate = ConvertObject.GetString(row["MarryDate"]);
            model.ManName = ConvertObject.GetString(row["ManName"]);
            model.ManQQ = ConvertObject.GetString(row["ManQQ"]);
            model.ManPhone = ConvertObject.GetString(row["ManPhone"]);
            model.ManMSN = ConvertObject.GetString(row["ManMSN"]);
            model.ManBirthday = ConvertObject.GetString(row["ManBirthday"]);
            model.ManEmail = ConvertObject.GetString(row["ManEmail"]);
            model.WomanName = ConvertObject.GetString(row["WomanName"]);
            model.WomanQQ = ConvertObject.GetString(row["WomanQQ"]);
            model.WomanPhone = ConvertObject.GetString(row["WomanPhone"]);
            model.WomanMSN = ConvertObject.GetString(row["WomanMSN"]);
            model.WomanBirthday = ConvertObject.GetString(row["WomanBirthday"]);
            model.WomanEmail = ConvertObject.GetString(row["WomanEmail"]);
            model.SavePath = ConvertObject.GetString(row["SavePath"]);
            model.CommendMan = ConvertObject.GetString(row["CommendMan"]);
            // SumConsumeTime and RemindYear use the int getter, SumConsumeMoney the decimal getter
            // and RemindWhether the bool getter, mirroring the Int, Money and Bit parameter types
            // used on write.
            model.SumConsumeTime = ConvertObject.GetInt(row["SumConsumeTime"]);
            model.SumConsumeMoney = ConvertObject.GetDecimal(row["SumConsumeMoney"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            model.RemindWhether = ConvertObject.GetBool(row["RemindWhether"]);
            model.RemindYear = ConvertObject.GetInt(row["RemindYear"]);
            model.RemindStart = ConvertObject.GetDateTime(row["RemindStart"]);
            model.Inf1 = ConvertObject.GetString(row["Inf1"]);
            model.Inf2 = ConvertObject.GetString(row["Inf2"]);
            model.Inf3 = ConvertObject.GetString(row["Inf3"]);
            model.Inf4 = ConvertObject.GetString(row["Inf4"]);

            return model;
        }

        #endregion  ICustomer成员
    }
}
