// 补齐：MELSALIN.IDAL.ISingleOrder（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SingleOrder 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SingleOrder 数据访问接口
    /// </summary>
    public interface ISingleOrder
    {
        /// <summary>
        /// Exists, Delete and GetModel share OrderID as the key. Add and Update take the whole
        /// SingleOrder model and return void.
        /// </summary>
        bool Exists(string OrderID);
        void Add(MELSALIN.Model.SingleOrder model);
        void Update(MELSALIN.Model.SingleOrder model);
        void Delete(string OrderID);
        MELSALIN.Model.SingleOrder GetModel(string OrderID);
        /// <summary>
        /// Both readers take a strWhere string with no format fixed here, returning tables or
        /// SingleOrder models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SingleOrder> GetList(string strWhere);
    }
}
