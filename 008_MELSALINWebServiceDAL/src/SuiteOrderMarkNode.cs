/*
 * Forwards package order key-node payment detail records to the shared SuiteOrder service proxy in
 * ConfigWebService. Add and Update serialize the model to a string. GetModel deserializes its
 * reply directly, while every DataSet and list reply is unzipped with Common.StringPlus.UnZip
 * first. The view methods return ViewSuiteOrderMarkNode rows. GetAlbumWareList and
 * GetOtherWareList take an OrderID instead of a filter string and return ware lists of their own
 * model types.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:套系关键节点结款明细表
    /// </summary>
    public class SuiteOrderMarkNode : ISuiteOrderMarkNode
    {		
    
        #region  ExtensionMethod
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ServiceID)
        {
            // The ServiceID is passed through as given, and the boolean is returned unchanged.
            return ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNode_Exists(ServiceID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SuiteOrderMarkNode model)
        {
            // The model goes to the service as one serialized string; Update uses the same
            // conversion.
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNode_Add(s_model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteOrderMarkNode model)
        {
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNode_Update(s_model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ServiceID)
        {
            ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNode_Delete(ServiceID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteOrderMarkNode GetModel(string ServiceID)
        {
            // This reply is deserialized without unzipping. A null result reaches the caller as
            // null.
            string s_model = ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNode_GetModel(ServiceID);
            return (MELSALIN.Model.SuiteOrderMarkNode)Common.Serialization.DeSerialize(s_model);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere is sent unchanged. The compressed reply is unzipped, then cast to DataSet.
            string s_dataset = ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNode_GetDataSet(strWhere);
            s_dataset = Common.StringPlus.UnZip(s_dataset);
            return (DataSet)Common.Serialization.DeSerialize(s_dataset);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderMarkNode> GetList(string strWhere)
        {
            // The unzipped reply must deserialize to an IList of SuiteOrderMarkNode, or the cast
            // throws InvalidCastException.
            string s_result = ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNode_GetList(strWhere);
            s_result = Common.StringPlus.UnZip(s_result);
            return (IList<MELSALIN.Model.SuiteOrderMarkNode>)Common.Serialization.DeSerialize(s_result);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetViewDataSet(string strWhere)
        {
            // This uses the view endpoint of the same proxy, with reply handling identical to
            // GetDataSet.
            string s_dataset = ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNode_GetViewDataSet(strWhere);
            s_dataset = Common.StringPlus.UnZip(s_dataset);
            return (DataSet)Common.Serialization.DeSerialize(s_dataset);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.ViewSuiteOrderMarkNode> GetViewList(string strWhere)
        {
            // The reply is cast to a list of ViewSuiteOrderMarkNode, which is a different model
            // type from the table list.
            string s_result = ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNode_GetViewList(strWhere);
            s_result = Common.StringPlus.UnZip(s_result);
            return (IList<MELSALIN.Model.ViewSuiteOrderMarkNode>)Common.Serialization.DeSerialize(s_result);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.MakeNodeAlbumWare> GetAlbumWareList(string OrderID)
        {
            // Here the argument is an OrderID, not a where clause. The unzipped reply must be a
            // list of MakeNodeAlbumWare.
            string s_result = ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNode_GetAlbumWareList(OrderID);
            s_result = Common.StringPlus.UnZip(s_result);
            return (IList<MELSALIN.Model.MakeNodeAlbumWare>)Common.Serialization.DeSerialize(s_result);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.MakeNodeOtherWare> GetOtherWareList(string OrderID)
        {
            // This follows the same OrderID-keyed path as GetAlbumWareList, but the cast target is
            // a list of MakeNodeOtherWare.
            string s_result = ConfigWebService.SuiteOrder_dal.SuiteOrderMarkNode_GetOtherWareList(OrderID);
            s_result = Common.StringPlus.UnZip(s_result);
            return (IList<MELSALIN.Model.MakeNodeOtherWare>)Common.Serialization.DeSerialize(s_result);
        }
        #endregion  ExtensionMethod
    }
}
