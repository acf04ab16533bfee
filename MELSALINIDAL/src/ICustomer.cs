// 补齐：MELSALIN.IDAL.ICustomer（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.Customer 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// Customer 数据访问接口
    /// </summary>
    public interface ICustomer
    {
        bool Exists(string CustomerID);
        /// <summary>
        /// Add and Update take a whole Customer model, so the key travels inside the model and not
        /// as a separate argument.
        /// </summary>
        void Add(MELSALIN.Model.Customer model);
        void Update(MELSALIN.Model.Customer model);
        /// <summary>
        /// Delete returns a bool, unlike the void Delete of most sibling interfaces, so callers can
        /// branch on its result.
        /// </summary>
        bool Delete(string CustomerID);
        MELSALIN.Model.Customer GetModel(string CustomerID);
        /// <summary>
        /// GetDataSet and GetList take the same strWhere string and differ only in what they
        /// return: a DataSet or a list of Customer models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.Customer> GetList(string strWhere);
    }
}
