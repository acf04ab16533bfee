/*
 * Forwards shoot-out photo records to a data-access object made by the DataAccess factory. On top
 * of plain forwarding it adds three things: order-scoped lookups, a last-record helper and
 * server-time ID generation. The two-argument GetDataSet and GetList share one convention. With
 * the flag true, the string is an order ID wrapped in an escaped OrderID clause; with it false,
 * the string is already a where-clause and goes to the data layer as written.
 */
using System;
using System.Collections.Generic;
using System.Data;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    public class ShootOutPhoto
	{
		/// <summary>
		/// Created by the factory once per instance; all methods read and write through it.
		/// </summary>
		private readonly IShootOutPhoto dal = DataAccess.CreateShootOutPhoto();
		public ShootOutPhoto()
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
                // Re-reads the server date-time string until no stored record has that ID; the
                // value is free only until something else is added with it.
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
		public bool Exists(string ID)
		{
			return dal.Exists(ID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.ShootOutPhoto model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.ShootOutPhoto model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			dal.Delete(ID);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.ShootOutPhoto GetModel(string ID)
		{
			return dal.GetModel(ID);
		}
        /// <summary>
        /// 得到订单一个对象实体
        /// </summary>
        public MELSALIN.Model.ShootOutPhoto GetLastModel(string OrderID)
        {
            // Fetches every record for the order, with the order ID's single quotes doubled so a
            // value like A'1 yields OrderID = 'A''1'.
            IList<MELSALIN.Model.ShootOutPhoto> MdlShootOutPhotos = dal.GetList(string.Format("OrderID = '{0}'", SqlText.Escape(OrderID)));
            // Returns the element at Count - 1, which is the last record in whatever order the
            // data layer lists them; an order with no records gives null.
            return MdlShootOutPhotos.Count <= 0 ? null : MdlShootOutPhotos[MdlShootOutPhotos.Count - 1];
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			return dal.GetDataSet(strWhere);
		}
        /// <summary>
        /// 获得所有显示字段的数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string OrderID, bool WhetherOrderID)
        {
            // True means the string is an order ID and gets an exact OrderID match.
            if (WhetherOrderID)
            {
                return dal.GetDataSet(string.Format("OrderID = '{0}'", SqlText.Escape(OrderID)));
            }

            // With the flag false, the first argument is treated as a complete where-clause and
            // passed on as written.
            return dal.GetDataSet(OrderID);
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.ShootOutPhoto> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.ShootOutPhoto> GetList(string OrderID, bool WhetherOrderID)
        {
            if (WhetherOrderID)
            {
                return dal.GetList(string.Format("OrderID = '{0}'", SqlText.Escape(OrderID)));
            }

            // Same rule as the DataSet overload: without the flag the argument is the clause
            // itself, so an empty string adds no filter.
            return dal.GetList(OrderID);
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.ShootOutPhoto> GetAllList()
        {
            return GetList("");
        }
		#endregion
	}
}
