/*
 * Forwards consumption-detail records to a data-access object created by the DataAccess factory.
 * Records are keyed by their own ID, which GetMaxID takes from the server date-time string and
 * retries while the ID exists. Each detail also carries a ServiceID. The two-argument GetList
 * selects by that ServiceID when its flag is true, or treats the string as a full where-clause
 * when it is false.
 */
using System.Collections.Generic;
using System.Data;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 消费记录
	/// </summary>
    public class SuiteOrderChooseDetail
	{
		/// <summary>
		/// Factory-made data-access object, held for the lifetime of this instance and used by each
		/// method.
		/// </summary>
		private readonly ISuiteOrderChooseDetail dal = DataAccess.CreateSuiteOrderChooseDetail();
		public SuiteOrderChooseDetail()
		{}
		#region  增加
        #region  附加方法
        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter MdlServerTime = new ServerParameter();
            string MaxID = "";
            do
            {
                // Re-reads the server date-time string until no stored detail has that ID. The ID
                // is not held, so Add should follow before another call.
                MaxID = MdlServerTime.GetServerDateTimeString();
            } while (dal.Exists(MaxID));
            return MaxID;
        } 
        #endregion

		#endregion
		#region  成员方法
		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			return dal.Exists(ID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderChooseDetail model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderChooseDetail model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
			// The argument is forwarded to dal.Delete just as Exists and GetModel forward their ID
			// argument.
			dal.Delete(ServiceID);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderChooseDetail GetModel(string ID)
		{
			return dal.GetModel(ID);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			return dal.GetDataSet(strWhere);
		}
        /// <summary>
        /// 获得所有显示字段的数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrderChooseDetail> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderChooseDetail> GetList(string ServiceID, bool IsServiceID)
        {
            if (IsServiceID)
            {
                // Exact ServiceID match, with single quotes doubled, so S'1 becomes ServiceID =
                // 'S''1'.
                return dal.GetList(string.Format("ServiceID = '{0}'", SqlText.Escape(ServiceID)));
            }

            // With the flag false, the argument is a whole where-clause and is passed on
            // unchanged.
            return dal.GetList(ServiceID);
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderChooseDetail> GetAllList()
        {
            // Empty clause through GetList(string): this layer applies no filter.
            return GetList("");
        }
		#endregion
	}
}
