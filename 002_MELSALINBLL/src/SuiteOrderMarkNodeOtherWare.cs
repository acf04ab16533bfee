/*
 * Business logic for gift wares attached to a suite order's shipment node, passing CRUD calls to a
 * data-access object from the DataAccess factory. GetMaxID draws ids from the server date-time
 * string until one is unused. GetNotTakedList resolves an order id to its node's ServiceID through
 * SuiteOrderMarkNode, then lists the wares not yet fully taken. GetList with a flag either builds
 * a ServiceID filter or passes the text on as the filter.
 */
using System.Collections.Generic;
using MELSALIN.Model;
using System.Data;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 套系订单出货节点={赠饰品}
    /// </summary>
    public class SuiteOrderMarkNodeOtherWare
    {
        private readonly MELSALIN.IDAL.ISuiteOrderMarkNodeOtherWare dal = DataAccess.CreateSuiteOrderMarkNodeOtherWare();
        public SuiteOrderMarkNodeOtherWare()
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
            // Loops on fresh server date-time strings until Exists reports the id unused.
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
        public void Add(MELSALIN.Model.SuiteOrderMarkNodeOtherWare model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteOrderMarkNodeOtherWare model)
        {
            dal.Update(model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ServiceID)
        {
            dal.Delete(ServiceID);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteOrderMarkNodeOtherWare GetModel(string ID)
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
        /// 获得所有数据
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得尚未提取完的套系赠饰品列表
        /// </summary>
        /// <param name="OrderID"></param>
        /// <returns></returns>
        public IList<MELSALIN.Model.SuiteOrderMarkNodeOtherWare> GetNotTakedList(string OrderID)
        {
            // The node is fetched by order id with true passed as the second argument; no node
            // means there is nothing to list.
            MELSALIN.Model.SuiteOrderMarkNode mdlSOMN = new SuiteOrderMarkNode().GetModel(OrderID,true);
            if (mdlSOMN == null)
            {
                // Returns an empty list rather than null, so callers can iterate the result
                // without a check.
                return new List<MELSALIN.Model.SuiteOrderMarkNodeOtherWare>();
            }
            string ServiceID = mdlSOMN.ServiceID;
            // Rows are kept while units remain. WareCount 3 with TakeGoodCount 1 leaves 2 and is
            // listed; 3 of 3 taken gives 0 and is left out.
            return dal.GetList(
                string.Format("ServiceID = '{0}' and (WareCount - TakeGoodCount) > 0 ",SqlText(ServiceID)));
        }

        #endregion  BasicMethod
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderMarkNodeOtherWare> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表IsServiceID:true服务编号查询  false:直接条件查询
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderMarkNodeOtherWare> GetList(string ServiceID,bool IsServiceID)
        {
            // True wraps the value as ServiceID = '...'; false hands it over unchanged as the
            // whole condition.
            if (IsServiceID)
                return dal.GetList(string.Format("ServiceID = '{0}'",SqlText(ServiceID)));
            else
                return dal.GetList(ServiceID);
        }
        /// <summary>
        /// 转义查询条件中的单引号
        /// </summary>
        private static string SqlText(string value)
        {
            // Doubles single quotes so a value stays inside its quoted literal; null stays null.
            return value == null ? null : value.Replace("'", "''");
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderMarkNodeOtherWare> GetAllList()
        {
            return this.GetList("");
        }
    }
}
