/*
 * Business layer for suppliers. Each method forwards one call to the private data-layer Provide
 * object and returns its result unchanged, so IDs, names and filters are all interpreted in the
 * data layer. Exists checks by ID, while ExistsName and GetProvideID work from the supplier name.
 * GetAllList is GetList with an empty filter.
 */
using System.Data;
using MELSALIN.Common;
using MELSALIN.Model;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 供应商
	/// </summary>
	public class Provide
	{
		/// <summary>
		/// The only field: one data-layer object per instance, and no other state is kept between
		/// calls.
		/// </summary>
		private readonly MELSALIN.DAL.Provide dal=new MELSALIN.DAL.Provide();
		public Provide()
		{}
		#region  BasicMethod
        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxId()
        {
            return dal.GetMaxId();
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ProvideID)
        {
            return dal.Exists(ProvideID);
        }

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool ExistsName(string ProvideName)
        {
            // Checks by name rather than ProvideID.
            return dal.ExistsName(ProvideName);
        }


        /// <summary>
        /// 获取供应商编号
        /// </summary>
        public string GetProvideID(string ProvideName)
        {
            // Finds the supplier ID from its name, as the data layer matches it.
            return dal.GetProvideID(ProvideName);
        }
		/// <summary>
		/// 增加一条数据
		/// </summary>
        public string Add(MELSALIN.Model.Provide model)
		{
           // The string returned by the data layer is passed back unchanged.
           return dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.Provide model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ProvideID)
		{
			dal.Delete(ProvideID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.Provide GetModel(string ProvideID)
		{
			return dal.GetModel(ProvideID);
		}


		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList(string strWhere)
		{
			// strWhere is passed through unchanged, so the caller builds the whole condition.
			return dal.GetList(strWhere);
		}

        /// <summary>
        /// 获取供应商的应付金额
        /// </summary>
        public decimal GetShouldPay(string ProvideName)
        {
            // The amount is looked up by supplier name, not by ProvideID.
            return dal.GetShouldPay(ProvideName);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllList()
        {
            // Passes an empty filter, so no condition is added here.
            return dal.GetList("");
        }

        #endregion  BasicMethod
	}
}
