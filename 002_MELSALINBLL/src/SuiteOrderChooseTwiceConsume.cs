/*
 * Business layer for secondary-consumption choices on suite orders, keeping stock in step with the
 * records. Add saves a record and then subtracts its WareAmount from the stock row of its ware,
 * creating that row if needed. Delete adds back the amounts of every record with the given
 * ServiceID before deleting. Both go through Ware for the ware and its stock shop and through
 * Stock for the stock row, and both skip wares whose WhetherStock is false.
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
	/// 套包二次消费转换 三层业务逻辑接口
	/// </summary>
	public class SuiteOrderChooseTwiceConsume
	{
		/// <summary>
		/// Created once per instance by the factory.
		/// </summary>
		private readonly ISuiteOrderChooseTwiceConsume dal = MELSALIN.DALFactory.DataAccess.CreateSuiteOrderChooseTwiceConsume();
		public SuiteOrderChooseTwiceConsume ()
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
        public void Add(MELSALIN.Model.SuiteOrderChooseTwiceConsume model)
		{
			// The record is saved before stock is touched; if the stock step fails, the record
			// remains.
			dal.Add(model);
            #region 更新产品
            Ware BLLWare = new Ware();
            Model.Ware MdlWare = BLLWare.GetModel(model.WareID);
            if ((MdlWare != null) && MdlWare.WhetherStock)
            {
                // The stock shop comes from Ware.GetWareShop rather than from the record.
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
                    // A missing stock row starts negative: consuming 3 creates it with CurAmount
                    // -3.
                    MdlStock.CurAmount = (decimal)-model.WareAmount;
                    MdlStock.LeastAmount = (decimal)MdlWare.LeastAmount;
                    BLLStock.Add(MdlStock);
                }
                else
                {
                    // An existing row is reduced: 10 on hand minus 3 consumed leaves 7.
                    MdlStock.CurAmount = MdlStock.CurAmount - (decimal)model.WareAmount;
                    BLLStock.Update(MdlStock);
                }
            }
            #endregion
        }
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.SuiteOrderChooseTwiceConsume model)
		{
			// Only the record changes; stock is not adjusted here.
			dal.Update(model);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
            #region 更新库存
            Ware BLLWare = new Ware();
            Stock BLLStock = new Stock();
            // The records are read before the delete, because afterwards their amounts could not
            // be found to restore.
            IList<Model.SuiteOrderChooseTwiceConsume> ModelConsumeList = GetList(string.Format("ServiceID ='{0}'", SqlEscape(ServiceID)));
            foreach (Model.SuiteOrderChooseTwiceConsume Consume in ModelConsumeList)
            {
                Model.Ware MdlWare = BLLWare.GetModel(Consume.WareID);
                if ((MdlWare != null) && MdlWare.WhetherStock)
                {
                    string ShopID = BLLWare.GetWareShop(MdlWare);
                    Model.Stock MdlStock = BLLStock.GetModel(MdlWare.WareID, ShopID);
                    // Stock rows that no longer exist are skipped, not recreated.
                    if (MdlStock != null)
                    {
                        // Adds the amount back: 7 on hand plus 3 restored returns to 10.
                        MdlStock.CurAmount = MdlStock.CurAmount + (decimal)Consume.WareAmount;
                        BLLStock.Update(MdlStock);
                    }
                }
            }
            #endregion
            // ServiceID is passed to the data layer only after all matching stock rows have been
            // restored.
            dal.Delete(ServiceID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderChooseTwiceConsume GetModel(string ServiceID)
		{
			return dal.GetModel(ServiceID);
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
		public IList<MELSALIN.Model.SuiteOrderChooseTwiceConsume> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderChooseTwiceConsume> GetList(string ServiceID, bool IsServiceID)
        {
            if (IsServiceID)
            {
                return dal.GetList(string.Format("ServiceID = '{0}'", SqlEscape(ServiceID)));
            }
            // With the flag false, the first argument is used as a raw where clause rather than as
            // a ServiceID.
            return dal.GetList(ServiceID);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderChooseTwiceConsume> GetAllList()
        {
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
