/*
 * Business-layer wrapper for the ware rows bought with insider points. Each method forwards to a
 * data-access object made by the DataAccess factory, and only id generation and filter building
 * are added here. GetMaxID draws ids from the server date-time string and retries until the data
 * layer reports the id unused. GetList with a flag either builds an OrderID filter escaped through
 * SqlText, or passes the text on as the filter itself.
 */
using System.Collections.Generic;
using MELSALIN.Model;
using System.Data;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 内部积分表-购买饰品子表
    /// </summary>
    public class InsiderIntegralConsumeWare
    {
        /// <summary>
        /// Each instance gets its own data-access object from the factory when it is constructed,
        /// and every public method goes through it.
        /// </summary>
        private readonly MELSALIN.IDAL.IInsiderIntegralConsumeWare dal = DataAccess.CreateInsiderIntegralConsumeWare();
        public InsiderIntegralConsumeWare()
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
            // Each pass asks the server for a fresh date-time string, and the loop only ends on a
            // value that Exists reports as not yet stored.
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
        public void Add(MELSALIN.Model.InsiderIntegralConsumeWare model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderIntegralConsumeWare model)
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
        public MELSALIN.Model.InsiderIntegralConsumeWare GetModel(string ID)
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
        #endregion  BasicMethod
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderIntegralConsumeWare> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表 IsOrderID:是否是订单号查询
        /// </summary>
        public IList<MELSALIN.Model.InsiderIntegralConsumeWare> GetList(string OrderID,bool IsOrderID)
        {
            // With true the value is an order id, wrapped as OrderID = '...'; with false it is
            // passed through untouched as the whole condition.
            if (IsOrderID)
                return dal.GetList(string.Format("OrderID = '{0}'",SqlText(OrderID)));
            else
                return dal.GetList(OrderID);
        }
        /// <summary>
        /// 转义查询条件中的单引号
        /// </summary>
        private static string SqlText(string value)
        {
            // Doubling each single quote keeps a value such as a'b inside its quoted literal as
            // a''b; null comes back as null.
            return value == null ? null : value.Replace("'", "''");
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderIntegralConsumeWare> GetAllList()
        {
            return this.GetList("");
        }
    }
}
