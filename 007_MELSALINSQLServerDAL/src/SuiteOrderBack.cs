/*
 * Reads and writes rows of the SuiteOrderBack table, keyed by ServiceID, for the ISuiteOrderBack
 * contract, and also reads the ViewSuiteOrderBack view. Each method builds its SQL in a
 * StringBuilder and runs it through DbHelperSQL. Single-row statements use typed SqlParameter
 * arrays, while list queries take caller-supplied filter text. Two parallel read paths exist:
 * GetList goes through GetDataSet and GetModel(DataRow) to table models, and GetViewList goes
 * through GetViewDataSet and GetViewModel to view models carrying extra customer and suite
 * columns. The class keeps no fields, so calls are independent of each other.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using System.Collections;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Common;
using MELSALIN.Model;

namespace MELSALIN.SQLServerDAL
{
    /// <summary>
    /// 退房业务表
    /// </summary>
    public class SuiteOrderBack : ISuiteOrderBack
    {
        public SuiteOrderBack()
        { }
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ServiceID)
        {
            // Counts rows with this ServiceID and lets DbHelperSQL.Exists decide the boolean;
            // ServiceID is sent as VarChar of up to 50 characters.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select count(1) from SuiteOrderBack");
            strSql.Append(" where ServiceID=@ServiceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
            parameters[0].Value = ServiceID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SuiteOrderBack model)
        {
            // Inserts all thirteen columns in one statement. Unlike the Remind insert, nothing
            // here removes older rows afterwards.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("insert into SuiteOrderBack(");
            strSql.Append("ServiceID,OrderID,BackDate,BackMoney,WhetherService,WhetherShoot,WhetherToilet,WhetherEvening,WhetherOther,OtherCause,Inf1,Inf2,Inf3)");
            strSql.Append(" values (");
            strSql.Append("@ServiceID,@OrderID,@BackDate,@BackMoney,@WhetherService,@WhetherShoot,@WhetherToilet,@WhetherEvening,@WhetherOther,@OtherCause,@Inf1,@Inf2,@Inf3)");
            // BackMoney is sent as SQL money and the five Whether flags as bit; OtherCause allows
            // up to 1000 characters and Inf1 to Inf3 allow 50 each. Values are assigned by index
            // below, so this array order and those assignments must stay aligned.
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@BackDate", SqlDbType.DateTime),
					new SqlParameter("@BackMoney", SqlDbType.Money,8),
					new SqlParameter("@WhetherService", SqlDbType.Bit,1),
					new SqlParameter("@WhetherShoot", SqlDbType.Bit,1),
					new SqlParameter("@WhetherToilet", SqlDbType.Bit,1),
					new SqlParameter("@WhetherEvening", SqlDbType.Bit,1),
					new SqlParameter("@WhetherOther", SqlDbType.Bit,1),
					new SqlParameter("@OtherCause", SqlDbType.VarChar,1000),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50)};
            parameters[0].Value = model.ServiceID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.BackDate;
            parameters[3].Value = model.BackMoney;
            parameters[4].Value = model.WhetherService;
            parameters[5].Value = model.WhetherShoot;
            parameters[6].Value = model.WhetherToilet;
            parameters[7].Value = model.WhetherEvening;
            parameters[8].Value = model.WhetherOther;
            parameters[9].Value = model.OtherCause;
            parameters[10].Value = model.Inf1;
            parameters[11].Value = model.Inf2;
            parameters[12].Value = model.Inf3;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteOrderBack model)
        {
            // Sets every column except ServiceID from the model and matches the row by ServiceID.
            // The key cannot be changed through this method, and an unknown ServiceID changes
            // nothing.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("update SuiteOrderBack set ");
            strSql.Append("OrderID=@OrderID,");
            strSql.Append("BackDate=@BackDate,");
            strSql.Append("BackMoney=@BackMoney,");
            strSql.Append("WhetherService=@WhetherService,");
            strSql.Append("WhetherShoot=@WhetherShoot,");
            strSql.Append("WhetherToilet=@WhetherToilet,");
            strSql.Append("WhetherEvening=@WhetherEvening,");
            strSql.Append("WhetherOther=@WhetherOther,");
            strSql.Append("OtherCause=@OtherCause,");
            strSql.Append("Inf1=@Inf1,");
            strSql.Append("Inf2=@Inf2,");
            strSql.Append("Inf3=@Inf3");
            strSql.Append(" where ServiceID=@ServiceID ");
            // Uses the same layout as Add, so index 0 is the key used by the WHERE clause and
            // indices 1 to 12 feed the SET list.
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@BackDate", SqlDbType.DateTime),
					new SqlParameter("@BackMoney", SqlDbType.Money,8),
					new SqlParameter("@WhetherService", SqlDbType.Bit,1),
					new SqlParameter("@WhetherShoot", SqlDbType.Bit,1),
					new SqlParameter("@WhetherToilet", SqlDbType.Bit,1),
					new SqlParameter("@WhetherEvening", SqlDbType.Bit,1),
					new SqlParameter("@WhetherOther", SqlDbType.Bit,1),
					new SqlParameter("@OtherCause", SqlDbType.VarChar,1000),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50)};
            parameters[0].Value = model.ServiceID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.BackDate;
            parameters[3].Value = model.BackMoney;
            parameters[4].Value = model.WhetherService;
            parameters[5].Value = model.WhetherShoot;
            parameters[6].Value = model.WhetherToilet;
            parameters[7].Value = model.WhetherEvening;
            parameters[8].Value = model.WhetherOther;
            parameters[9].Value = model.OtherCause;
            parameters[10].Value = model.Inf1;
            parameters[11].Value = model.Inf2;
            parameters[12].Value = model.Inf3;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ServiceID)
        {
            
            // Deletes by ServiceID only; an unmatched key removes no rows.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete SuiteOrderBack ");
            strSql.Append(" where ServiceID=@ServiceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
            parameters[0].Value = ServiceID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteOrderBack GetModel(string ServiceID)
        {
            
            // Looks up the row by ServiceID and returns the first match mapped by
            // GetModel(DataRow), or null when the query returns no rows.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * From SuiteOrderBack");
            strSql.Append(" where ServiceID=@ServiceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.Char)			};
            parameters[0].Value = ServiceID;

            MELSALIN.Model.SuiteOrderBack model=new MELSALIN.Model.SuiteOrderBack();
            DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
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
            // The filter is inserted verbatim after " where ". For example, "OrderID='A1'" becomes
            // select * FROM SuiteOrderBack where OrderID='A1'. Blank text returns all rows, and
            // null throws at Trim.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM SuiteOrderBack ");
            if(strWhere.Trim()!="")
            {
                strSql.Append(" where "+strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }
        /// <summary>
        /// 获得视图数据列表
        /// </summary>
        public DataSet GetViewDataSet(string strWhere)
        {
            // Applies the same filter handling as GetDataSet but queries ViewSuiteOrderBack, so
            // strWhere may use view columns read in GetViewModel, such as ShopID or CustomerPhone.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM ViewSuiteOrderBack ");
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// 获得视图列表
        /// </summary>
        /// <param name="strWhere"></param>
        /// <returns></returns>
        public IList<ViewSuiteOrderBack> GetViewList(string strWhere)
        {
            // Runs the view query and maps its rows with GetViewModel instead of GetModel, because
            // view rows carry a different set of columns.
            return GetViewList(GetViewDataSet(strWhere));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderBack> GetList(string strWhere)
        {
            // This is the table counterpart of GetViewList and returns one SuiteOrderBack model
            // per row that matches the filter.
            return GetList(GetDataSet(strWhere));
        }


        /// <summary>
        /// 取得数据表
        /// </summary>
        private IList<MELSALIN.Model.SuiteOrderBack> GetList(DataSet ds)
        {
            // Produces one model per row of the first result table, in the order returned; no rows
            // gives an empty list.
            List<MELSALIN.Model.SuiteOrderBack> modelList = new List<MELSALIN.Model.SuiteOrderBack>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                MELSALIN.Model.SuiteOrderBack model = GetModel(dr);
                modelList.Add(model);
            }
            return modelList;
        }

        /// <summary>
        /// 取得视图表
        /// </summary>
        private IList<MELSALIN.Model.ViewSuiteOrderBack> GetViewList(DataSet ds)
        {
            // Mirrors the table list builder but calls GetViewModel, so every row in the view
            // result must carry the columns that method reads.
            List<MELSALIN.Model.ViewSuiteOrderBack> modelList = new List<MELSALIN.Model.ViewSuiteOrderBack>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                MELSALIN.Model.ViewSuiteOrderBack model = GetViewModel(dr);
                modelList.Add(model);
            }
            return modelList;
        }

        /// <summary>
        /// 根据映射视图模型实体对象
        /// </summary>
        /// <param name="row"></param>
        /// <returns></returns>
        private MELSALIN.Model.SuiteOrderBack GetModel(DataRow row)
        {
            // Maps the thirteen columns by name with ConvertObject. GetDataSet selects every
            // column of SuiteOrderBack, and any name read here that is missing from the row makes
            // the DataRow indexer throw.
            MELSALIN.Model.SuiteOrderBack model = new MELSALIN.Model.SuiteOrderBack();
            model.ServiceID = ConvertObject.GetString(row["ServiceID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.BackDate = ConvertObject.GetDateTime(row["BackDate"]);
            model.BackMoney = ConvertObject.GetDecimal(row["BackMoney"]);
            model.WhetherService = ConvertObject.GetBool(row["WhetherService"]);
            model.WhetherShoot = ConvertObject.GetBool(row["WhetherShoot"]);
            model.WhetherToilet = ConvertObject.GetBool(row["WhetherToilet"]);
            model.WhetherEvening = ConvertObject.GetBool(row["WhetherEvening"]);
            model.WhetherOther = ConvertObject.GetBool(row["WhetherOther"]);
            model.OtherCause = ConvertObject.GetString(row["OtherCause"]);
            model.Inf1 = ConvertObject.GetString(row["Inf1"]);
            model.Inf2 = ConvertObject.GetString(row["Inf2"]);
            model.Inf3 = ConvertObject.GetString(row["Inf3"]);
            return model;
        }

        /// <summary>
        /// 根据映射视图实体模型对象
        /// </summary>
        /// <param name="row"></param>
        /// <returns></returns>
        private MELSALIN.Model.ViewSuiteOrderBack GetViewModel(DataRow row)
        {
            // Copies twenty columns by name: the return columns plus view columns such as
            // CustomerID, CustomerName1, SuiteMoney, OrderMan and BookingDate. ServiceID and Inf1
            // to Inf3 are not read from the row. The view must expose every name used here or the
            // DataRow indexer throws.
            MELSALIN.Model.ViewSuiteOrderBack model = new MELSALIN.Model.ViewSuiteOrderBack();
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.BackDate = ConvertObject.GetDateTime(row["BackDate"]);
            model.BackMoney = ConvertObject.GetDecimal(row["BackMoney"]);
            model.WhetherService = ConvertObject.GetBool(row["WhetherService"]);
            model.WhetherShoot = ConvertObject.GetBool(row["WhetherShoot"]);
            model.WhetherToilet = ConvertObject.GetBool(row["WhetherToilet"]);
            model.WhetherEvening = ConvertObject.GetBool(row["WhetherEvening"]);
            model.WhetherOther = ConvertObject.GetBool(row["WhetherOther"]);
            model.OtherCause = ConvertObject.GetString(row["OtherCause"]);
            model.CustomerID = ConvertObject.GetString(row["CustomerID"]);
            model.WhetherInsider = ConvertObject.GetBool(row["WhetherInsider"]);
            model.CustomerName1 = ConvertObject.GetString(row["CustomerName1"]);
            model.CustomerName2 = ConvertObject.GetString(row["CustomerName2"]);
            model.CustomerPhone = ConvertObject.GetString(row["CustomerPhone"]);
            model.SuiteName = ConvertObject.GetString(row["SuiteName"]);
            model.SuiteMoney = ConvertObject.GetDecimal(row["SuiteMoney"]);
            model.OrderMan = ConvertObject.GetString(row["OrderMan"]);
            model.WhetherGrowth = ConvertObject.GetBool(row["WhetherGrowth"]);
            model.BookingDate = ConvertObject.GetDateTime(row["BookingDate"]);
            return model;
        }
        #endregion  BasicMethod
    }
}
