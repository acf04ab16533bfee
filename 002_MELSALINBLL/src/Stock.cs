/*
 * Business-layer entry for stock rows, forwarding to a data-access object from the DataAccess
 * factory. Rows can be reached by StockID or by the pair of ware ID and shop ID. Shop-scoped lists
 * filter on the user's escaped ShopID, and GetListAlert narrows that list to rows below their
 * minimum amount. The two Allow...WareIDDataSet methods pass a shop ID straight to dedicated
 * data-layer queries. New StockIDs come from the server date-time string, retried while already in
 * use.
 */
using System.Collections.Generic;
using System.Data;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    public class Stock
	{
		/// <summary>
		/// Factory-made data-access object, one per Stock instance, used by every method.
		/// </summary>
		private readonly IStock dal = DataAccess.CreateStock();
		public Stock()
		{}
		#region  增加
        #region  附加方法
        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter MdlServerTime = new ServerParameter();
            string MaxID = "";
            do
            {
                // Loops until Exists(StockID) is false for the server's current date-time string;
                // nothing is reserved, so the ID should go to Add before the next call.
                MaxID = MdlServerTime.GetServerDateTimeString();
            } while (dal.Exists(MaxID));
            return MaxID;
        } 
        #endregion

		#endregion
		#region  成员方法
		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string StockID)
		{
			return dal.Exists(StockID);
		}
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareID, string ShopID)
        {
            // Matches on the ware and shop pair instead of StockID; what counts as a match is
            // decided in the data layer.
            return dal.Exists(WareID, ShopID);
        }
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Stock model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Stock model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string StockID)
		{
			dal.Delete(StockID);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Stock GetModel(string StockID)
		{
			return dal.GetModel(StockID);
		}
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Stock GetModel(string WareID, string ShopID)
        {
            // Pair-keyed counterpart of GetModel(StockID), resolved in the data layer from the
            // same two values as the pair-keyed Exists.
            return dal.GetModel(WareID, ShopID);
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			return dal.GetDataSet(strWhere);
		}
        /// <summary>
        /// 获得所属门市部所有显示字段的数据列表
        /// </summary>
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {
            return dal.GetDataSet(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }
        /// <summary>
        /// 获得所有显示字段的数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }

		/// <summary>
        /// 一个部门下面的子库类型单号
		/// </summary>
        public DataSet GetAllowStockInWareIDDataSet(string ShopID)
		{
            // The shop ID is handed over as its own argument, not through a clause built here, so
            // no escaping happens in this layer.
            return dal.GetAllowStockInWareIDDataSet(ShopID);
		}
        /// <summary>
        /// 一个部门下面的子库类型单号
        /// </summary>
        public DataSet GetAllowStockOutWareIDDataSet(string ShopID)
        {
            return dal.GetAllowStockOutWareIDDataSet(ShopID);
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.Stock> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得所属门市部的数据列表
        /// </summary>
        public IList<MELSALIN.Model.Stock> GetList(MELSALIN.Model.Users MdlUser)
        {
            return dal.GetList(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }
        /// <summary>
        /// 获得所属门市警戒部的数据列表
        /// </summary>
        public IList<MELSALIN.Model.Stock> GetListAlert(MELSALIN.Model.Users MdlUser)
        {
            // Keeps only the user's shop rows where CurAmount - LeastAmount < 0. For example,
            // CurAmount 3 and LeastAmount 5 give -2 and the row is listed. CurAmount equal to
            // LeastAmount gives 0 and is not listed.
            return dal.GetList(string.Format("ShopID = '{0}' and (CurAmount - LeastAmount < 0)", SqlText.Escape(MdlUser.ShopID)));
        }
        /// <summary>
        /// 获得所有的数据列表
        /// </summary>
        public IList<MELSALIN.Model.Stock> GetAllList()
        {
            // Calls GetList with an empty clause, so no shop or amount filter is applied at this
            // layer.
            return GetList("");
        }
		#endregion
	}
}
