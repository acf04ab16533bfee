/*
 * Reads and writes wares, and resolves which shop's catalogue a shop should see. Wares belong to
 * shops through their ware type. Shop-scoped queries therefore filter on WareTypeID with a
 * subquery over WareType, and GetWareShop reads the shop from the ware's type. Before querying,
 * the lookup methods replace a direct shop that is not the head with the head shop. Head shops and
 * non-direct shops see their own wares. Other methods forward to the data layer, and GetMaxID
 * retries the server's date-time string until it is not an existing key.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.DALFactory;
using MELSALIN.IDAL;
using MELSALIN.Common;
using System.Collections;
using System.Data.SqlClient;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 商品
    /// </summary>
    public class Ware
    {
        /// <summary>
        /// Single data-access instance for all ware queries; Shop and WareType objects are created
        /// per call where needed.
        /// </summary>
        private readonly IWare dal = DataAccess.CreateWare();
        public Ware()
        { }
        #region  BasicMethod

        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter para = new ServerParameter();
            string strid = "";
            // Stops at the first server string that Exists reports as absent.
            do
            {
                strid = para.GetServerDateTimeString();
            }
            while (dal.Exists(strid));
            return strid;
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            return dal.Exists(ID);
        }

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        /// <param name="WareID">商品号</param>
        /// <param name="ShopID">门店号</param>
        /// <returns></returns>
        public bool Exists(string WareID, string ShopID)
        {
            // Checks a ware ID within one shop, separate from the single record key used by
            // Exists(ID).
            return dal.Exists(WareID, ShopID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.Ware model)
        {
            dal.Add(model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Ware model)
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
        /// 删除一条数据
        /// </summary>
        public void Delete(string WareID, string ShopID)
        {
            // Deletes by ware ID and shop together rather than by record key.
            dal.Delete(WareID, ShopID);
        }



        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Ware GetModel(string ID)
        {
            return dal.GetModel(ID);
        }
        /// <summary>
        /// 得到门店号
        /// </summary>
        /// <param name="MdlWare"></param>
        /// <returns></returns>

        public string GetWareShop(MELSALIN.Model.Ware MdlWare)
        {
            WareType MdlWareType = new WareType();
            // The shop comes from the ware's type, not from the ware itself.
            return MdlWareType.GetModel(MdlWare.WareTypeID).ShopID;
        }
        /// <summary>
        /// 得到门店号
        /// </summary>
        /// <param name="ID"></param>
        /// <returns></returns>

        public string GetWareShop(string ID)
        {
            MELSALIN.Model.Ware MdlWare = dal.GetModel(ID);
            if (MdlWare != null)
            {
                WareType MdlWareType = new WareType();
                return MdlWareType.GetModel(MdlWare.WareTypeID).ShopID;
            }
            else
            {
                // A ware that is not found gives an empty string instead of a shop ID.
                return "";
            }
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Ware GetModel(string WareID, string ShopID)
        {
            // Looks up the same ware-and-shop pair that Exists(WareID, ShopID) checks.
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
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.Ware> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }

        /// <summary>
        /// 获得数据列表(通过商品号)
        /// </summary>
        public IList<MELSALIN.Model.Ware> GetListFromWareID(string ShopID, string WareID)
        {
            string RigthShopID = ShopID;
            Shop MdlShop = new Shop();
            MELSALIN.Model.Shop TempMdlShop = MdlShop.GetModel(ShopID);
            // GetModel(ShopID) must return a shop; its head and direct flags choose which shop's
            // catalogue is searched.
            bool WhetherDirect = TempMdlShop.WhetherDirect;
            bool WhetherHead = TempMdlShop.WhetherHead;
            // Only a direct shop that is not the head is redirected. For a direct branch S2 whose
            // head is S1 the query uses S1, while the head shop and non-direct shops keep their
            // own ID.
            if (WhetherHead == false)
            {
                if (WhetherDirect == true)
                {
                    RigthShopID = MdlShop.GetModelHead().ShopID;
                }
            }
            // For ware W1 and shop S1 the clause is WareID ='W1' And WareTypeID in( Select
            // WareTypeID From WareType Where ShopID ='S1').
            return dal.GetList(String.Format("WareID ='{0}' And WareTypeID in( Select WareTypeID From WareType Where ShopID ='{1}')",
                SqlText.Escape(WareID),
                SqlText.Escape(RigthShopID)));
        }

        /// <summary>
        /// 获得数据列表(通过用户登录)
        /// </summary>
        public IList<MELSALIN.Model.Ware> GetListFromWareID(MELSALIN.Model.Users MdlUser, string WareID)
        {
            // Only the user's ShopID is used; shop resolution happens in the overload.
            return GetListFromWareID(MdlUser.ShopID, WareID);
        }
        /// <summary>
        /// 获得数据列表(通过商品长简称)
        /// </summary>
        public IList<MELSALIN.Model.Ware> GetListFromShortName(string ShopID, string ShortName)
        {
            string RigthShopID = ShopID;
            Shop MdlShop = new Shop();
            MELSALIN.Model.Shop TempMdlShop = MdlShop.GetModel(ShopID);
            bool WhetherDirect = TempMdlShop.WhetherDirect;
            bool WhetherHead = TempMdlShop.WhetherHead;
            if (WhetherHead == false)
            {
                if (WhetherDirect == true)
                {
                    RigthShopID = MdlShop.GetModelHead().ShopID;
                }
            }
            // Same shop resolution as GetListFromWareID, matching on ShortName instead of WareID.
            return dal.GetList(String.Format("ShortName ='{0}' And WareTypeID in( Select WareTypeID From WareType Where ShopID ='{1}')",
                SqlText.Escape(ShortName),
                SqlText.Escape(RigthShopID)));
        }
        /// <summary>
        /// 获得数据列表(通过用户登录)
        /// </summary>
        public IList<MELSALIN.Model.Ware> GetListFromShortName(MELSALIN.Model.Users MdlUser, string WareShortName)
        {
            return GetListFromShortName(MdlUser.ShopID, WareShortName);

        }
        /// <summary>
        /// 获得门店的所有商品数据列表
        /// </summary>
        public IList<MELSALIN.Model.Ware> GetAllListFromShop(string ShopID)
        {
            string RigthShopID = ShopID;
            Shop MdlShop = new Shop();
            MELSALIN.Model.Shop TempMdlShop = MdlShop.GetModel(ShopID);
            bool WhetherDirect = TempMdlShop.WhetherDirect;
            bool WhetherHead = TempMdlShop.WhetherHead;
            if (WhetherHead == false)
            {
                if (WhetherDirect == true)
                {
                    RigthShopID = MdlShop.GetModelHead().ShopID;
                }
            }
            // Returns every ware whose type belongs to the resolved shop.
            return dal.GetList(String.Format("WareTypeID in( Select WareTypeID From WareType Where ShopID ='{0}')", SqlText.Escape(RigthShopID)));
        }

        /// <summary>
        /// 获得某种类的数据列表
        /// </summary>
        /// <param name="WareTypeID"></param>
        /// <returns></returns>
        public IList<MELSALIN.Model.Ware> GetListFromWareType(string WareTypeID)
        {
            // Filters by type alone, with no shop resolution.
            return dal.GetList(String.Format("WareTypeID ='{0}'", SqlText.Escape(WareTypeID)));
        }

        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.Ware> GetAllList()
        {
            // Passes an empty filter through GetList(string).
            return GetList("");
        }

        #endregion
    }
}
