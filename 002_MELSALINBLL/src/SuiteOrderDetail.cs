/*
 * Business layer for suite order lines, keeping stock in step with them. Add saves a line and then
 * lowers the stock of its ware at the shop given by Ware.GetWareShop, creating the stock row when
 * it is missing. Delete restores the amounts of all lines with the given OrderID before removing
 * them. Wares whose WhetherStock is false are left out of both steps.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 套包订单明细 三层业务逻辑接口
	/// </summary>
	public class SuiteOrderDetail
	{
		/// <summary>
		/// Created once per instance by the factory.
		/// </summary>
		private readonly ISuiteOrderDetail dal = MELSALIN.DALFactory.DataAccess.CreateSuiteOrderDetail();
		public SuiteOrderDetail ()
		{}
        /// <summary>
        /// 取最大编码
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter ServerParameterObject = new ServerParameter();
            string strMaxID = "";
            do
            {
                // Loops until dal.Exists reports the server date-time string unused.
                strMaxID = ServerParameterObject.GetServerDateTimeString();
            } while (dal.Exists(strMaxID));
            return strMaxID;
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
		{
			return dal.Exists(ID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.SuiteOrderDetail model)
		{
			// The line is saved first; the stock changes follow and are not undone if they fail.
			dal.Add(model);
            #region 更新产品
            Ware BLLWare = new Ware();
            Model.Ware MdlWare = BLLWare.GetModel(model.WareID);
            if ((MdlWare != null) && MdlWare.WhetherStock)
            {
                string ShopID = BLLWare.GetWareShop(MdlWare);
                Stock BLLStock = new Stock();
                Model.Stock MdlStock = BLLStock.GetModel(MdlWare.WareID, ShopID);
                if (MdlStock == null)
                {
                    MdlStock = new Model.Stock();
                    MdlStock.StockID = BLLStock.GetMaxID();
                    MdlStock.WareID = MdlWare.WareID;
                    MdlStock.ShopID = ShopID;
                    MdlStock.WareName = MdlWare.WareName;
                    MdlStock.Spec = MdlWare.Spec;
                    MdlStock.Unit = MdlWare.Unit;
                    MdlStock.ShortName = MdlWare.ShortName;
                    // A new stock row starts at minus the line's amount, for example -2 for two
                    // units; LeastAmount is copied from the ware.
                    MdlStock.CurAmount = -model.WareAmount;
                    MdlStock.LeastAmount = (decimal)MdlWare.LeastAmount;
                    BLLStock.Add(MdlStock);
                }
                else
                {
                    // Existing stock is lowered: 5 on hand and 2 ordered leave 3.
                    MdlStock.CurAmount = MdlStock.CurAmount - model.WareAmount;
                    BLLStock.Update(MdlStock);
                }
            }
            #endregion
        }
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.SuiteOrderDetail model)
		{
			// Only the line is saved; stock is not recalculated here.
			dal.Update(model);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string OrderID)
		{
            #region 更新库存
            Ware BLLWare = new Ware();
            Stock BLLStock = new Stock();
            // Lines are read first, because after dal.Delete their amounts would no longer be
            // available to restore.
            IList<Model.SuiteOrderDetail> ModelDetailList = GetList(string.Format("OrderID ='{0}'", SqlEscape(OrderID)));
            foreach (Model.SuiteOrderDetail Detail in ModelDetailList)
            {
                Model.Ware MdlWare = BLLWare.GetModel(Detail.WareID);
                if ((MdlWare != null) && MdlWare.WhetherStock)
                {
                    string ShopID = BLLWare.GetWareShop(MdlWare);
                    Model.Stock MdlStock = BLLStock.GetModel(MdlWare.WareID, ShopID);
                    // Missing stock rows are skipped, not recreated.
                    if (MdlStock != null)
                    {
                        // 3 on hand plus the 2 from the line gives 5 again.
                        MdlStock.CurAmount = MdlStock.CurAmount + Detail.WareAmount;
                        BLLStock.Update(MdlStock);
                    }
                }
            }
            #endregion
            // Removal by OrderID happens last, once all stock has been restored.
            dal.Delete(OrderID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.SuiteOrderDetail GetModel(string ID)
		{
			return dal.GetModel(ID);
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
        public IList<MELSALIN.Model.SuiteOrderDetail> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderDetail> GetAllList()
        {
            // An empty where clause requests every line.
            return GetList("");
        }
        /// <summary>
        /// 转义SQL字符串中的单引号
        /// </summary>
        private static string SqlEscape(string Value)
        {
            // Doubles single quotes; null stays null.
            return Value == null ? null : Value.Replace("'", "''");
        }
	}
}
