using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.DALFactory;
using MELSALIN.IDAL;
using MELSALIN.Common;
using System.Collections;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 商品出库记录
    /// </summary>
    public class WareOut
    {
        /// <summary>
        /// Records of stock taken out of storage.
        /// </summary>
        private readonly IWareOut dal = DataAccess.CreateWareOut();
        public WareOut()
        { }
        #region  BasicMethod

        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxID(string ShopID)
        {
            ServerParameter para = new ServerParameter();
            // Keeps the first 8 characters of the server timestamp, meaning the date part, so
            // numbers restart each day.
            string strid = para.GetServerDateTimeString().Substring(0, 8);
            int MaxID = 0;
            string RIDParams = "";
            do
            {
                // Counts up from 1 and stops at the first free number, for example CK + store ID +
                // date + 01, then 02.
                ++MaxID;
                if (MaxID > 100)
                {
                    throw new InvalidOperationException("No free outgoing order number is left for this shop today.");
                }
                // Strings.Right keeps two digits, so 100 gives 00, the last number tried; a day
                // can have at most 100 distinct numbers. The result is upper-cased.
                RIDParams = string.Format("CK{0}{1}{2}", ShopID, strid, Strings.Right("00" + MaxID.ToString(), 2)).ToUpper();
            }
            while (dal.Exists(RIDParams));
            return RIDParams;
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareOutID)
        {
            return dal.Exists(WareOutID);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.WareOut model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.WareOut model)
        {

            dal.Update(model);

        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string WareOutID)
        {


            dal.Delete(WareOutID);

        }



        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.WareOut GetModel(string WareOutID)
        {
            return dal.GetModel(WareOutID);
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
        public IList<MELSALIN.Model.WareOut> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public IList<MELSALIN.Model.WareOut> GetAllList()
        {
            return GetList("");
        }


        #endregion  BasicMethod
    }
}
