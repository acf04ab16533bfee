using System;
using System.Collections.Generic;
using MELSALIN.Model;
using System.Data;
using MELSALIN.DALFactory;
using MELSALIN.Common;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 仓库进货表
    /// </summary>
    public class WareIn
    {
        /// <summary>
        /// The data-access object comes from the factory once per instance.
        /// </summary>
        private readonly MELSALIN.IDAL.IWareIn dal = DataAccess.CreateWareIn();
        public WareIn()
        { }
        #region  BasicMethod

        /// <summary>
        /// 获得订单号
        /// </summary>
        /// <returns></returns>
        public string GetMaxID(string ShopID)
        {
            ServerParameter mdlsp = new ServerParameter();
            // Only the first eight characters of the server time are kept as the date part of the
            // id.
            string tem_orderid = mdlsp.GetServerDateTimeString().Substring(0, 8);
            int i = 0;
            string tem_orderid2 = "";
            do
            {
                // The sequence starts at 1 and is padded to two digits, e.g. RK + shop + date +
                // 01. Right keeps only the last two digits, so at most 99 ids exist per shop
                // and day.
                i = i + 1;
                if (i > 99)
                    throw new InvalidOperationException("No free order number is left for this shop today.");
                tem_orderid2 = string.Format("RK{0}{1}{2}",
                    ShopID, tem_orderid,
                    Microsoft.VisualBasic.Strings.Right("00" + i.ToString(), 2)
                    ).ToUpper();
            } while (dal.Exists(tem_orderid2));
            return tem_orderid2;
        }

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareInID)
        {
            return dal.Exists(WareInID);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.WareIn model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.WareIn model)
        {
            dal.Update(model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string WareInID)
        {
            dal.Delete(WareInID);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.WareIn GetModel(string WareInID)
        {
            return dal.GetModel(WareInID);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }
        /// <summary>
        /// 获得所有数据
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        #endregion  BasicMethod
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.WareIn> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.WareIn> GetAllList()
        {
            return this.GetList("");
        }
    }
}
