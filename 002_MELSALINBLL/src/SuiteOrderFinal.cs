// 补齐：MELSALIN.BLL.SuiteOrderFinal（原工程中缺失，只含 002 自身调用的成员：Remind 用 GetDataSet）
using System.Data;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 套系订单终审
    /// </summary>
    public class SuiteOrderFinal
    {
        /// <summary>
        /// Built once per instance through DataAccess.CreateSuiteOrderFinal; GetDataSet goes
        /// through this object.
        /// </summary>
        private readonly MELSALIN.IDAL.ISuiteOrderFinal dal = DataAccess.CreateSuiteOrderFinal();
        public SuiteOrderFinal()
        { }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere reaches the data layer unchanged, so the caller must supply a complete,
            // valid condition text.
            return dal.GetDataSet(strWhere);
        }
    }
}
