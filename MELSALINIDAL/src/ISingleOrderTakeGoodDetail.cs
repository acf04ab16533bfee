// 补齐：MELSALIN.IDAL.ISingleOrderTakeGoodDetail（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SingleOrderTakeGoodDetail 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SingleOrderTakeGoodDetail 数据访问接口
    /// </summary>
    public interface ISingleOrderTakeGoodDetail
    {
        /// <summary>
        /// Exists and GetModel take an ID.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SingleOrderTakeGoodDetail model);
        void Update(MELSALIN.Model.SingleOrderTakeGoodDetail model);
        /// <summary>
        /// Delete takes a ServiceID instead, so it is keyed differently from Exists and GetModel,
        /// and its argument should not be an ID from those calls.
        /// </summary>
        void Delete(string ServiceID);
        MELSALIN.Model.SingleOrderTakeGoodDetail GetModel(string ID);
        /// <summary>
        /// Both readers take strWhere and return tables or SingleOrderTakeGoodDetail models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SingleOrderTakeGoodDetail> GetList(string strWhere);
    }
}
