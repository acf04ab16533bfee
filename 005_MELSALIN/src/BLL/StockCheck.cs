/*
 * Records stock counts as a header plus detail rows and adjusts the stored ware quantities in the
 * same database transaction. Add and Update each rebuild the shared MySQLList and HtTable fields
 * and queue the header, detail and ware statements through the data-access objects. They then run
 * them all at once with ExecSqlTran, so nothing is written until the end. A ware is identified by
 * its UniteField key, which is its trimmed name, material and spec joined together. Two
 * overlapping Add or Update calls on one instance would share and reset the same list.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using System.Collections;
using System.Data.SqlClient;
using System.Threading;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 库存盘点主表
    /// </summary>
    public class StockCheck
    {
        /// <summary>
        /// These data-access objects produce the SQL statements for the header, detail and ware
        /// tables, while the BLL objects below are used for reads and ID generation.
        /// </summary>
        private readonly MELSALIN.DAL.StockCheck dal = new MELSALIN.DAL.StockCheck();
        private readonly MELSALIN.DAL.StockCheckDetail dalDetail = new MELSALIN.DAL.StockCheckDetail();
        private readonly MELSALIN.DAL.StockWare dalStockWare = new MELSALIN.DAL.StockWare();

        private readonly MELSALIN.BLL.StockCheckDetail MyBllStockCheckDetail = new MELSALIN.BLL.StockCheckDetail();
        private readonly MELSALIN.BLL.StockWare MyBllStockWare = new MELSALIN.BLL.StockWare();

        /// <summary>
        /// Holds the statements collected during one Add or Update call. It is replaced at the
        /// start of each call and handed whole to ExecSqlTran.
        /// </summary>
        private List<MELSALIN.DBUtility.DbHelperSQL.SQLTranText> MySQLList;
        /// <summary>
        /// Maps the UniteField of each ware queued for insert in the current call to its new ID.
        /// ExistsUniteField only sees rows already in the database, so without this map a second
        /// detail row for the same new ware would queue a second insert.
        /// </summary>
        private Hashtable HtTable;

        public StockCheck()
        { }

        #region  BasicMethod

        /// <summary>
        /// ID最大值
        /// </summary>
        /// <returns></returns>
        public string GetMaxId()
        {
            string strID = "";
            do
            {
                // Uses the server's date-time string as the key and repeats until no stored record
                // has it.
                strID = MELSALIN.Common.Global.GetServerDateTimeString();
            }
            while (dal.Exists(strID));
            return strID;
        }
        /// <summary>
        /// 单据编号最大值
        /// </summary>
        /// <returns></returns>
        public string GetMaxBillId()
        {
            // A bill number is "SP", the local date as yyMMdd and a counter that starts at 01 and
            // rises until an unused number is found. Counter 7 gives "07", and 100 gives "100".
            int MyStackPos = 0;
            string StrBillID = "SP" + DateTime.Now.ToString("yyMMdd");
            string strID = "";
            do
            {
                MyStackPos += 1;
                strID = StrBillID + MyStackPos.ToString("00");
            }
            while (dal.ExistsBillID(strID));
            return strID;
        }

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string OrderID)
        {
            return dal.Exists(OrderID);
        }
        /// <summary>
        /// 是否存在该单据
        /// </summary>
        public bool ExistsBillID(string BillID)
        {
            return dal.ExistsBillID(BillID);
        }

        /// <summary>
        /// 自动添加
        /// </summary>
        public bool Add(MELSALIN.Model.StockCheck Model, IList<MELSALIN.Model.StockCheckDetail> SellOrderDetailList)
        {
            MySQLList = new List<MELSALIN.DBUtility.DbHelperSQL.SQLTranText>();//用来存储Sql
            HtTable = new Hashtable();//用来存储新添加的配件
            try
            {
                //为盘点详细表ID赋值
                int MyStackPos = 0;
                // Detail IDs are numbered consecutively from the value GetMaxId returns, in list
                // order, so a base of 500 and three rows give 500, 501 and 502. A non-numeric
                // result makes long.Parse throw, and that exception is not caught by the
                // SqlException handler below.
                long MyMaxDetailID = long.Parse(MyBllStockCheckDetail.GetMaxId());
                foreach (var MyDr in SellOrderDetailList)
                {
                    MyDr.ID = (MyMaxDetailID + MyStackPos).ToString();
                    MyStackPos = MyStackPos + 1;
                }

                // The header insert is queued first, ahead of its detail rows.
                MySQLList.Add(dal.SqlToTransactionAdd(Model));
                //循环处理配件表
                foreach (MELSALIN.Model.StockCheckDetail MyModelDetail in SellOrderDetailList)
                {
                    MySQLList.Add(dalDetail.SqlToTransactionAdd(MyModelDetail));
                    // The fields are trimmed and joined without a separator, so name "Bolt",
                    // material "Steel" and spec "M8" give "BoltSteelM8".
                    string strUniteField = MyModelDetail.WareName.ToString().Trim()
                    + MyModelDetail.Material.ToString().Trim()
                    + MyModelDetail.Spec.ToString().Trim();
                    // A ware counts as new only if it is neither stored nor already queued in this
                    // call.
                    if (!MyBllStockWare.ExistsUniteField(strUniteField) && !HtTable.Contains(strUniteField))
                    {
                        MELSALIN.Model.StockWare MyStockWare = new MELSALIN.Model.StockWare
                                                               {
                                                                   ID = MyBllStockWare.GetMaxId(),
                                                                   WareID = MyModelDetail.WareID,
                                                                   WareName = MyModelDetail.WareName,
                                                                   Unit = MyModelDetail.Unit,
                                                                   Material = MyModelDetail.Material,
                                                                   Spec = MyModelDetail.Spec,
                                                                   ACount = MyModelDetail.CheckCount,
                                                                   UniteField = strUniteField
                                                               };
                        // The new ware starts with the counted quantity as its ACount. Its ID is
                        // remembered so that later rows for the same ware update it instead of
                        // inserting it again.
                        MySQLList.Add(dalStockWare.SqlToTransactionAdd(MyStockWare));
                        HtTable.Add(MyStockWare.UniteField, MyStockWare.ID);
                        // Pauses 15 ms so that the next new ware calls GetMaxId at a later moment.
                        Thread.Sleep(15);
                    }
                    else
                    {
                        MELSALIN.Model.StockWare MyStockWare;
                        // A ware queued earlier in this call has no stored row to load, so only
                        // its ID is set on a fresh object.
                        if (HtTable.Contains(strUniteField))
                        {
                            MyStockWare = new MELSALIN.Model.StockWare { ID = HtTable[strUniteField].ToString() };
                        }
                        else
                        {
                            MyStockWare = MyBllStockWare.GetModelUniteField(strUniteField);
                        }
                        // For a stored ware, ACount becomes the counted quantity minus the stock
                        // just read, so stock 10 and count 7 give -3. For a ware queued in this
                        // call, it is the count minus whatever ACount the fresh object starts
                        // with.
                        MyStockWare.ACount = -MyStockWare.ACount + MyModelDetail.CheckCount;
                        MySQLList.Add(dalStockWare.SqlToTransactionUpdate(MyStockWare));
                    }
                }
                // Returns the data layer's result for the whole batch, since no statement runs
                // before this point.
                return dal.ExecSqlTran(MySQLList);
            }
            catch (SqlException E)
            {
                // SQL errors reach the caller as a plain Exception that carries only the message,
                // and other exception types pass through unchanged.
                throw new Exception(E.Message);
            }
        }

        /// <summary>
        /// 自动修改
        /// </summary>
        public bool Update(MELSALIN.Model.StockCheck Model, IList<MELSALIN.Model.StockCheckDetail> SellOrderDetailList)
        {
            // The old detail rows are read before any statement is queued, so the reversal below
            // works from the stored count.
            IList<MELSALIN.Model.StockCheckDetail> MyOldDetail = MyBllStockCheckDetail.GetList(Model.OrderID);
            MySQLList = new List<MELSALIN.DBUtility.DbHelperSQL.SQLTranText>();//用来存储Sql
            HtTable = new Hashtable();//用来存储新添加的配件
            try
            {
                MySQLList.Add(dal.SqlToTransactionUpdate(Model));

                //重新统计配件数量
                foreach (var MyDr in MyOldDetail)
                {
                    string strUniteField = MyDr.WareName.ToString().Trim()
                    + MyDr.Material.ToString().Trim()
                    + MyDr.Spec.ToString().Trim();
                    // Wares that can no longer be found by UniteField are skipped, so no reversal
                    // is queued for them.
                    MELSALIN.Model.StockWare MyStockWare = MyBllStockWare.GetModelUniteField(strUniteField);
                    if (MyStockWare != null)
                    {
                        // Reverses the old count's difference: old stock 8 and old count 6 give 2,
                        // which cancels the -2 that the count queued.
                        MyStockWare.ACount = -MyDr.CheckCount + MyDr.StockCount;
                        MySQLList.Add(dalStockWare.SqlToTransactionUpdate(MyStockWare));
                    }
                }


                //删除旧的订单配件
                MySQLList.Add(dalDetail.SqlToTransactionDelete(Model.OrderID));

                //为订单详细表ID赋值
                int MyStackPos = 0;
                // New detail IDs are numbered the same way as in Add, replacing any IDs the caller
                // set.
                long MyMaxDetailID = long.Parse(MyBllStockCheckDetail.GetMaxId());
                foreach (var MyDr in SellOrderDetailList)
                {
                    MyDr.ID = (MyMaxDetailID + MyStackPos).ToString();
                    MyStackPos = MyStackPos + 1;
                }

                //循环处理配件表                
                foreach (MELSALIN.Model.StockCheckDetail MyModelDetail in SellOrderDetailList)
                {
                    MySQLList.Add(dalDetail.SqlToTransactionAdd(MyModelDetail));
                    string strUniteField = MyModelDetail.WareName.ToString().Trim()
                    + MyModelDetail.Material.ToString().Trim()
                    + MyModelDetail.Spec.ToString().Trim();
                    // This is the same new-or-existing test as in Add. The queued reversal has not
                    // run yet, so ExistsUniteField still sees the stored wares.
                    if (!MyBllStockWare.ExistsUniteField(strUniteField) && !HtTable.Contains(strUniteField))
                    {
                        MELSALIN.Model.StockWare NewModel = new MELSALIN.Model.StockWare
                        {
                            ID = MyBllStockWare.GetMaxId(),
                            WareID = MyModelDetail.WareID,
                            WareName = MyModelDetail.WareName,
                            Unit = MyModelDetail.Unit,
                            Material = MyModelDetail.Material,
                            Spec = MyModelDetail.Spec,
                            ACount = MyModelDetail.CheckCount,
                            UniteField = strUniteField
                        };
                        MySQLList.Add(dalStockWare.SqlToTransactionAdd(NewModel));
                        HtTable.Add(NewModel.UniteField, NewModel.ID);
                        Thread.Sleep(15);
                    }
                    else
                    {
                        MELSALIN.Model.StockWare NewModel;
                        if (HtTable.Contains(strUniteField))
                        {
                            NewModel = new MELSALIN.Model.StockWare { ID = HtTable[strUniteField].ToString() };
                        }
                        else
                        {
                            // For a stored ware the loaded object is reused, but its ACount is
                            // replaced below.
                            NewModel = MyBllStockWare.GetModelUniteField(strUniteField);
                        }
                        // Uses the stock recorded before the old count, or the current stock if the
                        // item was not in it, e.g. old stock 8 and new count 6 give -2.
                        NewModel.ACount = -GetOldStockCount(strUniteField, MyOldDetail) + MyModelDetail.CheckCount;
                        MySQLList.Add(dalStockWare.SqlToTransactionUpdate(NewModel));
                    }
                }
                return dal.ExecSqlTran(MySQLList);
            }
            catch (SqlException E)
            {
                throw new Exception(E.Message);
            }
        }
        /// <summary>
        /// 获取旧的库存数量
        /// </summary>
        /// <returns></returns>
        private decimal GetOldStockCount(string strUniteField, IList<MELSALIN.Model.StockCheckDetail> MyOldDetail)
        {
            // Returns the StockCount of the first old row whose UniteField matches. Otherwise it
            // falls back to the ware's current ACount, and to 0 when the ware is not stored at
            // all.
            foreach (var MyDr in MyOldDetail)
            {
                string MyUniteField = MyDr.WareName.ToString().Trim()
                + MyDr.Material.ToString().Trim()
                + MyDr.Spec.ToString().Trim();
                if (MyUniteField == strUniteField)
                {
                    return MyDr.StockCount;
                }
            }
            MELSALIN.Model.StockWare MyStockWare = MyBllStockWare.GetModelUniteField(strUniteField);
            return MyStockWare == null ? 0 : MyStockWare.ACount;
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.StockCheck model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.StockCheck model)
        {
            dal.Update(model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string OrderID)
        {
            dal.Delete(OrderID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.StockCheck GetModel(string OrderID)
        {
            return dal.GetModel(OrderID);
        }


        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.StockCheck> GetList(string[] strFind)
        {
            // strFind needs at least four entries: bill number, check man, start date and end
            // date. An empty entry skips its filter.
            string strBillId = strFind[0];
            string strCheckMan = strFind[1];
            string strStartDate = strFind[2];
            string strEndDate = strFind[3];

            // The "1=1" seed lets each filter be appended with " And" whatever filters come before
            // it.
            string strWhere = "1=1";
            if (strBillId != "")
            {
                strWhere = strWhere + string.Format(" And BillID='{0}'", SafeSqlValue(strBillId));
            }
            if (strCheckMan != "")
            {
                strWhere = strWhere + string.Format(" And CheckMan='{0}'", SafeSqlValue(strCheckMan));
            }
            if (strStartDate != "")
            {
                strWhere = strWhere + string.Format(" And DealDate>='{0}'", SafeSqlValue(strStartDate));
            }
            if (strEndDate != "")
            {
                // The end date gets " 23:59:59" appended so that rows dealt at any time on that
                // day are included, which expects a date without a time part.
                strWhere = strWhere + string.Format(" And DealDate<='{0} 23:59:59'", SafeSqlValue(strEndDate));
            }

            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary> 
        public IList<MELSALIN.Model.StockCheck> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.StockCheck> GetAllList()
        {
            // An empty filter returns every record.
            return dal.GetList("");
        }

        /// <summary>
        /// 转义SQL字符串中的单引号
        /// </summary>
        private static string SafeSqlValue(string value)
        {
            // Doubles each single quote so the value stays inside its quoted SQL literal, and null
            // comes back as null.
            return value == null ? null : value.Replace("'", "''");
        }
        #endregion  BasicMethod
    }
}
