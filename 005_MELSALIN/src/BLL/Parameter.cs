/*
 * Passes system-parameter requests straight through to one data-access Parameter instance and adds
 * no checks or caching of its own. GetModel takes no key, so callers read a single parameter
 * record and Update writes it back, while GetDBVersion reports the database version as a decimal.
 */
using System.Data.SqlClient;
using MELSALIN.Common;
using MELSALIN.Model;
namespace MELSALIN.BLL
{
    /// <summary>
    /// ParameterBLL 的摘要说明
    /// </summary>
	public class Parameter
	{
        private readonly MELSALIN.DAL.Parameter dal = new MELSALIN.DAL.Parameter();
		public Parameter()
		{ }

        #region  BasicMethod

        /// <summary>
        /// 最大值
        /// </summary>
        /// <param name="FiledName">字段名</param>
        /// <returns></returns>
        public string GetMaxId(string FiledName)
        {
            // FiledName is handed on unchanged, and the data layer decides which column it selects
            // and what text comes back.
            return dal.GetMaxId(FiledName);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Parameter model)
        {
            dal.Update(model);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Parameter GetModel()
        {
            return dal.GetModel();
        }
        /// <summary>
        /// 获取数据库版本
        /// </summary>
        /// <returns></returns>
        public decimal GetDBVersion()
        {
            return dal.GetDBVersion();
        }

        #endregion  BasicMethod
	}
}
