// 补齐：MELSALIN.IDAL.ISuiteOrderChooseTwiceConsume（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.SuiteOrderChooseTwiceConsume 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// SuiteOrderChooseTwiceConsume 数据访问接口
    /// </summary>
    public interface ISuiteOrderChooseTwiceConsume
    {
        /// <summary>
        /// Exists and GetModel are keyed by an ID string.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.SuiteOrderChooseTwiceConsume model);
        void Update(MELSALIN.Model.SuiteOrderChooseTwiceConsume model);
        /// <summary>
        /// Delete's parameter is a ServiceID rather than the ID used by Exists and GetModel, so the
        /// two keys must not be swapped.
        /// </summary>
        void Delete(string ServiceID);
        MELSALIN.Model.SuiteOrderChooseTwiceConsume GetModel(string ID);
        /// <summary>
        /// GetDataSet and GetList take one filter string and return tables or
        /// SuiteOrderChooseTwiceConsume models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.SuiteOrderChooseTwiceConsume> GetList(string strWhere);
    }
}
