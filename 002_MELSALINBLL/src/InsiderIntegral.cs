/*
 * Forwards member points records to the data layer and builds one search filter from form-style
 * inputs. GetList(string[]) reads a member ID and a consume-date range from fixed positions. It
 * adds a condition for each non-empty value and sends the joined clause to the data layer. The
 * other methods pass their arguments through unchanged, and GetMaxID retries the server's
 * date-time string until it is not an existing key.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Text;
using MELSALIN.DALFactory;
using MELSALIN.IDAL;
using MELSALIN.Common;
using System.Collections;
using System.Data.SqlClient;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 会员积分
    /// </summary>
    public class InsiderIntegral
    {
        /// <summary>
        /// Single data-access instance used by all methods here.
        /// </summary>
        private readonly IInsiderIntegral dal = DataAccess.CreateInsiderIntegral();
        public InsiderIntegral()
        { }
        #region  BasicMethod



        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter para = new ServerParameter();
            string strid = "";
            // Stops at the first server string that Exists does not find.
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
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderIntegral model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderIntegral model)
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
        public MELSALIN.Model.InsiderIntegral GetModel(string ID)
        {
            return dal.GetModel(ID);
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
        public IList<MELSALIN.Model.InsiderIntegral> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表(按条件)
        /// </summary>
        /// <param name="strFindWhere">筛选条件</param>
        /// <returns></returns>
        public IList<MELSALIN.Model.InsiderIntegral> GetList(string[] strFindWhere)
        {

            // The array must have at least three elements: index 0 is the member ID, and indexes 1
            // and 2 are the start and end of the ConsumeDate range. An empty string at any
            // position drops that condition.
            string FindIndexEquAll = strFindWhere[0];//会员号

            string ConsumeOrderTimeBegin = strFindWhere[1];//消费日期开始
            string ConsumeOrderTimeEnd = strFindWhere[2];
            System.Text.StringBuilder strB = new System.Text.StringBuilder();
            // Starting with 1=1 lets each optional condition begin with And, and leaves a clause
            // that matches all rows when all three inputs are empty.
            strB.Append("1=1");
            if (FindIndexEquAll != "")
            {
                // For member M01 with both dates empty, the final filter is 1=1 And InsiderID
                // ='M01'.
                strB.Append(String.Format("{0}{1}{2}", " And InsiderID ='", SqlText.Escape(FindIndexEquAll), "'"));
            }
            if (ConsumeOrderTimeBegin != "")
            {
                // Both date bounds are inclusive (>= and <=) and are inserted as quoted text after
                // escaping.
                strB.Append(String.Format("{0}{1}{2}", " And ConsumeDate >= '", SqlText.Escape(ConsumeOrderTimeBegin), "'"));
            }
            if (ConsumeOrderTimeEnd != "")
            {
                strB.Append(String.Format("{0}{1}{2}", " And ConsumeDate <= '", SqlText.Escape(ConsumeOrderTimeEnd), "'"));
            }
            return dal.GetList(strB.ToString());
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public IList<MELSALIN.Model.InsiderIntegral> GetAllList()
        {
            // Calls GetList(string), not the array overload, so the empty string goes through as
            // an unfiltered request.
            return GetList("");
        }


        #endregion  BasicMethod
    }
}
