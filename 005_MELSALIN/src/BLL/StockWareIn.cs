/*
 * Creates and edits stock-in records, each a header with detail rows, and adjusts stored ware
 * quantities in one database transaction. Purchase receipts (WareIn) and sales returns
 * (WareOutBack) are converted into a StockWareIn header and detail list. These are passed to the
 * general Add and Update, which queue every statement in the shared MySQLList and run them with
 * ExecSqlTran. Each generated header stores the source order's OrderID in SoruceBillID, which is
 * how the Update overloads find the stock-in to change. Wares are keyed by UniteField, and HtTable
 * tracks those queued for insert during the current call.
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
    /// 其他入库主表
    /// </summary>
    public class StockWareIn
    {
        /// <summary>
        /// Statement builders for the header, detail and ware tables.
        /// </summary>
        private readonly MELSALIN.DAL.StockWareIn dal = new MELSALIN.DAL.StockWareIn();
        private readonly MELSALIN.DAL.StockWareInDetail dalDetail = new MELSALIN.DAL.StockWareInDetail();
        private readonly MELSALIN.DAL.StockWare dalStockWare = new MELSALIN.DAL.StockWare();

        /// <summary>
        /// Used for reads and ID generation, while inserts and updates go through the DAL fields
        /// above.
        /// </summary>
        private readonly MELSALIN.BLL.StockWareInDetail MyBllStockWareInDetail = new MELSALIN.BLL.StockWareInDetail();
        private readonly MELSALIN.BLL.StockWare MyBllStockWare = new MELSALIN.BLL.StockWare();

        /// <summary>
        /// A per-call statement queue that is recreated at the start of each general Add or Update
        /// and run as one transaction.
        /// </summary>
        private List<MELSALIN.DBUtility.DbHelperSQL.SQLTranText> MySQLList;
        /// <summary>
        /// Maps UniteField to ID for wares queued for insert in the current call, because such
        /// wares are not yet visible to ExistsUniteField.
        /// </summary>
        private Hashtable HtTable;

        public StockWareIn()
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
                // Keys come from the server's date-time string, and the loop repeats until no
                // stored record uses it.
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
            int MyStackPos = 0;
            // A bill number is "SI", the local date as yyMMdd and a counter from 01 upward, and
            // the first unused number is returned.
            string StrBillID = "SI" + DateTime.Now.ToString("yyMMdd");
            string strID = "";
            do
            {
                // The counter is padded to at least two digits and grows past 99 when needed.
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
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.StockWareIn model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.StockWareIn model)
        {
            dal.Update(model);
        }

        /// <summary>
        /// 采购自动入库
        /// </summary>
        /// <param name="model"></param>
        /// <param name="list"></param>
        /// <returns></returns>
        public bool Add(MELSALIN.Model.WareIn model, List<MELSALIN.Model.WareInDetail> list)
        {
            // The header gets fresh OrderID and BillID values and records the purchase order's
            // OrderID as its source. It takes its check date and people from the order, and its
            // deal date is today's local date with no time part.
            MELSALIN.Model.StockWareIn NewModel = new MELSALIN.Model.StockWareIn
                                                  {
                                                      OrderID = GetMaxId(),
                                                      BillID = GetMaxBillId(),
                                                      SoruceBillID = model.OrderID,
                                                      SourceBillName = "采购入库单",
                                                      CheckDate = model.OrderDate,
                                                      CheckMan = model.OrderMan,
                                                      DealDate = DateTime.Now.Date,
                                                      DealMan = model.OrderMan,
                                                      ProduceDepartment = "",
                                                      Remark = "采购自动入库"
                                                  };
            List<MELSALIN.Model.StockWareInDetail> NewDetaillist = new List<MELSALIN.Model.StockWareInDetail>();
            foreach (MELSALIN.Model.WareInDetail MyItem in list)
            {
                // Each purchase line becomes one detail row with SumCount set to the line's
                // Amount, EveryCount 1, EveryWeight 0 and EveryPrice from the line's Price. ID is
                // left empty because the general Add numbers the rows.
                MELSALIN.Model.StockWareInDetail MyOrderDetail = new MELSALIN.Model.StockWareInDetail
                                                                 {
                                                                     ID = "",
                                                                     OrderID = NewModel.OrderID,
                                                                     Equipment = "",
                                                                     WareID = MyItem.WareID,
                                                                     WareName = MyItem.WareName,
                                                                     Unit = MyItem.Unit,
                                                                     Material = MyItem.Material,
                                                                     Spec = MyItem.Spec,
                                                                     SumCount = MyItem.Amount,
                                                                     EveryCount = 1,
                                                                     EveryWeight = 0,
                                                                     EveryPrice = MyItem.Price,
                                                                     Remark = "采购自动入库"
                                                                 };
                NewDetaillist.Add(MyOrderDetail);
            }
            // NewDetaillist is a List, so this call resolves to the general Add overload, which
            // queues and runs the transaction.
            return Add(NewModel, NewDetaillist);
        }

        /// <summary>
        /// 采购自动修改
        /// </summary>
        /// <param name="model"></param>
        /// <param name="list"></param>
        public bool Update(MELSALIN.Model.WareIn model, List<MELSALIN.Model.WareInDetail> list)
        {
            // The stock-in is found through the purchase order's OrderID stored in SoruceBillID.
            // If none exists, nothing is changed and false is returned.
            MELSALIN.Model.StockWareIn MyOldmodel = GetModelBySourceBillID(model.OrderID);
            if (MyOldmodel == null) return false;

            // Only the check date and the people are refreshed, so OrderID, BillID, DealDate and
            // the other header fields keep their stored values.
            MyOldmodel.CheckDate = model.OrderDate;
            MyOldmodel.CheckMan = model.OrderMan;
            MyOldmodel.DealMan = model.OrderMan;

            IList<MELSALIN.Model.StockWareInDetail> NewList = new List<MELSALIN.Model.StockWareInDetail>();
            foreach (var MyItem in list)
            {
                // Rows are built as in the purchase Add, but they point at the existing OrderID.
                MELSALIN.Model.StockWareInDetail MyOrderDetail = new MELSALIN.Model.StockWareInDetail
                                                                 {
                                                                     ID = "",
                                                                     OrderID = MyOldmodel.OrderID,
                                                                     Equipment = "",
                                                                     WareID = MyItem.WareID,
                                                                     WareName = MyItem.WareName,
                                                                     Unit = MyItem.Unit,
                                                                     Material = MyItem.Material,
                                                                     Spec = MyItem.Spec,
                                                                     SumCount = MyItem.Amount,
                                                                     EveryCount = 1,
                                                                     EveryWeight = 0,
                                                                     EveryPrice = MyItem.Price,
                                                                     Remark = "采购自动入库"
                                                                 };
                NewList.Add(MyOrderDetail);
            }
            // NewList is typed as IList, which selects the general Update overload. That overload
            // reverses the old rows and replaces them with these.
            return Update(MyOldmodel, NewList);
        }
        /// <summary>
        /// 销售退货自动入库
        /// </summary>
        /// <param name="model"></param>
        /// <param name="list"></param>
        /// <returns></returns>
        public bool Add(MELSALIN.Model.WareOutBack model, List<MELSALIN.Model.WareOutBackDetail> list)
        {
            // Uses the same mapping as the purchase overload, with the sales-return order as the
            // source and its own source name and remark.
            MELSALIN.Model.StockWareIn NewModel = new MELSALIN.Model.StockWareIn
            {
                OrderID = GetMaxId(),
                BillID = GetMaxBillId(),
                SoruceBillID = model.OrderID,
                SourceBillName = "销售退货单",
                CheckDate = model.OrderDate,
                CheckMan = model.OrderMan,
                DealDate = DateTime.Now.Date,
                DealMan = model.OrderMan,
                ProduceDepartment = "",
                Remark = "销售退货自动入库"
            };
            List<MELSALIN.Model.StockWareInDetail> NewDetaillist = new List<MELSALIN.Model.StockWareInDetail>();
            foreach (MELSALIN.Model.WareOutBackDetail MyItem in list)
            {
                // Each returned line's Amount becomes SumCount, just as purchase lines do.
                MELSALIN.Model.StockWareInDetail MyOrderDetail = new MELSALIN.Model.StockWareInDetail
                {
                    ID = "",
                    OrderID = NewModel.OrderID,
                    Equipment = "",
                    WareID = MyItem.WareID,
                    WareName = MyItem.WareName,
                    Unit = MyItem.Unit,
                    Material = MyItem.Material,
                    Spec = MyItem.Spec,
                    SumCount = MyItem.Amount,
                    EveryCount = 1,
                    EveryWeight = 0,
                    EveryPrice = MyItem.Price,
                    Remark = "销售退货自动入库"
                };
                NewDetaillist.Add(MyOrderDetail);
            }
            // Also goes through the general Add, so returns and purchases adjust ware quantities
            // the same way.
            return Add(NewModel, NewDetaillist);
        }

        /// <summary>
        /// 销售退货自动修改
        /// </summary>
        /// <param name="model"></param>
        /// <param name="list"></param>
        public bool Update(MELSALIN.Model.WareOutBack model, List<MELSALIN.Model.WareOutBackDetail> list)
        {
            // Looks up the stock-in created for this return and returns false when none exists.
            MELSALIN.Model.StockWareIn MyOldmodel = GetModelBySourceBillID(model.OrderID);
            if (MyOldmodel == null) return false;

            MyOldmodel.CheckDate = model.OrderDate;
            MyOldmodel.CheckMan = model.OrderMan;
            MyOldmodel.DealMan = model.OrderMan;

            IList<MELSALIN.Model.StockWareInDetail> NewList = new List<MELSALIN.Model.StockWareInDetail>();
            foreach (var MyItem in list)
            {
                MELSALIN.Model.StockWareInDetail MyOrderDetail = new MELSALIN.Model.StockWareInDetail
                {
                    ID = "",
                    OrderID = MyOldmodel.OrderID,
                    Equipment = "",
                    WareID = MyItem.WareID,
                    WareName = MyItem.WareName,
                    Unit = MyItem.Unit,
                    Material = MyItem.Material,
                    Spec = MyItem.Spec,
                    SumCount = MyItem.Amount,
                    EveryCount = 1,
                    EveryWeight = 0,
                    EveryPrice = MyItem.Price,
                    Remark = "销售退货自动入库"
                };
                NewList.Add(MyOrderDetail);
            }
            // Replaces all detail rows of the stored stock-in through the general Update.
            return Update(MyOldmodel, NewList);
        }

        /// <summary>
        /// 自动入库
        /// </summary>
        public bool Add(MELSALIN.Model.StockWareIn Model, List<MELSALIN.Model.StockWareInDetail> OrderDetailList)
        {
            // A null header ends the call with true and queues nothing.
            if (Model == null) return true;
            MySQLList = new List<MELSALIN.DBUtility.DbHelperSQL.SQLTranText>();//用来存储Sql
            HtTable = new Hashtable();//用来存储新添加的配件
            try
            {
                //为入库详细表ID赋值
                int MyStackPos = 0;
                // Detail IDs are consecutive from the value GetMaxId returns, in list order, and
                // overwrite whatever the caller put in ID, so base 300 and two rows give 300 and
                // 301. long.Parse throws on a non-numeric value, and that exception is not caught
                // here.
                long MyMaxDetailID = long.Parse(MyBllStockWareInDetail.GetMaxId());
                foreach (var MyDr in OrderDetailList)
                {
                    MyDr.ID = (MyMaxDetailID + MyStackPos).ToString();
                    MyStackPos = MyStackPos + 1;
                }

                // The header insert comes first in the queue.
                MySQLList.Add(dal.SqlToTransactionAdd(Model));
                //循环处理配件表
                foreach (MELSALIN.Model.StockWareInDetail MyModelDetail in OrderDetailList)
                {
                    MySQLList.Add(dalDetail.SqlToTransactionAdd(MyModelDetail));
                    // UniteField joins the trimmed name, material and spec with no separator, so
                    // "Pipe", "Copper" and "15mm" give "PipeCopper15mm".
                    string strUniteField = MyModelDetail.WareName.ToString().Trim()
                    + MyModelDetail.Material.ToString().Trim()
                    + MyModelDetail.Spec.ToString().Trim();
                    // A ware counts as new only when it is neither stored nor already queued in
                    // this call.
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
                                                                   ACount = MyModelDetail.SumCount,
                                                                   UniteField = strUniteField
                                                               };
                        // The new ware starts with the received quantity, and its ID is remembered
                        // so that later rows for the same ware become updates.
                        MySQLList.Add(dalStockWare.SqlToTransactionAdd(MyStockWare));
                        HtTable.Add(MyStockWare.UniteField, MyStockWare.ID);
                        // Spaces out successive GetMaxId calls for new wares by 15 ms.
                        Thread.Sleep(15);
                    }
                    else
                    {
                        MELSALIN.Model.StockWare MyStockWare;
                        // A ware queued in this call has no stored row yet, so only its ID is
                        // known.
                        if (HtTable.Contains(strUniteField))
                        {
                            MyStockWare = new MELSALIN.Model.StockWare { ID = HtTable[strUniteField].ToString() };
                        }
                        else
                        {
                            MyStockWare = MyBllStockWare.GetModelUniteField(strUniteField);
                        }
                        // ACount is set to this row's SumCount alone, not added to the stock
                        // loaded by GetModelUniteField. The same value is used whether the ware
                        // was stored or was queued earlier in this call.
                        MyStockWare.ACount = MyModelDetail.SumCount;
                        MySQLList.Add(dalStockWare.SqlToTransactionUpdate(MyStockWare));
                    }
                }
                // Runs the whole queue at once and returns the data layer's result.
                return dal.ExecSqlTran(MySQLList);
            }
            catch (SqlException E)
            {
                // SQL errors are rethrown as a plain Exception with only the message, and other
                // exceptions pass through.
                throw new Exception(E.Message);
            }
        }

        /// <summary>
        /// 自动修改
        /// </summary>
        public bool Update(MELSALIN.Model.StockWareIn Model, IList<MELSALIN.Model.StockWareInDetail> SellOrderDetailList)
        {
            // A null header ends the call with true. Otherwise the old detail rows are read first,
            // before any statement is queued.
            if (Model == null) return true;
            IList<MELSALIN.Model.StockWareInDetail> MyOldDetail = MyBllStockWareInDetail.GetList(Model.OrderID);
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
                    // Wares that can no longer be found by UniteField are skipped in the reversal.
                    MELSALIN.Model.StockWare MyStockWare = MyBllStockWare.GetModelUniteField(strUniteField);
                    if (MyStockWare != null)
                    {
                        // Each old row's quantity is queued negated, the opposite of the SumCount
                        // that the general Add queued for the same row, so an old SumCount of 5
                        // gives -5.
                        MyStockWare.ACount = -MyDr.SumCount;
                        MySQLList.Add(dalStockWare.SqlToTransactionUpdate(MyStockWare));
                    }
                }


                //删除旧的订单配件
                MySQLList.Add(dalDetail.SqlToTransactionDelete(Model.OrderID));

                //为订单详细表ID赋值
                int MyStackPos = 0;
                // All old detail rows of this OrderID have been queued for deletion, and the new
                // rows get fresh consecutive IDs exactly as in Add.
                long MyMaxDetailID = long.Parse(MyBllStockWareInDetail.GetMaxId());
                foreach (var MyDr in SellOrderDetailList)
                {
                    MyDr.ID = (MyMaxDetailID + MyStackPos).ToString();
                    MyStackPos = MyStackPos + 1;
                }

                //循环处理配件表                
                foreach (MELSALIN.Model.StockWareInDetail MyModelDetail in SellOrderDetailList)
                {
                    MySQLList.Add(dalDetail.SqlToTransactionAdd(MyModelDetail));
                    string strUniteField = MyModelDetail.WareName.ToString().Trim()
                    + MyModelDetail.Material.ToString().Trim()
                    + MyModelDetail.Spec.ToString().Trim();
                    // The test checks stored wares plus HtTable. A ware reversed above still
                    // counts as stored, because nothing has executed yet.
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
                                                                ACount = MyModelDetail.SumCount,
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
                            NewModel = MyBllStockWare.GetModelUniteField(strUniteField);
                        }
                        // As in Add, the update carries only this row's SumCount, so with an old
                        // quantity of 5 and a new one of 8 the queue holds -5 and then 8 for that
                        // ware.
                        NewModel.ACount = MyModelDetail.SumCount;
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
        /// 删除一条数据
        /// </summary>
        public void Delete(string OrderID)
        {
            dal.Delete(OrderID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.StockWareIn GetModel(string OrderID)
        {
            return dal.GetModel(OrderID);
        }

        /// <summary>
        /// 通过来源单据ID得到一个对象实体
        /// </summary>
        public MELSALIN.Model.StockWareIn GetModelBySourceBillID(string SourceBillID)
        {
            // Quotes in the source ID are doubled before it goes into the filter. When several
            // stock-ins share the source, the first returned one is used, and null means there are
            // none.
            IList<MELSALIN.Model.StockWareIn> SellOrderList = dal.GetList("SoruceBillID ='" + SafeSqlValue(SourceBillID) + "'");
            if (SellOrderList.Count > 0)
            {
                return SellOrderList[0];
            }
            return null;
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
            // An empty filter string asks for all rows.
            return dal.GetDataSet("");
        }

        /// <summary>
        /// 获得数据列表
        /// </summary> 
        public IList<MELSALIN.Model.StockWareIn> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.StockWareIn> GetList(string[] strFind)
        {
            // strFind must hold at least four entries: bill number, check man, start date and end
            // date. An empty string leaves that filter out.
            string strBillId = strFind[0];
            string strCheckMan = strFind[1];
            string strStartDate = strFind[2];
            string strEndDate = strFind[3];

            // Starting from "1=1" lets every filter be appended with " And".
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
                // Adding " 23:59:59" to the end date takes in the whole last day.
                strWhere = strWhere + string.Format(" And DealDate<='{0} 23:59:59'", SafeSqlValue(strEndDate));
            }

            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.StockWareIn> GetAllList()
        {
            return dal.GetList("");
        }

        /// <summary>
        /// 转义SQL字符串中的单引号
        /// </summary>
        private static string SafeSqlValue(string value)
        {
            // Doubles single quotes for use inside a quoted SQL literal, and null stays null.
            return value == null ? null : value.Replace("'", "''");
        }
        #endregion  BasicMethod
    }
}
