/*
 * Business layer for ware albums, forwarding storage to an IWareAblum data object. Shop-based
 * lookups first resolve the owning shop through Shop: a directly run shop that is not the head is
 * pointed at the head shop's ID, and other shops keep their own. Exists and Delete with a ware and
 * shop pass the ShopID through unchanged, while GetModel and the list methods use the resolved ID.
 * The Users overloads forward the user's ShopID to the string versions.
 */
using System;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 产品相册 三层业务逻辑接口
	/// </summary>
	public class WareAblum
	{
		/// <summary>
		/// Created once per instance by the factory.
		/// </summary>
		private readonly IWareAblum dal = MELSALIN.DALFactory.DataAccess.CreateWareAblum();
		public WareAblum ()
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
        public bool Exists(string ID)
		{
			return dal.Exists(ID);
		}
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareID, string ShopID)
        {
            // ShopID is passed as given, with no head-shop resolution.
            return dal.Exists(WareID, ShopID);
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareAblum model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareAblum model)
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
        /// 删除指定产品在指定门店的相册信息
        /// </summary>
        public void Delete(string WareID, string ShopID)
        {
            // Removes by ware and by the ShopID exactly as passed.
            dal.Delete(WareID, ShopID);
        }
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareAblum GetModel(string ID)
		{
			return dal.GetModel(ID);
		}
        /// <summary>
        /// 查询指定门店的产品相册
        /// </summary>
        public MELSALIN.Model.WareAblum GetModel(string WareID, string ShopID)
        {
            string _ShopID = ShopID;
            Shop BllShop = new Shop();
            MELSALIN.Model.Shop MdlShop = BllShop.GetModel(ShopID);
            bool WhetherDirect = MdlShop.WhetherDirect;
            bool WhetherHead = MdlShop.WhetherHead;
            // Only a shop that is direct and not the head switches to the head's ID, so a direct
            // branch reads the head's album for the same ware.
            if (!WhetherHead)
            {
                if (WhetherDirect)
                {
                    _ShopID = BllShop.GetModelHead().ShopID;
                }
            }
            // The data layer is asked for this ware's album in the resolved shop.
            return dal.GetModel(WareID, _ShopID);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.WareAblum> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
        public IList<MELSALIN.Model.WareAblum> GetList(string ShopID, bool WhetherShopID)
		{
            string _ShopID = ShopID;
            Shop BllShop = new Shop();
            // The shop is looked up before the flag is checked, so the lookup happens even when
            // every row is returned.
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
            if (!WhetherShopID)
            {
                // With the flag false, the resolved shop is ignored and all albums are listed.
                return dal.GetList("");
            }
            return dal.GetList(string.Format("ShopID = '{0}'", SqlEscape(_ShopID)));
		}
        /// <summary>
        /// 查询指定门店的产品相册
        /// </summary>
        public IList<MELSALIN.Model.WareAblum> GetListFromAblumID(string ShopID, string AblumID)
        {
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
            // The album ID must match exactly within the resolved shop.
            return dal.GetList(string.Format("AblumID ='{0}' And ShopID = '{1}'", SqlEscape(AblumID), SqlEscape(_ShopID)));
        }
        /// <summary>
        /// 查询指定门店的产品相册
        /// </summary>
        public IList<MELSALIN.Model.WareAblum> GetListFromAblumID(MELSALIN.Model.Users MdlUser, string WareID)
        {
            // The second argument is forwarded as the album ID to the overload above.
            return GetListFromAblumID(MdlUser.ShopID, WareID);
        }
        /// <summary>
        /// 查询指定门店的产品相册
        /// </summary>
        public IList<MELSALIN.Model.WareAblum> GetListFromShortName(string ShopID, string ShortName)
        {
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
            // The short name must match exactly within the resolved shop.
            return dal.GetList(string.Format("ShortName ='{0}' And ShopID = '{1}'", SqlEscape(ShortName), SqlEscape(_ShopID)));
        }
        /// <summary>
        /// 查询指定门店的产品相册
        /// </summary>
        public IList<MELSALIN.Model.WareAblum> GetListFromShortName(MELSALIN.Model.Users MdlUser, string WareShortName)
        {
            return GetListFromShortName(MdlUser.ShopID, WareShortName);
        }
        /// <summary>
        /// 转义SQL字符串中的单引号
        /// </summary>
        private static string SqlEscape(string Value)
        {
            // Doubles single quotes, so "a'b" becomes "a''b"; null stays null and formats as
            // empty.
            return Value == null ? null : Value.Replace("'", "''");
        }
	}
}
