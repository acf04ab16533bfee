/*
 * Business logic for outbound stock orders: it generates order and bill numbers and turns
 * sales-out and purchase-return documents into outbound orders. It writes an order, its detail
 * rows and the matching stock-quantity changes as one batch of SQL statements run by
 * dal.ExecSqlTran. The document-specific Add/Update overloads map source rows into
 * StockWareOutDetail objects and pass them to the general Add/Update. Those assign detail IDs,
 * look up each ware by its trimmed name+material+spec key and queue the statements in MySQLList.
 * In the general Add/Update, stock rows are read outside the batch through MyBllStockWare, and
 * only the writes are queued.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data.SqlClient;

using MELSALIN.Model;
using MELSALIN.Common;
using MELSALIN.DBUtility;//Please add references
namespace MELSALIN.BLL
{
	/// <summary>
    /// 出库单管理
	/// </summary>
	public class StockWareOut
	{
        /// <summary>
        /// Statement batch for the current general Add or Update. Each of those calls replaces it
        /// with a new list before queueing anything, so nothing from an earlier call is carried
        /// over.
        /// </summary>
        private List<DbHelperSQL.SQLTranText> MySQLList;

        /// <summary>
        /// dal, dalDetail and dalStockWare build the statement objects queued in MySQLList; dal
        /// also runs the batch.
        /// </summary>
        private readonly MELSALIN.DAL.StockWareOut dal = new MELSALIN.DAL.StockWareOut();
        private readonly MELSALIN.DAL.StockWareOutDetail dalDetail = new MELSALIN.DAL.StockWareOutDetail();
        private readonly MELSALIN.DAL.StockWare dalStockWare = new MELSALIN.DAL.StockWare();
     
        /// <summary>
        /// Used for reads outside the transaction: new detail IDs and existing details come from
        /// MyBllStockWareOutDetail, and stock rows by name+material+spec key come from
        /// MyBllStockWare.
        /// </summary>
        private readonly MELSALIN.BLL.StockWareOutDetail MyBllStockWareOutDetail = new MELSALIN.BLL.StockWareOutDetail();
        private readonly MELSALIN.BLL.StockWare MyBllStockWare = new MELSALIN.BLL.StockWare();

		public StockWareOut()
		{}
        #region  BasicMethod

        /// <summary>
        /// 得到一个新的出库单ID
        /// </summary>
        public string GetMaxId()
        {
            string MyString = "";
            // Same pattern as the detail ID: the server date-time string is read again until no
            // outbound order has it as OrderID.
            do
            {
                MyString = Global.GetServerDateTimeString();
            } while (dal.Exists(MyString));
            return MyString;
        }
        /// <summary>
        /// 得到一个新的单据编号
        /// </summary>
        public string GetMaxBillId()
        {
            int i = 0;
            // Bill numbers are "SO", then the local date as yyMMdd, then a counter starting at 1,
            // e.g. SO + six date digits + "01". If that bill exists the loop tries "02", and so on
            // until ExistsBillID is false.
            string BillSign = "SO" + DateTime.Now.ToString("yyMMdd");
            string OrderID = "";
            do
            {
                i++;
                // The counter has at least two digits, so after 99 it continues with 100.
                OrderID = BillSign + i.ToString("00");
            } while (dal.ExistsBillID(OrderID));
            return OrderID;
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool ExistsBillID(string BillID)
        {
            return dal.ExistsBillID(BillID);
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string OrderID)
        {
            return dal.Exists(OrderID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.StockWareOut model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.StockWareOut model)
        {
            dal.Update(model);
        }

        /// <summary>
        /// 该方法主要用于销售出库中插入一个生成的销售出库单
        /// </summary>
        public  bool Add(MELSALIN.Model.WareOut model, List<MELSALIN.Model.WareOutDetail> list)
        {
            // Builds a new outbound header for a sales-out document with a new OrderID and BillID.
            // SoruceBillID points back to the sales document so Update can find it later through
            // GetModelBySourceBillID. DealDate is today's date without time.
            MELSALIN.Model.StockWareOut newModel = new MELSALIN.Model.StockWareOut();
            newModel.OrderID = this.GetMaxId();
            newModel.BillID = this.GetMaxBillId();
            newModel.SoruceBillID = model.OrderID;
            newModel.SourceBillName = "销售出库单";
            newModel.MaterialDate =model.OrderDate;
            newModel.MaterialMan = model.OrderMan;
            newModel.DealDate = DateTime.Now.Date;
            newModel.DealMan =model.OrderMan;
            newModel.MaterialDepartmentOut = "";
            newModel.SendMaterialMan ="";
            newModel.Remark = "销售自动出库";
           
            List<MELSALIN.Model.StockWareOutDetail> newList = new List<MELSALIN.Model.StockWareOutDetail>();
            foreach (MELSALIN.Model.WareOutDetail item in list)
            {
                // Detail IDs are left empty because the general Add assigns them; SumMoney is set
                // to 0 and the source Amount becomes WareCount.
                MELSALIN.Model.StockWareOutDetail newItem = new MELSALIN.Model.StockWareOutDetail {
                    ID = "",
                    OrderID = newModel.OrderID,
                    Price = item.Price, 
                    SumMoney = 0,
                    Useing = "", 
                    WareCount =item.Amount,
                    WareID = item.WareID,
                    WareName = item.WareName,
                    Unit = item.Unit,
                    Material = item.Material,
                    Spec = item.Spec,
                    Remark = "销售自动出库"
                };
                newList.Add(newItem);
           }
            // Delegates to the general Add, which checks each ware and runs everything as one
            // transaction; its false result or exception passes straight through.
            return this.Add(newModel, newList);
        }
        public bool Update(MELSALIN.Model.WareOut model, List<MELSALIN.Model.WareOutDetail> list)
        {
            // The outbound order is located through the sales document's OrderID stored as
            // SoruceBillID. With no such order, nothing is written and false is returned.
            MELSALIN.Model.StockWareOut newModel = this.GetModelBySourceBillID(model.OrderID);
           if(newModel==null)
            {
                return false;
            }
           
            // Only the date and person fields are refreshed from the source; OrderID, BillID,
            // DealDate and the remark stay as first created.
            newModel.MaterialDate = model.OrderDate;
            newModel.MaterialMan = model.OrderMan;
            newModel.DealMan = model.OrderMan;

            // Details are rebuilt in full rather than matched to old rows; the general Update
            // deletes the old ones and puts their stock back first.
            List<MELSALIN.Model.StockWareOutDetail> newList = new List<MELSALIN.Model.StockWareOutDetail>();
            foreach (MELSALIN.Model.WareOutDetail item1 in list)
            {
                MELSALIN.Model.StockWareOutDetail newItem = new MELSALIN.Model.StockWareOutDetail {
                    ID = "",
                    OrderID = newModel.OrderID, 
                    Price = item1.Price,
                    SumMoney = 0,
                    Useing = "",
                    WareCount = item1.Amount,
                    WareID = item1.WareID,
                    WareName = item1.WareName,
                    Unit = item1.Unit,
                    Material = item1.Material,
                    Spec = item1.Spec,
                    Remark = "销售自动出库"
                };
                newList.Add(newItem);
            }
            return this.Update(newModel, newList);
        }

        /// <summary>
        /// 该方法主要用于采购退货中插入一个生成的出库单
        /// </summary>
        public bool Add(MELSALIN.Model.WareInBack model, List<MELSALIN.Model.WareInBackDetail> list)
        {
            // Same mapping as the sales-out overload, but for a purchase-return document, with its
            // own SourceBillName and Remark text on header and details.
            MELSALIN.Model.StockWareOut newModel = new MELSALIN.Model.StockWareOut();
            newModel.OrderID = this.GetMaxId();
            newModel.BillID = this.GetMaxBillId();
            newModel.SoruceBillID = model.OrderID;
            newModel.SourceBillName = "采购退货单";
            newModel.MaterialDate = model.OrderDate;
            newModel.MaterialMan = model.OrderMan;
            newModel.DealDate = DateTime.Now.Date;
            newModel.DealMan = model.OrderMan;
            newModel.MaterialDepartmentOut = "";
            newModel.SendMaterialMan = "";
            newModel.Remark = "采购退货自动出库";

            List<MELSALIN.Model.StockWareOutDetail> newList = new List<MELSALIN.Model.StockWareOutDetail>();
            foreach (MELSALIN.Model.WareInBackDetail item in list)
            {
                MELSALIN.Model.StockWareOutDetail newItem = new MELSALIN.Model.StockWareOutDetail
                {
                    ID = "",
                    OrderID = newModel.OrderID,
                    Price = item.Price,
                    SumMoney = 0,
                    Useing = "",
                    WareCount = item.Amount,
                    WareID = item.WareID,
                    WareName = item.WareName,
                    Unit = item.Unit,
                    Material = item.Material,
                    Spec = item.Spec,
                    Remark = "采购退货自动出库"
                };
                newList.Add(newItem);
            }
            return this.Add(newModel, newList);
        }
        public bool Update(MELSALIN.Model.WareInBack model, List<MELSALIN.Model.WareInBackDetail> list)
        {
            // Mirrors the sales-out Update: it looks up the order by SoruceBillID, returns false
            // when none is found, then rebuilds all details.
            MELSALIN.Model.StockWareOut newModel = this.GetModelBySourceBillID(model.OrderID);
            if (newModel == null)
            {
                return false;
            }

            newModel.MaterialDate = model.OrderDate;
            newModel.MaterialMan = model.OrderMan;
            newModel.DealMan = model.OrderMan;

            List<MELSALIN.Model.StockWareOutDetail> newList = new List<MELSALIN.Model.StockWareOutDetail>();
            foreach (MELSALIN.Model.WareInBackDetail item1 in list)
            {
                MELSALIN.Model.StockWareOutDetail newItem = new MELSALIN.Model.StockWareOutDetail
                {
                    ID = "",
                    OrderID = newModel.OrderID,
                    Price = item1.Price,
                    SumMoney = 0,
                    Useing = "",
                    WareCount = item1.Amount,
                    WareID = item1.WareID,
                    WareName = item1.WareName,
                    Unit = item1.Unit,
                    Material = item1.Material,
                    Spec = item1.Spec,
                    Remark = "采购退货自动出库"
                };
                newList.Add(newItem);
            }
            return this.Update(newModel, newList);
        }
        /// <summary>
        /// 增加一条数据
        /// </summary>
        /// <returns></returns>
        public bool Add(MELSALIN.Model.StockWareOut Model, IList<MELSALIN.Model.StockWareOutDetail> SellOrderDetailList)
        {
            // A null header is treated as nothing to do and reported as success without touching
            // the database.
            if(Model == null)
            {
                return true;
            }
            MySQLList = new List<DbHelperSQL.SQLTranText>();
            try
            {
                //明细的ID
                int cou = 0;
                // The first new detail ID comes from the detail business class and is parsed as a
                // long; the rest follow consecutively, so with a first ID of N and three details
                // they get N, N+1 and N+2. A non-numeric ID string makes long.Parse throw, and the
                // SqlException handler below does not catch that.
                long MiseID = long.Parse(MyBllStockWareOutDetail.GetMaxId());
                //计算明细的ID
                foreach (MELSALIN.Model.StockWareOutDetail modelDetail in SellOrderDetailList)
                {
                    modelDetail.ID = (MiseID + cou).ToString();
                    cou++;
                }
                //生成增加出库单记录的SQL语句
                MySQLList.Add(dal.SqlToTransactionAdd(Model));
                //生成增加出库单明细的SQL语句和出库处理
                foreach (MELSALIN.Model.StockWareOutDetail modelDetail in SellOrderDetailList)
                {
                    //增加出库单明细的SQL语句
                    MySQLList.Add(dalDetail.SqlToTransactionAdd(modelDetail)); 
                    
                    //原有商品的数量处理
                    string strUniteField = modelDetail.WareName.ToString().Trim() + modelDetail.Material.ToString().Trim() + modelDetail.Spec.ToString().Trim();
                    // Stock rows are matched by the concatenated trimmed WareName, Material and
                    // Spec with no separator, so "Bolt", "Steel", "M8" give "BoltSteelM8"; WareID
                    // appears only in the warning text.
                    if (MyBllStockWare.ExistsUniteField(strUniteField))
                    {
                        // The stock row is read now, outside the transaction. Its ACount is set to
                        // the negated quantity (5 units out gives -5), and the update statement
                        // built from it is queued.
                        MELSALIN.Model.StockWare OldModelStcokWare = MyBllStockWare.GetModelUniteField(strUniteField);
                        //原有商品的数量处理
                        OldModelStcokWare.ACount = -modelDetail.WareCount;
                        MySQLList.Add(dalStockWare.SqlToTransactionUpdate(OldModelStcokWare));   
                    }
                    else
                    {
                        // A ware with no stock row stops the whole operation: a warning box is
                        // shown and false is returned before ExecSqlTran, so none of the
                        // statements already queued are run.
                        MessageBox.Show("仓库中编号为:" + modelDetail.WareID+"物品不存在,不能出库!","警告", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        return false;
                    }
                }
                // All queued statements run together: header first, then each detail insert
                // followed by its stock update. The result of ExecSqlTran is returned as-is.
                return dal.ExecSqlTran(MySQLList);
            }
            catch (SqlException E)
            {
                // Database errors are rethrown as a plain Exception carrying only the message, so
                // callers must catch Exception rather than SqlException.
                throw new Exception(E.Message);
            }
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public bool Update(MELSALIN.Model.StockWareOut Model, IList<MELSALIN.Model.StockWareOutDetail> SellOrderDetailList)
        {
            if (Model == null)
            {
                return true;
            }
            // Existing details are read before the batch is built, because the batch deletes them
            // and their quantities are needed to restore stock.
            IList<MELSALIN.Model.StockWareOutDetail> OldDetail = this.MyBllStockWareOutDetail.GetList(Model.OrderID);
            MySQLList = new List<DbHelperSQL.SQLTranText>();
            try
            {
                //生成更新出库单记录的SQL语句
                MySQLList.Add(dal.SqlToTransactionUpdate(Model));
                //原有明细的库存数量回退处理
                foreach (MELSALIN.Model.StockWareOutDetail modelDetail in OldDetail)
                {
                    //原有商品的数量处理
                    string strUniteField = modelDetail.WareName.ToString().Trim() + modelDetail.Material.ToString().Trim() + modelDetail.Spec.ToString().Trim();
                    // For each old detail the stock row is loaded and ACount is set to the
                    // positive old quantity, the reverse of the negative value used when it went
                    // out.
                    MELSALIN.Model.StockWare modelStcokWare = MyBllStockWare.GetModelUniteField(strUniteField);
                    // Old details whose ware has no stock row are skipped silently here, whereas a
                    // new detail with a missing ware aborts the update.
                    if (modelStcokWare != null)
                    {
                        //原有商品的数量处理
                        modelStcokWare.ACount =modelDetail.WareCount;
                        MySQLList.Add(dalStockWare.SqlToTransactionUpdate(modelStcokWare));
                    }
                }
                //出库单明细删除操作
                MySQLList.Add(dalDetail.SqlToTransactionDelete(Model.OrderID));
                //明细的ID
                int cou = 0;
                // At this point the batch holds the header update, the stock reversals and the
                // delete of all details for this OrderID. New IDs are then assigned from a fresh
                // GetMaxId exactly as in Add.
                long MiseID = long.Parse(MyBllStockWareOutDetail.GetMaxId());
                //计算明细的ID
                foreach (MELSALIN.Model.StockWareOutDetail modelDetail in SellOrderDetailList)
                {
                    modelDetail.ID = (MiseID + cou).ToString();
                    cou++;
                }
                //生成增加出库单明细的SQL语句和出库处理
                foreach (MELSALIN.Model.StockWareOutDetail modelDetail in SellOrderDetailList)
                {
                    //增加出库单明细的SQL语句
                    MySQLList.Add(dalDetail.SqlToTransactionAdd(modelDetail)); ;
                    //原有商品的数量处理
                    string strUniteField = modelDetail.WareName.ToString().Trim() + modelDetail.Material.ToString().Trim() + modelDetail.Spec.ToString().Trim();
                    // From here the steps match Add: queue each detail insert, check the ware by
                    // key, queue its stock deduction, and abort with a warning and false on a
                    // missing ware.
                    if (MyBllStockWare.ExistsUniteField(strUniteField))
                    {
                        MELSALIN.Model.StockWare OldModelStcokWare = MyBllStockWare.GetModelUniteField(strUniteField);
                        //原有商品的数量处理
                        OldModelStcokWare.ACount = -modelDetail.WareCount;
                        MySQLList.Add(dalStockWare.SqlToTransactionUpdate(OldModelStcokWare));
                    }
                    else
                    {
                        MessageBox.Show("仓库中编号为:" + modelDetail.WareID + "物品不存在,不能出库!", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        return false;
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
        /// 返回原明细中与该物品组合字段相同的第一条记录的数量
        /// </summary>
        private decimal OldOrderCount(string strUniteField,IList<MELSALIN.Model.StockWareOutDetail> MyOldDetail)
        {
            // Scans the details in order and returns the WareCount of the first whose trimmed
            // name+material+spec key equals strUniteField. It returns 0 when none matches or the
            // list is empty.
            decimal count = 0;
            foreach (MELSALIN.Model.StockWareOutDetail item in MyOldDetail)
            {
                string Myinvoice = item.WareName.ToString().Trim() + item.Material.ToString().Trim() + item.Spec.ToString().Trim();
                if (strUniteField == Myinvoice)
                {
                    count = item.WareCount;
                    return count;
                }
            }
            return 0;
        }


        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string OrderID)
		{
			
			// Only the DAL delete runs; unlike Update, this method queues no stock reversal.
			dal.Delete(OrderID);
		}
		
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.StockWareOut GetModel(string OrderID)
		{
			
			return dal.GetModel(OrderID);
		}

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.StockWareOut GetModelBySourceBillID(string SourceBillID)
        {

            // The source document ID is quoted with single quotes doubled. When several orders
            // share it the first in the returned list wins, and null is returned when there is
            // none.
            IList<MELSALIN.Model.StockWareOut> mylist = dal.GetList("SoruceBillID ='" + SqlEscape(SourceBillID) +"'");
            if(mylist.Count>0)
            {
                return mylist[0];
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
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        
        /// <summary>
		/// 获得数据列表
		/// </summary>
        public IList<MELSALIN.Model.StockWareOut> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 按条件查询出库单
        /// </summary>
        /// <param name="strFind"></param>
        /// <returns></returns>
        public IList<MELSALIN.Model.StockWareOut> GetList(string[] strFind)
        {
            // strFind must have at least four entries, in this order: bill ID, material person,
            // start date and end date. An empty string leaves that filter out.
            string BillID = strFind[0];
            string OrderMan = strFind[1];
            string SmallDate = strFind[2];
            string LargeDate = strFind[3];

            // "1=1" lets every filter be appended the same way with " And …"; with all four
            // entries empty the whole condition is just 1=1.
            string strWhere = "1=1";
            if (BillID != "")
            {
                strWhere = strWhere + string.Format(" And BillID='{0}'", SqlEscape(BillID));
            }
            if (OrderMan != "")
            {
                strWhere = strWhere + string.Format(" And MaterialMan='{0}'", SqlEscape(OrderMan));
            }
            if (SmallDate != "")
            {
                strWhere = strWhere + string.Format(" And DealDate>='{0}'", SqlEscape(SmallDate));
            }
            if (LargeDate != "")
            {
                // The end date gets " 23:59:59" appended so that rows dealt at any time on that
                // day are included.
                strWhere = strWhere + string.Format(" And DealDate<='{0} 23:59:59'", SqlEscape(LargeDate));
            }
            
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.StockWareOut> GetAllList()
        {
            return dal.GetList("");
        }

        private static string SqlEscape(string value)
        {
            // Doubles single quotes so a value cannot end the SQL string literal early, e.g. it's
            // becomes it''s; null stays null.
            return value == null ? null : value.Replace("'", "''");
        }
		#endregion  BasicMethod
	}
}
