// 补齐：MELSALIN.IDAL.ISuiteOrderShootTwiceConsume（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderShootTwiceConsume 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderShootTwiceConsume 数据访问接口
    /// </summary>
    public interface ISuiteOrderShootTwiceConsume
    {
        /// <summary>
        /// Exists and GetModel take an ID, while Delete takes a ServiceID.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SuiteOrderShootTwiceConsume model);
        void Update(MELSALIN.Model.SuiteOrderShootTwiceConsume model);
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderShootTwiceConsume GetModel(string ID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// Model.SuiteOrderShootTwiceConsume resolves to MELSALIN.Model because the enclosing
        /// namespace MELSALIN.IDAL makes lookup search MELSALIN. It is the same type used in Add
        /// and Update.
        /// </summary>
        IList<Model.SuiteOrderShootTwiceConsume> GetList(string strWhere);
    }
}
