/*
 * Business logic for service reminders of four kinds, numbered 0 to 3 by the RemindType enum and
 * stored as RemindTypeID. Reads and writes go through a data-access object from the DataAccess
 * factory, with filters built as SQL condition strings whose text values pass through SqlText. The
 * GetModel overloads pick the newest reminder for a service, or for a suite order by searching the
 * shoot, choose, final and take-good service tables in turn. GetSalesRoomCalendar gives a per-day
 * count for a calendar: it reads reminders for future days, the SuiteOrder stage tables for past
 * days, and both for today.
 */
using System;
using System.Collections.Generic;
using MELSALIN.Model;
using System.Data;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 服务-提醒
    /// </summary>
    public class Remind
    {
        /// <summary>
        /// Created per instance by the factory. Every query in this class goes through it, except
        /// the stage-table counts, which build their own SuiteOrder objects.
        /// </summary>
        private readonly MELSALIN.IDAL.IRemind dal = DataAccess.CreateRemind();
        /// <summary>
        /// 提醒类型
        /// </summary>
        public enum RemindType
        {
            /// <summary>
            /// 提醒拍摄
            /// </summary>
            RemindShoot,
            /// <summary>
            /// 提醒选片
            /// </summary>
            RemindChoose,
            /// <summary>
            /// 提醒终审
            /// </summary>
            RemindFinal,
            /// <summary>
            /// 提醒取货
            /// </summary>
            RemindTakeGood
        }

        public Remind()
        { }
        #region  BasicMethod

        /// <summary>
        /// 获取当前订单号
        /// </summary>
        /// <returns></returns>
        public string GetMaxID()
        {
            ServerParameter mdlsp = new ServerParameter();
            string tem_orderid = "";
            // Retries with a fresh server date-time string until Exists says no reminder has that
            // id, so the returned id was unused when checked.
            do
            {
                tem_orderid = mdlsp.GetServerDateTimeString();
            } while (dal.Exists(tem_orderid));
            return tem_orderid;
        }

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
        public void Add(MELSALIN.Model.Remind model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Remind model)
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
        public MELSALIN.Model.Remind GetModel(string ID)
        {
            return dal.GetModel(ID);
        }
        /// <summary>
        /// 通过服务内容和提醒类型返回最后一次提醒
        /// </summary>
        /// <param name="ServiceID"></param>
        /// <param name="RemindTypeID"></param>
        /// <returns></returns>
        public MELSALIN.Model.Remind GetModel(string ServiceID,int RemindTypeID)
        {
            // Despite the parameter name, the value is matched against the OrderID column. The
            // last row in the order the data layer returns is taken.
            IList<MELSALIN.Model.Remind> lstRemind = dal.GetList(string.Format(
                "OrderID ='{0}' And RemindTypeID = {1}", SqlText(ServiceID), RemindTypeID.ToString()));
            // An empty result means there is no reminder of that type for the order, and it is
            // reported as null rather than as an empty model.
            if (lstRemind.Count > 0)
                return lstRemind[lstRemind.Count - 1];//最新记录
            else
                return null;//无提醒
        }

        /// <summary>
        /// 套系订单是否关联提醒 true:套系订单编号 false:服务单编号
        /// </summary>
        /// <param name="SuiteOrderID"></param>
        /// <param name="WhetherSuiteOrderID"></param>
        /// <returns></returns>
        public MELSALIN.Model.Remind GetModel(string SuiteOrderID, int RemindTypeID,bool WhetherSuiteOrderID)
        {
            // True treats the value as a suite order id and searches its services stage by stage;
            // false treats it as a service id and defers to the two-argument overload.
            if (WhetherSuiteOrderID )
            {//套系订单编号
                // The subquery turns the suite order id into the ServiceIDs of its shooting rows.
                // A reminder found here wins even if later stages also have reminders of this
                // type.
                IList<MELSALIN.Model.Remind> lstRemind = dal.GetList(string.Format(
                    "OrderID in (Select ServiceID From SuiteOrderShoot Where OrderID ='{0}') And RemindTypeID = {1}", SqlText(SuiteOrderID), RemindTypeID.ToString()));
                if (lstRemind.Count > 0)
                    return lstRemind[lstRemind.Count - 1];//最新记录

                // Reached only when the shooting stage had no match; choose, then final, then
                // take-good are tried in that fixed order.
                lstRemind = dal.GetList(string.Format(
                    "OrderID in (Select ServiceID From SuiteOrderChoose Where OrderID ='{0}') And RemindTypeID = {1}", SqlText(SuiteOrderID), RemindTypeID.ToString()));
                if (lstRemind.Count > 0)
                    return lstRemind[lstRemind.Count - 1];

                lstRemind = dal.GetList(string.Format(
                    "OrderID in (Select ServiceID From SuiteOrderFinal Where OrderID ='{0}') And RemindTypeID = {1}", SqlText(SuiteOrderID), RemindTypeID.ToString()));
                if (lstRemind.Count > 0)
                    return lstRemind[lstRemind.Count - 1];

                lstRemind = dal.GetList(string.Format(
                    "OrderID in (Select ServiceID From SuiteOrderTakeGood Where OrderID ='{0}') And RemindTypeID = {1}", SqlText(SuiteOrderID), RemindTypeID.ToString()));
                if (lstRemind.Count > 0)
                    return lstRemind[lstRemind.Count - 1];
            }
            else
            {//服务单编号
                return this.GetModel(SuiteOrderID,RemindTypeID);
            }

            return null;//无提醒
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
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.Remind> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }


        /// <summary>
        /// 获得日期选择页中的列表
        /// </summary>
        public IList<MELSALIN.Model.Remind> GetList(MELSALIN.Model.Users MdlUser, DateTime RemindDate, RemindType RemindType)
        {
            // Style 121 of CONVERT gives yyyy-mm-dd hh:mi:ss.mmm, so its first ten characters are
            // the date alone and match RemindDate formatted the same way; the time of day is
            // ignored. The enum is cast to its number, so RemindFinal becomes RemindTypeID = 2.
            return dal.GetList(
                string.Format("ShopID = '{0}' And CONVERT(varchar(10),RemindDate,121) ='{1}' And RemindTypeID = {2}",
                  SqlText(MdlUser.ShopID), RemindDate.ToString("yyyy-MM-dd"), ((int)RemindType).ToString()));
        }

        /// <summary>
        /// Builds a subquery condition that limits OrderID to suite orders of the given shop. It is
        /// used by every stage-table count and by today's earlier-reminder count in
        /// GetSalesRoomCalendar.
        /// </summary>
        private string GetOrderIn(string ShopID)
        {
            return string.Format("OrderID IN (Select OrderID From SuiteOrder Where ShopID = '{0}')",SqlText(ShopID));
        }

        /// <summary>
        /// 转义查询条件中的单引号
        /// </summary>
        private static string SqlText(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }

        /// <summary>
        /// 用于日历的获取单量
        /// </summary>
        public int GetSalesRoomCalendar(string ShopID, DateTime Day, int RemindTypeID)
        {
            // Dropping the time lets a value such as today at 15:30 compare equal to
            // DateTime.Today, so the three branches split strictly by calendar day.
            DateTime DayInput = Day.Date;

            if (DayInput > DateTime.Today.Date)
            {//未来时间
                // For a future day only reminders count. BETWEEN includes both ends, so for day D
                // the range runs from D up to midnight at the start of D+1.
                return dal.GetDataSet(
                    string.Format("ShopID = '{0}' And RemindDate between '{1}' and '{2}' And RemindTypeID = {3}",
                    SqlText(ShopID), Day.ToString("yyyy-MM-dd"), Day.Date.AddDays(1).ToString("yyyy-MM-dd"),
                    RemindTypeID.ToString())).Tables[0].Rows.Count;
            }
            else if (DayInput < DateTime.Today.Date)
            {//过去时间
                // For a past day the count comes from the stage tables' own date columns instead
                // of reminders. 0 is shooting, 1 is choosing and 2 is final review; every other
                // value, 3 included, falls to take-good.
                switch (RemindTypeID)
                {
                    case 0://拍摄
                        return new SuiteOrderShoot().GetDataSet(
                            this.GetOrderIn(ShopID) + " And ShootDate = '" + 
                            Day.ToString("yyyy-MM-dd") + "'").Tables[0].Rows.Count;
                    case 1://选片
                        return new SuiteOrderChoose().GetDataSet(
                            this.GetOrderIn(ShopID) + " And ChooseDate = '" + 
                            Day.ToString("yyyy-MM-dd") + "'").Tables[0].Rows.Count;
                    case 2://终审
                        return new SuiteOrderFinal().GetDataSet(
                            this.GetOrderIn(ShopID) + " And FinalDate = '" + 
                            Day.ToString("yyyy-MM-dd") + "'").Tables[0].Rows.Count;
                    default://取货
                        return new SuiteOrderTakeGood().GetDataSet(
                            this.GetOrderIn(ShopID) + " And TakeDate = '" + 
                            Day.ToString("yyyy-MM-dd") + "'").Tables[0].Rows.Count;
                }
            }
            else
            {//今天
                // Counts the reminders still ahead today, from the current moment up to midnight
                // at the start of tomorrow.
                int RemindCount1 = dal.GetDataSet(
                    string.Format(
                    "ShopID = '{0}' And RemindDate between '{1}' and '{2}' And RemindTypeID = {3}",
                    SqlText(ShopID), DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), 
                    Day.Date.AddDays(1).ToString("yyyy-MM-dd"),
                    RemindTypeID.ToString())).Tables[0].Rows.Count;   
                // Stays 0 when RemindTypeID is outside 0 to 3, since the switch below has no
                // default; the result is then just RemindCount1.
                int RemindCount2 = 0;  
                switch (RemindTypeID)
                {
                    case 0://拍摄
                        // Stage rows dated today for the shop, counted the same way as in the
                        // past-day branch.
                        int OrderCount1 = new SuiteOrderShoot().GetDataSet(
                           this.GetOrderIn(ShopID) + " And ShootDate = '" +
                           Day.ToString("yyyy-MM-dd") + "'").Tables[0].Rows.Count;  
                        // This second reminder query covers today up to the current moment, the
                        // part RemindCount1 leaves out, so each of today's reminders counts once.
                        RemindCount2 =OrderCount1 + dal.GetDataSet(
                            this.GetOrderIn(ShopID) + 
                            " And RemindDate between '" + 
                            Day.ToString("yyyy-MM-dd") + 
                            "' and '" + DateTime.Now.ToString
                            ("yyyy-MM-dd HH:mm:ss") + "' And RemindTypeID = " 
                            + RemindTypeID.ToString()).Tables[0].Rows.Count;
                        break;
                    case 1://选片
                        // Same pattern as the shooting case, over the choose table and ChooseDate.
                        int OrderCount2 = new SuiteOrderChoose().GetDataSet(
                            this.GetOrderIn(ShopID) + " And ChooseDate = '" +
                            Day.ToString("yyyy-MM-dd") + "'").Tables[0].Rows.Count;   
                        RemindCount2 =OrderCount2 + dal.GetDataSet(
                            this.GetOrderIn(ShopID) + 
                            " And RemindDate between '" + 
                            Day.ToString("yyyy-MM-dd") + 
                            "' and '" + DateTime.Now.ToString
                            ("yyyy-MM-dd HH:mm:ss") + "' And RemindTypeID = " 
                            + RemindTypeID.ToString()).Tables[0].Rows.Count;     
                        break;
                    case 2://终审
                        // Same pattern over the final-review table and FinalDate.
                        int OrderCount3 = new SuiteOrderFinal().GetDataSet(
                           this.GetOrderIn(ShopID) + " And FinalDate = '" +
                           Day.ToString("yyyy-MM-dd") + "'").Tables[0].Rows.Count;   
                        RemindCount2 =OrderCount3 + dal.GetDataSet(
                            this.GetOrderIn(ShopID) + 
                            " And RemindDate between '" + 
                            Day.ToString("yyyy-MM-dd") + 
                            "' and '" + DateTime.Now.ToString
                            ("yyyy-MM-dd HH:mm:ss") + "' And RemindTypeID = " 
                            + RemindTypeID.ToString()).Tables[0].Rows.Count;   
                        break;
                    case 3://取件
                        // Same pattern over the take-good table and TakeDate.
                        int OrderCount4 = new SuiteOrderTakeGood().GetDataSet(
                            this.GetOrderIn(ShopID) + " And TakeDate = '" +
                            Day.ToString("yyyy-MM-dd") + "'").Tables[0].Rows.Count;   
                        RemindCount2 =OrderCount4 + dal.GetDataSet(
                            this.GetOrderIn(ShopID) + 
                            " And RemindDate between '" + 
                            Day.ToString("yyyy-MM-dd") + 
                            "' and '" + DateTime.Now.ToString
                            ("yyyy-MM-dd HH:mm:ss") + "' And RemindTypeID = " 
                            + RemindTypeID.ToString()).Tables[0].Rows.Count;     
                        break;
                }
                // Worked example: 2 reminders later today, 3 stage rows dated today and 1 reminder
                // earlier today give 2 + (3 + 1) = 6.
                return RemindCount1 + RemindCount2;
            }  
        }
        #endregion  BasicMethod
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.Remind> GetAllList()
        {
            // Passes an empty condition to GetList, the same empty filter GetAllDataSet hands to
            // the data layer.
            return this.GetList("");
        }
    }
}
