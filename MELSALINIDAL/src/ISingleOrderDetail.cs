// 补齐：MELSALIN.IDAL.ISingleOrderDetail（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SingleOrderDetail 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SingleOrderDetail 数据访问接口
    /// </summary>
    public interface ISingleOrderDetail
    {
        /// <summary>
        /// Exists and GetModel take an ID.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SingleOrderDetail model);
        void Update(MELSALIN.Model.SingleOrderDetail model);
        /// <summary>
        /// Delete takes a parameter named OrderID, unlike the ID taken by Exists and GetModel, so
        /// its argument is not the same key those two look up.
        /// </summary>
        void Delete(string OrderID);
        MELSALIN.Model.SingleOrderDetail GetModel(string ID);
        /// <summary>
        /// GetDataSet and GetList share one filter string and return tables or SingleOrderDetail
        /// models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SingleOrderDetail> GetList(string strWhere);
    }
}
