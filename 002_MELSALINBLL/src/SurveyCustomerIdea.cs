/*
 * Business logic for customer feedback records from surveys, with CRUD calls forwarded to a
 * data-access object from the DataAccess factory. Ids come from the server date-time string,
 * retried until unused. Two overloads, one returning a DataSet and one a typed list, limit results
 * to the shop of a given user.
 */
using System.Collections.Generic;
using MELSALIN.Model;
using System.Data;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 调查-客户意见反馈数据
    /// </summary>
    public class SurveyCustomerIdea
    {
        /// <summary>
        /// Built by the factory per instance, and every method uses it.
        /// </summary>
        private readonly MELSALIN.IDAL.ISurveyCustomerIdea dal = DataAccess.CreateSurveyCustomerIdea();
        public SurveyCustomerIdea()
        { }
        #region  BasicMethod
        /// <summary>
        /// 获得订单号
        /// </summary>
        /// <returns></returns>
        public string GetMaxID()
        {
            ServerParameter mdlsp = new ServerParameter();
            string tem_orderid = "";
            // Draws fresh server date-time strings until Exists reports the id free; only then is
            // it returned.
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
        public void Add(MELSALIN.Model.SurveyCustomerIdea model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SurveyCustomerIdea model)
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
        public MELSALIN.Model.SurveyCustomerIdea GetModel(string ID)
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
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {
            // Keeps only rows whose ShopID equals the user's shop, with any quotes in the shop
            // code doubled first.
            return dal.GetDataSet(string.Format("ShopID ='{0}'", SqlText(MdlUser.ShopID)));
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
        public IList<MELSALIN.Model.SurveyCustomerIdea> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SurveyCustomerIdea> GetList(MELSALIN.Model.Users MdlUser)
        {
            // The list form of the same shop filter, returning typed models instead of a DataSet.
            return dal.GetList(
                string.Format("ShopID = '{0}'", SqlText(MdlUser.ShopID)));
        }
        /// <summary>
        /// 转义查询条件中的单引号
        /// </summary>
        private static string SqlText(string value)
        {
            // Doubling each single quote keeps the value inside its quoted literal, so a'b becomes
            // a''b; null is returned unchanged.
            return value == null ? null : value.Replace("'", "''");
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.SurveyCustomerIdea> GetAllList()
        {
            // Empty condition, the same one GetAllDataSet passes to the data layer.
            return this.GetList("");
        }
    }
}
