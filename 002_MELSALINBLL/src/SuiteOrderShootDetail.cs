/*
 * Business logic for the shooting schedule rows of a suite order, with CRUD and list calls
 * forwarded to a data-access object from the DataAccess factory. New ids come from the server
 * date-time string, retried until the data layer reports one unused. GetList with a flag either
 * builds an escaped ServiceID filter or uses the given text as the condition.
 */
using System.Collections.Generic;
using MELSALIN.Model;
using System.Data;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 套系订单拍摄排期安排表
    /// </summary>
    public class SuiteOrderShootDetail
    {
        /// <summary>
        /// One data-access object per instance, made by the factory at construction.
        /// </summary>
        private readonly MELSALIN.IDAL.ISuiteOrderShootDetail dal = DataAccess.CreateSuiteOrderShootDetail();
        public SuiteOrderShootDetail()
        { }
        #region  BasicMethod

        /// <summary>
        /// 获取当前ID
        /// </summary>
        /// <returns></returns>
        public string GetMaxID()
        {
            ServerParameter mdlsp = new ServerParameter();
            string tem_orderid = "";
            // Keeps drawing fresh server date-time strings until Exists finds no row with that id.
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
        public void Add(MELSALIN.Model.SuiteOrderShootDetail model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteOrderShootDetail model)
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
        public MELSALIN.Model.SuiteOrderShootDetail GetModel(string ID)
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
        public IList<MELSALIN.Model.SuiteOrderShootDetail> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表IsServiceID:true服务编号查询  false:直接条件查询
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderShootDetail> GetList(string ServiceID,bool IsServiceID)
        {
            // True treats the text as a service id and quotes it; false passes it straight on as
            // the full condition.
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
            // A quote in the value, as in a'b, is doubled to a''b; null is returned as null.
            return value == null ? null : value.Replace("'", "''");
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderShootDetail> GetAllList()
        {
            // Hands GetList an empty condition, the same one GetAllDataSet passes.
            return this.GetList("");
        }
    }
}
