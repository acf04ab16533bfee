// 补齐：MELSALIN.BLL.SuiteOrderMarkNode（原工程中缺失，只含 002 自身调用的成员：SuiteOrderMarkNodeOtherWare 用 GetModel(string, bool)）
using System.Collections.Generic;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 套系订单出货节点
    /// </summary>
    public class SuiteOrderMarkNode
    {
        /// <summary>
        /// Created through DataAccess.CreateSuiteOrderMarkNode when the instance is built; both
        /// lookup paths below use it.
        /// </summary>
        private readonly MELSALIN.IDAL.ISuiteOrderMarkNode dal = DataAccess.CreateSuiteOrderMarkNode();
        public SuiteOrderMarkNode()
        { }

        /// <summary>
        /// 得到一个对象实体（WhetherOrderID 为 true 时按订单号取第一条，没有为 null）
        /// </summary>
        public MELSALIN.Model.SuiteOrderMarkNode GetModel(string ServiceIDOrOrderID, bool WhetherOrderID)
        {
            // When WhetherOrderID is false, the argument is taken as the record key and fetched
            // directly.
            if (!WhetherOrderID)
            {
                return dal.GetModel(ServiceIDOrOrderID);
            }
            // Otherwise the argument is an order number: it passes through SqlText.Quote, is
            // placed inside OrderID ='...', and all matching rows are listed.
            IList<MELSALIN.Model.SuiteOrderMarkNode> MyList = dal.GetList(string.Format("OrderID ='{0}'", SqlText.Quote(ServiceIDOrOrderID)));
            // Only the first match is returned, and an empty list gives null, so callers must
            // check for null.
            return MyList.Count > 0 ? MyList[0] : null;
        }
    }
}
