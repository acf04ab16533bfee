// 补齐：MELSALIN.IDAL.ISuiteOrderFinalTwiceConsume（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderFinalTwiceConsume 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderFinalTwiceConsume 数据访问接口
    /// </summary>
    public interface ISuiteOrderFinalTwiceConsume
    {
        /// <summary>
        /// Exists and GetModel take an ID.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SuiteOrderFinalTwiceConsume model);
        void Update(MELSALIN.Model.SuiteOrderFinalTwiceConsume model);
        /// <summary>
        /// Delete takes a ServiceID rather than an ID, so it is keyed differently from Exists and
        /// GetModel.
        /// </summary>
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderFinalTwiceConsume GetModel(string ID);
        DataSet GetDataSet(string strWhere);
        /// <summary>
        /// The fully qualified System.Collections.Generic.IList is the same type as the IList used
        /// in the other interfaces. GetList shares its filter string with GetDataSet.
        /// </summary>
        System.Collections.Generic.IList<MELSALIN.Model.SuiteOrderFinalTwiceConsume> GetList(string strWhere);
    }
}
