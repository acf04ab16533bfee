/*
 * Reads and writes suite order records in the SuiteOrderMarkNode table, reads the
 * ViewSuiteOrderMarkNode view, and loads the album and other ware lines of an order, all through
 * the static DbHelperSQL helper. Each public method builds its SQL text or names a stored
 * procedure, fills a SqlParameter array, and hands both to DbHelperSQL. Query results come back as
 * a DataSet, and private mappers turn each row of its first table into a model object by column
 * name. Single-record operations are keyed by ServiceID, while the two ware lists are keyed by
 * OrderID. The class has no fields, so calls share no state and need no particular order.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.SQLServerDAL
{
    /// <summary>
    /// 数据访问类:SuiteOrderMarkNode
    /// </summary>
    public class SuiteOrderMarkNode:ISuiteOrderMarkNode
    {
        /// <summary>
        /// The class keeps no state, because every method builds its own command and parameters, so
        /// one instance can serve any number of calls.
        /// </summary>
        public SuiteOrderMarkNode()
        {}
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ServiceID)
        {
            // Builds a count query for one ServiceID and returns whatever DbHelperSQL.Exists
            // reports for it. The parameter is VarChar with no size given, so SqlClient takes the
            // length from the value passed.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select count(1) from SuiteOrderMarkNode");
            strSql.Append(" where ServiceID= @ServiceID");
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar)			};
            parameters[0].Value = ServiceID;

            return DbHelperSQL.Exists(strSql.ToString(),parameters);
        }
        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SuiteOrderMarkNode model)
        {
            // Inserts one row holding all 31 columns taken from the model. It does not call Exists
            // first, so whether a second row with the same ServiceID is rejected depends on the
            // table's own keys.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("insert into SuiteOrderMarkNode(");
            // An INSERT pairs the column list and the placeholder list below by position. A new
            // column must therefore go at the same spot in both lists, and its parameter must be
            // added to the array as well.
            strSql.Append("ServiceID,OrderID,ManName,WomanName,ManPhone,WomanPhone,MarryDate,SuiteName,CustomerShop,FinalTypeOrEmail,FamilyAddress,OweMoney,ShootDate,ChooseDate,FinalDate,TakeGoodDate,UpAddress,ChooseMan,ShootMan,ShootHelpMan,CopyRight,PresentDesc,MarkNeedDesc,EditPicDesc,WhetherAgreeRotate,WhetherAgreeCut,Inf1,Inf2,Inf3,Inf4,Inf5)");
            strSql.Append(" values (");
            strSql.Append("@ServiceID,@OrderID,@ManName,@WomanName,@ManPhone,@WomanPhone,@MarryDate,@SuiteName,@CustomerShop,@FinalTypeOrEmail,@FamilyAddress,@OweMoney,@ShootDate,@ChooseDate,@FinalDate,@TakeGoodDate,@UpAddress,@ChooseMan,@ShootMan,@ShootHelpMan,@CopyRight,@PresentDesc,@MarkNeedDesc,@EditPicDesc,@WhetherAgreeRotate,@WhetherAgreeCut,@Inf1,@Inf2,@Inf3,@Inf4,@Inf5)");
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ManName", SqlDbType.VarChar,50),
					new SqlParameter("@WomanName", SqlDbType.VarChar,50),
					new SqlParameter("@ManPhone", SqlDbType.VarChar,50),
					new SqlParameter("@WomanPhone", SqlDbType.VarChar,50),
					new SqlParameter("@MarryDate", SqlDbType.VarChar,50),
					new SqlParameter("@SuiteName", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerShop", SqlDbType.VarChar,50),
					new SqlParameter("@FinalTypeOrEmail", SqlDbType.VarChar,50),
					new SqlParameter("@FamilyAddress", SqlDbType.VarChar,100),
					new SqlParameter("@OweMoney", SqlDbType.VarChar,50),
					new SqlParameter("@ShootDate", SqlDbType.VarChar,50),
					new SqlParameter("@ChooseDate", SqlDbType.VarChar,50),
					new SqlParameter("@FinalDate", SqlDbType.VarChar,50),
					new SqlParameter("@TakeGoodDate", SqlDbType.VarChar,50),
					new SqlParameter("@UpAddress", SqlDbType.VarChar,50),
					new SqlParameter("@ChooseMan", SqlDbType.VarChar,50),
					new SqlParameter("@ShootMan", SqlDbType.VarChar,50),
					new SqlParameter("@ShootHelpMan", SqlDbType.VarChar,50),
					new SqlParameter("@CopyRight", SqlDbType.VarChar,10),
					new SqlParameter("@PresentDesc", SqlDbType.VarChar,2000),
					new SqlParameter("@MarkNeedDesc", SqlDbType.VarChar,8000),
					new SqlParameter("@EditPicDesc", SqlDbType.VarChar,2000),
					new SqlParameter("@WhetherAgreeRotate", SqlDbType.Bit,1),
					new SqlParameter("@WhetherAgreeCut", SqlDbType.Bit,1),
					new SqlParameter("@Inf1", SqlDbType.Char,10),
					new SqlParameter("@Inf2", SqlDbType.Char,10),
					new SqlParameter("@Inf3", SqlDbType.Char,10),
					new SqlParameter("@Inf4", SqlDbType.Char,10),
					new SqlParameter("@Inf5", SqlDbType.Char,10)};
            parameters[0].Value = model.ServiceID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.ManName;
            parameters[3].Value = model.WomanName;
            parameters[4].Value = model.ManPhone;
            parameters[5].Value = model.WomanPhone;
            parameters[6].Value = model.MarryDate;
            parameters[7].Value = model.SuiteName;
            parameters[8].Value = model.CustomerShop;
            parameters[9].Value = model.FinalTypeOrEmail;
            parameters[10].Value = model.FamilyAddress;
            parameters[11].Value = model.OweMoney;
            parameters[12].Value = model.ShootDate;
            parameters[13].Value = model.ChooseDate;
            parameters[14].Value = model.FinalDate;
            parameters[15].Value = model.TakeGoodDate;
            parameters[16].Value = model.UpAddress;
            parameters[17].Value = model.ChooseMan;
            parameters[18].Value = model.ShootMan;
            parameters[19].Value = model.ShootHelpMan;
            parameters[20].Value = model.CopyRight;
            parameters[21].Value = model.PresentDesc;
            parameters[22].Value = model.MarkNeedDesc;
            parameters[23].Value = model.EditPicDesc;
            // These two flags are sent as Bit, and GetModel reads them back through
            // ConvertObject.GetBool.
            parameters[24].Value = model.WhetherAgreeRotate;
            parameters[25].Value = model.WhetherAgreeCut;
            parameters[26].Value = model.Inf1;
            parameters[27].Value = model.Inf2;
            parameters[28].Value = model.Inf3;
            parameters[29].Value = model.Inf4;
            parameters[30].Value = model.Inf5;

            // The result of ExecuteSql is discarded, so the caller gets no row count, only
            // whatever the helper throws on failure.
            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteOrderMarkNode model)
        {
            // Overwrites every non-key column of the row whose ServiceID matches the model. Any
            // property left unset on the model is written as is. A caller that changes only a few
            // fields should therefore start from a model loaded with GetModel.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("update SuiteOrderMarkNode set ");
            strSql.Append("OrderID=@OrderID,");
            strSql.Append("ManName=@ManName,");
            strSql.Append("WomanName=@WomanName,");
            strSql.Append("ManPhone=@ManPhone,");
            strSql.Append("WomanPhone=@WomanPhone,");
            strSql.Append("MarryDate=@MarryDate,");
            strSql.Append("SuiteName=@SuiteName,");
            strSql.Append("CustomerShop=@CustomerShop,");
            strSql.Append("FinalTypeOrEmail=@FinalTypeOrEmail,");
            strSql.Append("FamilyAddress=@FamilyAddress,");
            strSql.Append("OweMoney=@OweMoney,");
            strSql.Append("ShootDate=@ShootDate,");
            strSql.Append("ChooseDate=@ChooseDate,");
            strSql.Append("FinalDate=@FinalDate,");
            strSql.Append("TakeGoodDate=@TakeGoodDate,");
            strSql.Append("UpAddress=@UpAddress,");
            strSql.Append("ChooseMan=@ChooseMan,");
            strSql.Append("ShootMan=@ShootMan,");
            strSql.Append("ShootHelpMan=@ShootHelpMan,");
            strSql.Append("CopyRight=@CopyRight,");
            strSql.Append("PresentDesc=@PresentDesc,");
            strSql.Append("MarkNeedDesc=@MarkNeedDesc,");
            strSql.Append("EditPicDesc=@EditPicDesc,");
            strSql.Append("WhetherAgreeRotate=@WhetherAgreeRotate,");
            strSql.Append("WhetherAgreeCut=@WhetherAgreeCut,");
            strSql.Append("Inf1=@Inf1,");
            strSql.Append("Inf2=@Inf2,");
            strSql.Append("Inf3=@Inf3,");
            strSql.Append("Inf4=@Inf4,");
            strSql.Append("Inf5=@Inf5");
            // ServiceID appears only in the WHERE clause and never in SET, so Update cannot change
            // a record's key. To move a record to a new key, delete it and add it again.
            strSql.Append(" where ServiceID=@ServiceID");
            // @ServiceID sits at index 0 even though it comes last in the SQL text. This works
            // because parameters bind by name, and it keeps the index layout identical to Add.
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@ManName", SqlDbType.VarChar,50),
					new SqlParameter("@WomanName", SqlDbType.VarChar,50),
					new SqlParameter("@ManPhone", SqlDbType.VarChar,50),
					new SqlParameter("@WomanPhone", SqlDbType.VarChar,50),
					new SqlParameter("@MarryDate", SqlDbType.VarChar,50),
					new SqlParameter("@SuiteName", SqlDbType.VarChar,50),
					new SqlParameter("@CustomerShop", SqlDbType.VarChar,50),
					new SqlParameter("@FinalTypeOrEmail", SqlDbType.VarChar,50),
					new SqlParameter("@FamilyAddress", SqlDbType.VarChar,100),
					new SqlParameter("@OweMoney", SqlDbType.VarChar,50),
					new SqlParameter("@ShootDate", SqlDbType.VarChar,50),
					new SqlParameter("@ChooseDate", SqlDbType.VarChar,50),
					new SqlParameter("@FinalDate", SqlDbType.VarChar,50),
					new SqlParameter("@TakeGoodDate", SqlDbType.VarChar,50),
					new SqlParameter("@UpAddress", SqlDbType.VarChar,50),
					new SqlParameter("@ChooseMan", SqlDbType.VarChar,50),
					new SqlParameter("@ShootMan", SqlDbType.VarChar,50),
					new SqlParameter("@ShootHelpMan", SqlDbType.VarChar,50),
					new SqlParameter("@CopyRight", SqlDbType.VarChar,10),
					new SqlParameter("@PresentDesc", SqlDbType.VarChar,2000),
					new SqlParameter("@MarkNeedDesc", SqlDbType.VarChar,8000),
					new SqlParameter("@EditPicDesc", SqlDbType.VarChar,2000),
					new SqlParameter("@WhetherAgreeRotate", SqlDbType.Bit,1),
					new SqlParameter("@WhetherAgreeCut", SqlDbType.Bit,1),
					new SqlParameter("@Inf1", SqlDbType.Char,10),
					new SqlParameter("@Inf2", SqlDbType.Char,10),
					new SqlParameter("@Inf3", SqlDbType.Char,10),
					new SqlParameter("@Inf4", SqlDbType.Char,10),
					new SqlParameter("@Inf5", SqlDbType.Char,10)};
            parameters[0].Value = model.ServiceID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.ManName;
            parameters[3].Value = model.WomanName;
            parameters[4].Value = model.ManPhone;
            parameters[5].Value = model.WomanPhone;
            parameters[6].Value = model.MarryDate;
            parameters[7].Value = model.SuiteName;
            parameters[8].Value = model.CustomerShop;
            parameters[9].Value = model.FinalTypeOrEmail;
            parameters[10].Value = model.FamilyAddress;
            parameters[11].Value = model.OweMoney;
            parameters[12].Value = model.ShootDate;
            parameters[13].Value = model.ChooseDate;
            parameters[14].Value = model.FinalDate;
            parameters[15].Value = model.TakeGoodDate;
            parameters[16].Value = model.UpAddress;
            parameters[17].Value = model.ChooseMan;
            parameters[18].Value = model.ShootMan;
            parameters[19].Value = model.ShootHelpMan;
            parameters[20].Value = model.CopyRight;
            parameters[21].Value = model.PresentDesc;
            parameters[22].Value = model.MarkNeedDesc;
            parameters[23].Value = model.EditPicDesc;
            parameters[24].Value = model.WhetherAgreeRotate;
            parameters[25].Value = model.WhetherAgreeCut;
            parameters[26].Value = model.Inf1;
            parameters[27].Value = model.Inf2;
            parameters[28].Value = model.Inf3;
            parameters[29].Value = model.Inf4;
            parameters[30].Value = model.Inf5;

            // When no row has that ServiceID, the statement changes nothing, and this method does
            // not signal it, since the return value is dropped.
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ServiceID)
        {
            // Removes the row or rows whose ServiceID equals the argument. An unknown ServiceID
            // simply deletes nothing.
            StringBuilder strSql=new StringBuilder();
            // T-SQL accepts DELETE without FROM, so this deletes from SuiteOrderMarkNode.
            strSql.Append("delete SuiteOrderMarkNode ");
            strSql.Append(" where ServiceID=@ServiceID");
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
            parameters[0].Value = ServiceID;

            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteOrderMarkNode GetModel(string ServiceID)
        {
            // Loads one record by ServiceID and maps it through the DataRow overload of GetModel.
            // It returns null when nothing matches, so callers must check for null before using
            // the result.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * From SuiteOrderMarkNode");
            strSql.Append(" where ServiceID=@ServiceID ");
            
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.Char)			};
            parameters[0].Value = ServiceID;

            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first row is mapped. Any further rows with the same ServiceID are ignored.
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
            // Appends strWhere verbatim after " where ". For example, "OrderID='A1'" yields
            // "select *  FROM SuiteOrderMarkNode  where OrderID='A1'". An empty or blank string
            // returns the whole table, and a null argument throws NullReferenceException at Trim.
            // The text must be a complete SQL condition, because it is not parameterised.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM SuiteOrderMarkNode ");
            if (strWhere.Trim()!="")
            {
                strSql.Append(" where "+strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// Runs the query through GetDataSet in one round trip, then maps every row to a model. The
        /// filter rules of GetDataSet apply unchanged.
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderMarkNode> GetList(string strWhere)
        {
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 数据表的列表映射
        /// </summary>
        private IList<MELSALIN.Model.SuiteOrderMarkNode> GetList(DataSet ds)
        {
            // An empty result yields an empty list, never null. The select has no ORDER BY, so the
            // list follows whatever order the server returns.
            List<MELSALIN.Model.SuiteOrderMarkNode> c = new List<MELSALIN.Model.SuiteOrderMarkNode>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                c.Add(GetModel(row));
            }
            return c;
        }

        /// <summary>
        /// 数据列映射
        /// </summary>
        private MELSALIN.Model.SuiteOrderMarkNode GetModel(DataRow row)
        {
            // Copies each column by name into the model. A missing column makes the DataRow
            // indexer throw ArgumentException, so the table's column names must match these
            // literals. Dates and OweMoney stay strings here, matching their VarChar parameters in
            // Add and Update.
            MELSALIN.Model.SuiteOrderMarkNode model = new MELSALIN.Model.SuiteOrderMarkNode();

            model.ServiceID = MELSALIN.Common.ConvertObject.GetString(row["ServiceID"]);


            model.OrderID = MELSALIN.Common.ConvertObject.GetString(row["OrderID"]);

            model.ManName = MELSALIN.Common.ConvertObject.GetString(row["ManName"]);

            model.WomanName = MELSALIN.Common.ConvertObject.GetString(row["WomanName"]);

            model.ManPhone = MELSALIN.Common.ConvertObject.GetString(row["ManPhone"]);

            model.WomanPhone = MELSALIN.Common.ConvertObject.GetString(row["WomanPhone"]);

            model.MarryDate = MELSALIN.Common.ConvertObject.GetString(row["MarryDate"]);

            model.SuiteName = MELSALIN.Common.ConvertObject.GetString(row["SuiteName"]);

            model.CustomerShop = MELSALIN.Common.ConvertObject.GetString(row["CustomerShop"]);

            model.FinalTypeOrEmail = MELSALIN.Common.ConvertObject.GetString(row["FinalTypeOrEmail"]);

            model.FamilyAddress = MELSALIN.Common.ConvertObject.GetString(row["FamilyAddress"]);

            model.OweMoney = MELSALIN.Common.ConvertObject.GetString(row["OweMoney"]);

            model.ShootDate = MELSALIN.Common.ConvertObject.GetString(row["ShootDate"]);

            model.ChooseDate = MELSALIN.Common.ConvertObject.GetString(row["ChooseDate"]);

            model.FinalDate = MELSALIN.Common.ConvertObject.GetString(row["FinalDate"]);

            model.TakeGoodDate = MELSALIN.Common.ConvertObject.GetString(row["TakeGoodDate"]);

            model.UpAddress = MELSALIN.Common.ConvertObject.GetString(row["UpAddress"]);

            model.ChooseMan = MELSALIN.Common.ConvertObject.GetString(row["ChooseMan"]);

            model.ShootMan = MELSALIN.Common.ConvertObject.GetString(row["ShootMan"]);

            model.ShootHelpMan = MELSALIN.Common.ConvertObject.GetString(row["ShootHelpMan"]);

            model.CopyRight = MELSALIN.Common.ConvertObject.GetString(row["CopyRight"]);

            model.PresentDesc = MELSALIN.Common.ConvertObject.GetString(row["PresentDesc"]);

            model.MarkNeedDesc = MELSALIN.Common.ConvertObject.GetString(row["MarkNeedDesc"]);

            model.EditPicDesc = MELSALIN.Common.ConvertObject.GetString(row["EditPicDesc"]);

            // The two agreement flags are the only columns read with GetBool. Every other column
            // in this mapper goes through GetString.
            model.WhetherAgreeRotate = MELSALIN.Common.ConvertObject.GetBool(row["WhetherAgreeRotate"]);

            model.WhetherAgreeCut = MELSALIN.Common.ConvertObject.GetBool(row["WhetherAgreeCut"]);

            model.Inf1 = MELSALIN.Common.ConvertObject.GetString(row["Inf1"]);

            model.Inf2 = MELSALIN.Common.ConvertObject.GetString(row["Inf2"]);

            model.Inf3 = MELSALIN.Common.ConvertObject.GetString(row["Inf3"]);

            model.Inf4 = MELSALIN.Common.ConvertObject.GetString(row["Inf4"]);

            model.Inf5 = MELSALIN.Common.ConvertObject.GetString(row["Inf5"]);


            return model;
        }



        /// <summary>
        /// 获得视图数据列表
        /// </summary>
        public DataSet GetViewDataSet(string strWhere)
        {
            // Works like GetDataSet with the same verbatim WHERE rules, but it reads the
            // ViewSuiteOrderMarkNode view. That view supplies shop, customer and completion
            // columns which the base table does not have.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM ViewSuiteOrderMarkNode ");
            if (strWhere.Trim()!="")
            {
                strSql.Append(" where "+strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// Filters the view in one query and maps each row with GetViewModel. An empty or blank
        /// strWhere returns every row of the view.
        /// </summary>
        public IList<MELSALIN.Model.ViewSuiteOrderMarkNode> GetViewList(string strWhere)
        {
            return GetViewList(GetViewDataSet(strWhere));
        }

        /// <summary>
        /// 视图数据表的列表映射
        /// </summary>
        private IList<MELSALIN.Model.ViewSuiteOrderMarkNode> GetViewList(DataSet ds)
        {
            List<MELSALIN.Model.ViewSuiteOrderMarkNode> c = new List<MELSALIN.Model.ViewSuiteOrderMarkNode>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                c.Add(GetViewModel(row));
            }
            return c;
        }

        /// <summary>
        /// 视图数据列映射
        /// </summary>
        private MELSALIN.Model.ViewSuiteOrderMarkNode GetViewModel(DataRow row)
        {
            // Reads a narrower set of fields than GetModel, plus view-only columns: ShopID,
            // ShopName, WhetherInsider, CustomerID, CustomerName1, CustomerName2 and WhetherOver.
            // The view must expose every name read here, or the indexer throws.
            MELSALIN.Model.ViewSuiteOrderMarkNode model = new MELSALIN.Model.ViewSuiteOrderMarkNode();

            model.ServiceID = MELSALIN.Common.ConvertObject.GetString(row["ServiceID"]);

            model.OrderID = MELSALIN.Common.ConvertObject.GetString(row["OrderID"]);

            model.ShopID = MELSALIN.Common.ConvertObject.GetString(row["ShopID"]);

            model.ShopName = MELSALIN.Common.ConvertObject.GetString(row["ShopName"]);

            model.ManName = MELSALIN.Common.ConvertObject.GetString(row["ManName"]);

            model.WomanName = MELSALIN.Common.ConvertObject.GetString(row["WomanName"]);

            model.ManPhone = MELSALIN.Common.ConvertObject.GetString(row["ManPhone"]);

            model.WomanPhone = MELSALIN.Common.ConvertObject.GetString(row["WomanPhone"]);

            // WhetherInsider, the agreement flags and WhetherOver are the bit-style columns of the
            // view and are read with GetBool.
            model.WhetherInsider = MELSALIN.Common.ConvertObject.GetBool(row["WhetherInsider"]);

            model.CustomerID = MELSALIN.Common.ConvertObject.GetString(row["CustomerID"]);

            model.CustomerName1 = MELSALIN.Common.ConvertObject.GetString(row["CustomerName1"]);

            model.CustomerName2 = MELSALIN.Common.ConvertObject.GetString(row["CustomerName2"]);

            model.SuiteName = MELSALIN.Common.ConvertObject.GetString(row["SuiteName"]);

            model.MarkNeedDesc = MELSALIN.Common.ConvertObject.GetString(row["MarkNeedDesc"]);

            model.EditPicDesc = MELSALIN.Common.ConvertObject.GetString(row["EditPicDesc"]);

            model.WhetherAgreeRotate = MELSALIN.Common.ConvertObject.GetBool(row["WhetherAgreeRotate"]);

            model.WhetherAgreeCut = MELSALIN.Common.ConvertObject.GetBool(row["WhetherAgreeCut"]);

            model.CopyRight = MELSALIN.Common.ConvertObject.GetString(row["CopyRight"]);

            model.UpAddress = MELSALIN.Common.ConvertObject.GetString(row["UpAddress"]);

            // WhetherOver is read only from the view. No method here writes it, because Add and
            // Update touch only the base table.
            model.WhetherOver = MELSALIN.Common.ConvertObject.GetBool(row["WhetherOver"]);

            model.TakeGoodDate = MELSALIN.Common.ConvertObject.GetString(row["TakeGoodDate"]);

           

            return model;
        }

        /// <summary>
        /// Calls the GetSuiteOrderAblumWare stored procedure for one OrderID, which is a different
        /// key from the ServiceID used elsewhere in this class, and maps the rows it returns.
        /// </summary>
        public IList<MELSALIN.Model.MakeNodeAlbumWare> GetAlbumWareList(string OrderID)
        {
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
            parameters[0].Value = OrderID;

            // The third argument names the result table. The mapper below ignores that name and
            // always reads Tables[0], so only the procedure's first result set is used.
            DataSet ds = DbHelperSQL.RunProcedure("GetSuiteOrderAblumWare", parameters, "SuiteOrderAblumWare");

            return GetAlbumWareList(ds);
        }

        /// <summary>
        /// 数据表的列表映射
        /// </summary>
        private IList<MELSALIN.Model.MakeNodeAlbumWare> GetAlbumWareList(DataSet ds)
        {
            // Builds one MakeNodeAlbumWare per returned row. An order with no album lines gives an
            // empty list, not null.
            List<MELSALIN.Model.MakeNodeAlbumWare> c = new List<MELSALIN.Model.MakeNodeAlbumWare>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                c.Add(GetAlbumWareModel(row));
            }
            return c;
        }

        /// <summary>
        /// 数据列映射
        /// </summary>
        private MELSALIN.Model.MakeNodeAlbumWare GetAlbumWareModel(DataRow row)
        {
            // Counts and amounts (InAblumCount, AblumPageCount, AblumAmount and
            // AblumAddPageAmount) go through GetInt, and all other fields stay strings. The column
            // names must match the procedure's result exactly as written here.
            MELSALIN.Model.MakeNodeAlbumWare model = new MELSALIN.Model.MakeNodeAlbumWare();

            model.AblumID = MELSALIN.Common.ConvertObject.GetString(row["AblumID"]);

            model.AblumName = MELSALIN.Common.ConvertObject.GetString(row["AblumName"]);

            model.AblumSize = MELSALIN.Common.ConvertObject.GetString(row["AblumSize"]);

            model.AblumType = MELSALIN.Common.ConvertObject.GetString(row["AblumType"]);

            model.AblumHeart = MELSALIN.Common.ConvertObject.GetString(row["AblumHeart"]);

            model.InAblumCount = MELSALIN.Common.ConvertObject.GetInt(row["InAblumCount"]);

            model.AblumPageCount = MELSALIN.Common.ConvertObject.GetInt(row["AblumPageCount"]);

            model.AblumTemplet = MELSALIN.Common.ConvertObject.GetString(row["AblumTemplet"]);

            model.AblumAmount = MELSALIN.Common.ConvertObject.GetInt(row["AblumAmount"]);

            model.AblumAddPageAmount = MELSALIN.Common.ConvertObject.GetInt(row["AblumAddPageAmount"]);

            model.Remark = MELSALIN.Common.ConvertObject.GetString(row["Remark"]);

            return model;
        }


        /// <summary>
        /// Same pattern as GetAlbumWareList. It calls GetSuiteOrderOtherWare for one OrderID and
        /// maps the first result set of the procedure.
        /// </summary>
        public IList<MELSALIN.Model.MakeNodeOtherWare> GetOtherWareList(string OrderID)
        {
            SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
            parameters[0].Value = OrderID;

            DataSet ds = DbHelperSQL.RunProcedure("GetSuiteOrderOtherWare", parameters, "SuiteOrderOtherWare");

            return GetOtherWareList(ds);
        }

        /// <summary>
        /// 数据表的列表映射
        /// </summary>
        private IList<MELSALIN.Model.MakeNodeOtherWare> GetOtherWareList(DataSet ds)
        {
            // Each row becomes one MakeNodeOtherWare. With no rows the caller receives an empty
            // list.
            List<MELSALIN.Model.MakeNodeOtherWare> c = new List<MELSALIN.Model.MakeNodeOtherWare>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                c.Add(GetOtherWareModel(row));
            }
            return c;
        }

        /// <summary>
        /// 数据列映射
        /// </summary>
        private MELSALIN.Model.MakeNodeOtherWare GetOtherWareModel(DataRow row)
        {
            // WareAmount is the only numeric field and is read with GetInt. PictureNum is read as
            // a string, so any numeric meaning it has is left to the caller.
            MELSALIN.Model.MakeNodeOtherWare model = new MELSALIN.Model.MakeNodeOtherWare();

            model.WareID = MELSALIN.Common.ConvertObject.GetString(row["WareID"]);

            model.WareName = MELSALIN.Common.ConvertObject.GetString(row["WareName"]);

            model.WareSpec = MELSALIN.Common.ConvertObject.GetString(row["WareSpec"]);

            model.WareAmount = MELSALIN.Common.ConvertObject.GetInt(row["WareAmount"]);

            model.PictureNum = MELSALIN.Common.ConvertObject.GetString(row["PictureNum"]);

            
            return model;
        }


        #endregion  BasicMethod
    }
}
