/*
 * Business logic for lost membership cards. Recording a loss also moves the member's data from the
 * old card ID to the new one through the Insider business class. Every other operation hands its
 * work straight to a data-access object from DataAccess. Keys come from the server's date-time
 * string, retried until unused.
 */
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
    /// 会员卡遗失表
    /// </summary>
    public class InsiderCardLost
    {
        /// <summary>
        /// Data-access object for loss records, created by the factory when this class is
        /// constructed.
        /// </summary>
        private readonly MELSALIN.IDAL.IInsiderCardLost dal = DataAccess.CreateInsiderCardLost();
        public InsiderCardLost()
        { }
        /// <summary>
        /// Loops on the server timestamp until dal.Exists says no loss record has that ID.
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

        public bool Exists(string LostID)
        {
            return dal.Exists(LostID);
        }
        public void Add(MELSALIN.Model.InsiderCardLost model)
        {
            // The loss record is written first, and only then are the member's details re-keyed.
            // If the insert throws, the card IDs stay unchanged.
            dal.Add(model);
            //将新卡号绑定原来的信息
            Insider bllinsider = new Insider();
            // Replaces OldInsiderID with NewInsiderID through Insider.UpdateID, so the existing
            // member information follows the replacement card.
            bllinsider.UpdateID(model.OldInsiderID, model.NewInsiderID);
        }
        public void Update(MELSALIN.Model.InsiderCardLost model)
        {
            dal.Update(model);
        }
        public void Delete(string LostID)
        {
            dal.Delete(LostID);
        }
        public MELSALIN.Model.InsiderCardLost GetModel(string LostID)
        {

            return dal.GetModel(LostID);
        }
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {

            // Restricts the DataSet to the user's shop, with the ID passed through SqlText.Escape.
            return dal.GetDataSet(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }


        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得记录列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderCardLost> GetList(string strWhere)
        {
            IList<MELSALIN.Model.InsiderCardLost> list = dal.GetList(strWhere);
            return list;
        }

        public IList<MELSALIN.Model.InsiderCardLost> GetList(MELSALIN.Model.Users MdlUser)
        {

            IList<MELSALIN.Model.InsiderCardLost> list = dal.GetList(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
            return list;
        }

        public IList<MELSALIN.Model.InsiderCardLost> GetAllList()
        {
            return GetList("");
        }
    }
}
