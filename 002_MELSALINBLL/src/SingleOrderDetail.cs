/*
 * Business logic for single-item order detail lines, which keeps the stock table in step with
 * them. Adding a line subtracts its quantity from the ware's stock in the shop given by
 * Ware.GetWareShop, and creates a stock row if none exists. Deleting an order's lines adds their
 * quantities back before the rows are removed. Condition strings put their values through SqlSafe,
 * which doubles single quotes.
 */
using System;
using System.Data;
using MELSALIN.Common;
using MELSALIN.Model;
using System.Collections;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 单项消费明细单
    /// </summary>
    public class SingleOrderDetail
    {
        /// <summary>
        /// Data-access object for detail rows, made by the factory for each instance.
        /// </summary>
        private readonly MELSALIN.IDAL.ISingleOrderDetail dal = DataAccess.CreateSingleOrderDetail();
        public SingleOrderDetail()
        { }

        /// <summary>
        /// Retries the server timestamp until it is not already a detail ID.
        /// </summary>
        public string GetMaxID()
        {
            MELSALIN.Common.ServerParameter sp = new MELSALIN.Common.ServerParameter();
            string strMaxID = "";

            do
            {
                strMaxID = sp.GetServerDateTimeString();
            } while (dal.Exists(strMaxID));

            return strMaxID;
        }

        public bool Exists(string  ID)
        {
            return dal.Exists(ID);
        }
        public void Add(MELSALIN.Model.SingleOrderDetail model)
        {
            // The detail row is saved before stock is touched; the stock change below depends only
            // on the model passed in.
            dal.Add(model);

            //处理库存
            MELSALIN.BLL.Ware bllware = new Ware();
            MELSALIN.Model.Ware mdlware = bllware.GetModel(model.WareID);
            // Only wares that exist and have WhetherStock set affect stock; other lines are saved
            // and nothing else happens.
            if ((mdlware != null) && mdlware.WhetherStock)
            {
                // The stock row is looked up by ware and the shop that Ware.GetWareShop picks for
                // that ware.
                string ShopID = bllware.GetWareShop(mdlware);
                MELSALIN.BLL.Stock bllstock = new Stock();
                MELSALIN.Model.Stock mdlstock = bllstock.GetModel(mdlware.WareID, ShopID);
                // When no stock row exists yet, one is built from the ware's own fields and
                // started at the negative of the ordered amount.
                if (mdlstock == null)
                {
                    mdlstock = new MELSALIN.Model.Stock();
                    mdlstock.StockID = bllstock.GetMaxID();
                    mdlstock.WareID = mdlware.WareID;
                    mdlstock.ShopID = ShopID;
                    mdlstock.WareName = mdlware.WareName;
                    mdlstock.Spec = mdlware.Spec;
                    mdlstock.Unit = mdlware.Unit;
                    mdlstock.ShortName = mdlware.ShortName;

                    // For example, selling 3 of a ware that has no stock row creates a row with
                    // CurAmount -3.
                    mdlstock.CurAmount = -model.WareAmount;
                    mdlstock.LeastAmount = mdlware.LeastAmount;
                    bllstock.Add(mdlstock);
                }
                else
                {
                    // With an existing row at 10 and WareAmount 3, CurAmount becomes 7. Nothing
                    // stops the result going below zero.
                    mdlstock.CurAmount -= model.WareAmount;
                    bllstock.Update(mdlstock);
                }
            }
        }
        /// <summary>
        /// Changes only the detail row; stock is not adjusted for a changed quantity.
        /// </summary>
        public void Update(MELSALIN.Model.SingleOrderDetail model)
        {
            dal.Update(model);
        }


        public void Delete(string OrderID)
        {
            //处理库存
            MELSALIN.BLL.Ware bllware = new Ware();
            MELSALIN.BLL.Stock bllstock = new Stock();
            // The order's lines must be read before dal.Delete removes them, because their
            // WareAmount values are needed to restore stock.
            IList<MELSALIN.Model.SingleOrderDetail> list = this.GetList(string.Format("OrderID ='{0}'", SqlSafe(OrderID)));
            foreach (MELSALIN.Model.SingleOrderDetail mdlSingleOrderDetail in list)
            {
                MELSALIN.Model.Ware mdlware = bllware.GetModel(mdlSingleOrderDetail.WareID);
                if ((mdlware != null) && mdlware.WhetherStock)
                {
                    String ShopID = bllware.GetWareShop(mdlware);
                    MELSALIN.Model.Stock mdlstock = bllstock.GetModel(mdlware.WareID, ShopID);
                    // Stock is restored only where a row already exists for that ware and shop; no
                    // new row is created here.
                    if (mdlstock != null)
                    {
                        mdlstock.CurAmount += mdlSingleOrderDetail.WareAmount;
                        bllstock.Update(mdlstock);
                    }
                }
            }
            // Removes the detail rows by OrderID after every stock adjustment has been written.
            dal.Delete(OrderID);
        }
        public MELSALIN.Model.SingleOrderDetail GetModel(string ID)
        {

            return dal.GetModel(ID);
        }
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }

        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得记录列表
        /// </summary>
        public IList<MELSALIN.Model.SingleOrderDetail> GetList(string strWhere)
        {
            IList<MELSALIN.Model.SingleOrderDetail> list = dal.GetList(strWhere);
            return list;
        }

        public IList<MELSALIN.Model.SingleOrderDetail> GetList(string OrderID, Boolean WhetherOrderID)
        {

            IList<MELSALIN.Model.SingleOrderDetail> list;
            // With true, the argument is an order ID turned into an equality condition. With
            // false, it is used as the whole condition string.
            if (WhetherOrderID)
                list = dal.GetList(string.Format("OrderID = '{0}'", SqlSafe(OrderID)));
            else
                list = dal.GetList(OrderID);

            return list;

        }

        /// <summary>
        /// 获得未取货记录列表
        /// </summary>
        public IList<MELSALIN.Model.SingleOrderDetail> GetNotTakedList(string OrderID)
        {
            // Keeps lines where WareAmount exceeds FinishAmount. For example, 5 ordered and 2
            // finished leaves 3, so the line is included, while 5 and 5 is left out.
            IList<MELSALIN.Model.SingleOrderDetail> list = dal.GetList(string.Format("OrderID = '{0}' and (WareAmount - FinishAmount) > 0 ", SqlSafe(OrderID)));
            return list;
        }

        /// <summary>
        /// Doubles every single quote, so O'Neil becomes O''Neil and stays inside its quoted SQL
        /// literal. Null is returned unchanged.
        /// </summary>
        private static string SqlSafe(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }


        public IList<MELSALIN.Model.SingleOrderDetail> GetAllList()
        {
            return GetList("");
        }
    }
}
