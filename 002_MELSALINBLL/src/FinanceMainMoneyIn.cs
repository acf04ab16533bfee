using System;
using System.Collections.Generic;
using MELSALIN.Model;
using System.Data;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 财务-主账目 进
    /// </summary>
    public class FinanceMainMoneyIn
    {
        /// <summary>
        /// The data-access object comes from the factory once per instance.
        /// </summary>
        private readonly MELSALIN.IDAL.IFinanceMainMoneyIn dal = DataAccess.CreateFinanceMainMoneyIn();
        public FinanceMainMoneyIn()
        { }
        #region  BasicMethod
        /// <summary>
        /// 获取页类的Maxid
        /// </summary>
        /// <param name="OrderID"></param>
        /// <returns></returns>
        public string GetMaxID(string OrderID)
        {
            // Replaces the first two characters of the order id with SF and appends the next
            // index, e.g. order DX01 with 2 existing rows gives SF013. The order id must be at
            // least two characters long or Substring throws.
            return "SF" + OrderID.Substring(2) + GetMaxIndex(OrderID).ToString();
        }
        public int GetMaxIndex(string OrderID)
        {
            // The index is the row count plus one, or the next free one after it when a row was
            // deleted. The index is not padded, so its width grows from 9 to 10.
            int index = dal.GetDataSet("OrderID='" + SqlText(OrderID) + "'").Tables[0].Rows.Count + 1;
            while (dal.Exists("SF" + OrderID.Substring(2) + index.ToString()))
                index++;
            return index;
        }
        /// <summary>
        /// 转义查询条件中的单引号
        /// </summary>
        private static string SqlText(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string FinanceID)
        {
            return dal.Exists(FinanceID);
        }
        /// <summary>
        /// 套系订单中是否存在该记录 true：套系订单编号  false：服务单编号
        /// </summary>
        /// <param name="OrderID"></param>
        /// <param name="WhetherOrderID"></param>
        /// <returns></returns>
        public bool Exists(string OrderID,bool WhetherOrderID)
        {
            // In the true case the value is matched against OrderID, and any matching row
            // counts; the false case looks the value up as a ServiceID.
            if (WhetherOrderID)
            {
                DataSet ds = dal.GetDataSet(string.Format(
                    "OrderID = '{0}'", SqlText(OrderID)));
                if (ds.Tables[0].Rows.Count >= 1)
                    return true;
                else
                    return false;
            }
            else
            {
                return dal.GetDataSet(string.Format(
                    "ServiceID = '{0}'", SqlText(OrderID))).Tables[0].Rows.Count >= 1;
            }
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.FinanceMainMoneyIn model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.FinanceMainMoneyIn model)
        {
            dal.Update(model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string FinanceID)
        {
            dal.Delete(FinanceID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.FinanceMainMoneyIn GetModel(string FinanceID)
        {
            return dal.GetModel(FinanceID);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }


        /// <summary>
        /// 获取所有已完成，但尚未结算的订单
        /// </summary>
        /// <param name="ShopID"></param>
        /// <returns></returns>
        public DataSet GetAllNotFinishService(string ShopID)
        {
            return dal.GetAllNotFinishService(ShopID);
        }

        /// <summary>
        /// 获得所有数据
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {
            string strWhere = string.Format("ShopID = '{0}'", SqlText(MdlUser.ShopID));
            return dal.GetDataSet(strWhere);
        }
        #endregion  BasicMethod

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceMainMoneyIn> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获取未结算列表
        /// </summary>
        /// <param name="ShopID"></param>
        /// <returns></returns>
        public IList<MELSALIN.Model.FinanceMainMoneyIn> GetList(string ShopID, bool WhetherSettle)
        {
            // The flag is written as 1 or 0 to match a bit column.
            string strWhere = string.Format("ShopID = '{0}' and WhetherSettle = {1}", SqlText(ShopID), (WhetherSettle ? "1" : "0"));
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获取当天列表
        /// </summary>
        /// <param name="ShopID"></param>
        /// <returns></returns>
        public IList<MELSALIN.Model.FinanceMainMoneyIn> GetList(string ShopID, DateTime MoneyDate)
        {
            // Matches only rows whose MoneyDate equals midnight of that day; a stored time of day
            // would not match.
            string strWhere = string.Format("ShopID = '{0}' and MoneyDate = '{1}'", SqlText(ShopID), MoneyDate.ToString("yyyy-MM-dd"));
            return dal.GetList(strWhere);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceMainMoneyIn> GetList(MELSALIN.Model.Users MdlUser)
        {
            string strWhere = string.Format("ShopID = '{0}'", SqlText(MdlUser.ShopID));
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceMainMoneyIn> GetAllList()
        {
            return this.GetList("");
        }
        /// <summary>
        /// 执行总账结算
        /// </summary>
        /// <returns></returns>
        public decimal Settle(string ShopID)
        {
            // The settlement itself and the amount it returns are decided entirely by the data
            // layer.
            return dal.Settle( ShopID);
        }
        /// <summary>
        /// 获取今天进账
        /// </summary>
        /// <param name="ShopID"></param>
        /// <returns></returns>
        public decimal GetThisMoney(string ShopID)
        {
            return dal.GetThisMoney(ShopID);
        }
    }
}
