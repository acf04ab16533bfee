/*
 * Business-layer wrapper for shop records that forwards each call to a factory-made data-access
 * object. It adds two behaviours: adding a shop also creates an administrator account for it, and
 * GetModelHead looks up the head shop. Filters are raw SQL fragments that are passed straight
 * through.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
namespace MELSALIN.BLL
{
	/// <summary>
	///门店
	/// </summary>
	public class Shop
	{
		/// <summary>
		/// Every member below delegates to this factory-made implementation.
		/// </summary>
		private readonly IShop dal=DataAccess.CreateShop();
		public Shop()
		{}
        /// <summary>
        /// 是否存在记录
        /// </summary>
        public bool Exists(string ShopID)
        {
            return dal.Exists(ShopID);
        }
		/// <summary>
		/// 增加记录
		/// </summary>
		public void Add(MELSALIN.Model.Shop model)
		{
			// The shop row is written first, and the admin user then refers to it through ShopID.
			// The shop insert and the user insert are separate calls.
			dal.Add(model);

            #region 增加管理员

            Users UsersBll = new Users();
            MELSALIN.Model.Users mdlUsers = new MELSALIN.Model.Users();
            // The user ID comes from the Users business class, the same way the other classes get
            // theirs.
            mdlUsers.UserID = UsersBll.GetMaxID();
            mdlUsers.UserName = "admin";
            // The default password is stored as an MD5 hash produced by StringPlus.
            mdlUsers.UserPwd = MELSALIN.Common.StringPlus.Md5Encrypt("123456");
            mdlUsers.WhetherAdmin = true;
            mdlUsers.WhetherFreeze = false;
            mdlUsers.TrueName = "管理员";
            mdlUsers.ShopID = model.ShopID;
            mdlUsers.Remark = "添加分店时自动添加的分店管理员 ";
            mdlUsers.Headship = "管理员";
            mdlUsers.Inf2 = "";
            UsersBll.Add(mdlUsers);

            #endregion
        }

		/// <summary>
		/// 修改记录
		/// </summary>
		public void Update(MELSALIN.Model.Shop model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除记录
		/// </summary>
		public void Delete(string ShopID)
		{
			dal.Delete(ShopID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Shop GetModel(string ShopID)
		{
			return dal.GetModel(ShopID);
		}
        /// <summary>
        /// 得到总店对象实体
        /// </summary>
        public MELSALIN.Model.Shop GetModelHead()
        {
            // Returns the first row flagged WhetherHead = 1, or null when no shop has that flag.
            IList<MELSALIN.Model.Shop> ilShop = dal.GetList("WhetherHead = 1");
            if (ilShop.Count > 0)
            {
                return ilShop[0];
            }
            return null;
        }

		/// <summary>
		/// 获得记录列表
		/// </summary>
		public System.Data.DataSet GetDataSet(string strWhere)
		{
			return dal.GetDataSet(strWhere);
		}
		/// <summary>
		/// 获得所有记录
		/// </summary>
		public System.Data.DataSet GetAllDataSet()
		{
			return dal.GetDataSet("");
		}
		/// <summary>
		/// 获得记录列表
		/// </summary>
		public IList<MELSALIN.Model.Shop> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
		/// <summary>
		/// 获得所有记录
		/// </summary>
		public IList<MELSALIN.Model.Shop> GetAllList()
		{
			// Calls the string overload with an empty filter, which returns all rows.
			return GetList("");
		}
    }
}
