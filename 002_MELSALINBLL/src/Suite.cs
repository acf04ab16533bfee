/*
 * Business layer for package suites, forwarding storage to an ISuite data object. Before most
 * shop-based queries it resolves which shop owns the suites. A shop that is not the head but is
 * directly run uses the head shop's ID, found through Shop.GetModelHead, and any other shop uses
 * its own ID. The resolved ID, with quotes doubled by SqlEscape, forms the where clause, so a
 * direct branch and the head see the same suite list.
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
	/// 套包 三层业务逻辑接口
	/// </summary>
	public class Suite
	{
		/// <summary>
		/// Created once per instance by the factory.
		/// </summary>
		private readonly ISuite dal = MELSALIN.DALFactory.DataAccess.CreateSuite();
		public Suite ()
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
                // Repeats until dal.Exists reports the server date-time string unused.
                strMaxID = ServerParameterObject.GetServerDateTimeString();
            } while (dal.Exists(strMaxID));
            return strMaxID;
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string SuiteID)
		{
			return dal.Exists(SuiteID);
		}

		/// <summary>
		/// 增加套包
		/// </summary>
		public void Add(MELSALIN.Model.Suite model)
		{
			dal.Add(model);
		}

		/// <summary>
		/// 更新套包
		/// </summary>
		public void Update(MELSALIN.Model.Suite model)
		{
			dal.Update(model);
		}

		/// <summary>
		/// 删除套包
		/// </summary>
		public void Delete(string SuiteID)
		{
			dal.Delete(SuiteID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Suite GetModel(string SuiteID)
		{
			return dal.GetModel(SuiteID);
		}
        /// <summary>
        /// 根据名称获取数据
        /// </summary>
        public MELSALIN.Model.Suite GetModel(MELSALIN.Model.Users MdlUser, string SuiteName)
        {
            // Starts with the user's shop, which is replaced only by the rule below.
            string ShopID = MdlUser.ShopID;
            Shop BllShop = new Shop();
            MELSALIN.Model.Shop MdlShop = BllShop.GetModel(MdlUser.ShopID);
            bool WhetherDirect = MdlShop.WhetherDirect;
            bool WhetherHead = MdlShop.WhetherHead;
            // Head shops and shops not marked direct keep their own ID; only a direct non-head
            // shop switches to the head's ID.
            if (!WhetherHead)
            {
                if (WhetherDirect)
                {
                    ShopID = BllShop.GetModelHead().ShopID;
                }
            }
            // The name must match exactly within the resolved shop; the first match is returned,
            // or null when there is none.
            IList<MELSALIN.Model.Suite> ModelList = dal.GetList(string.Format("ShopID = '{0}' And SuiteName ='{1}'", SqlEscape(ShopID), SqlEscape(SuiteName)));
            if (ModelList.Count > 0)
            {
                return ModelList[0];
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
        /// 获取指定门店的所有套包数据列表
        /// </summary>
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {
            string ShopID = MdlUser.ShopID;
            Shop BllShop = new Shop();
            MELSALIN.Model.Shop MdlShop = BllShop.GetModel(MdlUser.ShopID);
            bool WhetherDirect = MdlShop.WhetherDirect;
            bool WhetherHead = MdlShop.WhetherHead;
            if (!WhetherHead)
            {
                if (WhetherDirect)
                {
                    ShopID = BllShop.GetModelHead().ShopID;
                }
            }
            // Same resolution as above, with no freeze filter.
            return dal.GetDataSet(string.Format("ShopID = '{0}'", SqlEscape(ShopID)));
        }
        /// <summary>
        /// 获取指定门店的未冻结或已冻结的所有套包数据列表
        /// </summary>
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser, bool WhetherFreeze)
        {
            string ShopID = MdlUser.ShopID;
            Shop BllShop = new Shop();
            MELSALIN.Model.Shop MdlShop = BllShop.GetModel(MdlUser.ShopID);
            bool WhetherDirect = MdlShop.WhetherDirect;
            bool WhetherHead = MdlShop.WhetherHead;
            if (!WhetherHead)
            {
                if (WhetherDirect)
                {
                    ShopID = BllShop.GetModelHead().ShopID;
                }
            }
            // The freeze flag goes in as the literal 1 or 0, not as a quoted string.
            return dal.GetDataSet(string.Format("ShopID = '{0}' and WhetherFreeze = {1}", SqlEscape(ShopID), WhetherFreeze ? "1" : "0"));
        }
        /// <summary>
        /// 获取指定门店的所有套包数据列表
        /// </summary>
        public DataSet GetDataSet(MELSALIN.Model.Shop MdlShop)
        {
            // The caller's shop model is used as given, so no lookup is made for the starting
            // shop; a Shop instance is created only when the head's ID is needed.
            string ShopID = MdlShop.ShopID;
            bool WhetherDirect = MdlShop.WhetherDirect;
            bool WhetherHead = MdlShop.WhetherHead;
            if (!WhetherHead)
            {
                if (WhetherDirect)
                {
                    Shop BllShop = new Shop();
                    ShopID = BllShop.GetModelHead().ShopID;
                }
            }
            return dal.GetDataSet(string.Format("ShopID = '{0}'", SqlEscape(ShopID)));
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            // An empty where clause requests every suite of every shop.
            return dal.GetDataSet("");
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.Suite> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获取指定门店的所有套包数据列表
        /// </summary>
        public IList<MELSALIN.Model.Suite> GetAllListFromShop(MELSALIN.Model.Users MdlUser)
        {
            string ShopID = MdlUser.ShopID;
            Shop BllShop = new Shop();
            MELSALIN.Model.Shop MdlShop = BllShop.GetModel(MdlUser.ShopID);
            bool WhetherDirect = MdlShop.WhetherDirect;
            bool WhetherHead = MdlShop.WhetherHead;
            if (!WhetherHead)
            {
                if (WhetherDirect)
                {
                    ShopID = BllShop.GetModelHead().ShopID;
                }
            }
            // Returns model objects rather than a DataSet, with the same resolution as the DataSet
            // overloads.
            return dal.GetList(string.Format("ShopID = '{0}'", SqlEscape(ShopID)));
        }
        /// <summary>
        /// 获取指定门店的所有套包数据列表
        /// </summary>
        public IList<MELSALIN.Model.Suite> GetAllListFromShop(string ShopID)
        {
            // A copy is kept so that the argument still names the caller's shop after resolution.
            string _ShopID = ShopID;
            Shop BllShop = new Shop();
            MELSALIN.Model.Shop MdlShop = BllShop.GetModel(ShopID);
            bool WhetherDirect = MdlShop.WhetherDirect;
            bool WhetherHead = MdlShop.WhetherHead;
            if (!WhetherHead)
            {
                if (WhetherDirect)
                {
                    _ShopID = BllShop.GetModelHead().ShopID;
                }
            }
            return dal.GetList(string.Format("ShopID = '{0}'", SqlEscape(_ShopID)));
        }
        /// <summary>
        /// 获取指定套包类型的所有套包列表
        /// </summary>
        public IList<MELSALIN.Model.Suite> GetListFromSuiteType(string SuiteTypeID)
        {
            // Filters by suite type only, with no shop resolution, so suites of every shop with
            // that type are returned.
            return dal.GetList(string.Format("SuiteTypeID ='{0}'", SqlEscape(SuiteTypeID)));
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.Suite> GetAllList()
		{
            return GetList("");
		}
        /// <summary>
        /// 转义SQL字符串中的单引号
        /// </summary>
        private static string SqlEscape(string Value)
        {
            // Doubles single quotes, so "A'B" becomes "A''B"; null stays null and formats as
            // empty.
            return Value == null ? null : Value.Replace("'", "''");
        }
	}
}
