/*
 * Records member card changes and keeps the member's ID in step with them. Add stores the change
 * record first and then asks the Insider business object to move the member from the old ID to the
 * new one. Update and Delete touch only the change record and never undo that move. The remaining
 * methods forward to the data layer, and per-shop lists escape the user's ShopID into the filter.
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
    /// 会员换卡记录
    /// </summary>
    public class InsiderCardChange
    {
        /// <summary>
        /// Shared data-access instance for the change records only; member IDs are updated through
        /// a separate Insider object.
        /// </summary>
        private readonly IInsiderCardChange dal = DataAccess.CreateInsiderCardChange();
        public InsiderCardChange()
        { }
        #region  BasicMethod



        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter para = new ServerParameter();
            string strid = "";
            // Retries the server string until Exists no longer finds it as a ChangeID.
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
        public bool Exists(string ChangeID)
        {
            return dal.Exists(ChangeID);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderCardChange model)
        {
            dal.Add(model);
            //更新会员卡号
            Insider BllInsider = new Insider();
            // Runs only after the change record is stored; the two writes are separate calls, so
            // an exception from UpdateID leaves the stored change record in place.
            BllInsider.UpdateID(model.OldInsiderID, model.NewInsiderID);


        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderCardChange model)
        {
            dal.Update(model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ChangeID)
        {
            dal.Delete(ChangeID);
        }



        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.InsiderCardChange GetModel(string ChangeID)
        {
            return dal.GetModel(ChangeID);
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
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {
            // For shop A01 the filter is ShopID = 'A01'; only ShopID is taken from the user.
            return dal.GetDataSet(String.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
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
        public IList<MELSALIN.Model.InsiderCardChange> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <param name="MdlUser">皮肤中的UserInfo</param>
        /// <returns></returns>
        public IList<MELSALIN.Model.InsiderCardChange> GetList(MELSALIN.Model.Users MdlUser)
        {
            // Same shop filter as the DataSet overload, returned as a list of models.
            return dal.GetList(String.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public IList<MELSALIN.Model.InsiderCardChange> GetAllList()
        {
            // Passes an empty filter through GetList(string).
            return GetList("");
        }


        #endregion  BasicMethod
    }
}
