/*
 * Business-layer wrapper for suite types keyed by SuiteTypeID, forwarding each call to a
 * data-access object from the DataAccess factory. Besides plain forwarding, it adds a lookup that
 * returns just a type's name, and server-time ID generation that retries while the ID is taken.
 * The list methods pass the caller's where-clause through unchanged. An empty clause means no
 * filter from this layer.
 */
using System.Collections.Generic;
using System.Data;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    public class SuiteType
	{
		/// <summary>
		/// Factory-made per instance and used by every method of this class.
		/// </summary>
		private readonly ISuiteType dal = DataAccess.CreateSuiteType();
		public SuiteType()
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
                // Loops until Exists reports the server date-time string unused as a SuiteTypeID.
                // Nothing is reserved, so Add should store it before the next request.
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
		public bool Exists(string SuiteTypeID)
		{
			return dal.Exists(SuiteTypeID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteType model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteType model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string SuiteTypeID)
		{
			dal.Delete(SuiteTypeID);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteType GetModel(string SuiteTypeID)
		{
			return dal.GetModel(SuiteTypeID);
		}

        /// <summary>
        /// 得到类型名称
        /// </summary>
        public string GetSuiteTypePath(string SuiteTypeID)
        {
            // Loads the whole model just to read its name.
            MELSALIN.Model.SuiteType MdlSuiteType = dal.GetModel(SuiteTypeID);
            // A missing type yields an empty string instead of null, so callers can display the
            // result directly.
            return MdlSuiteType == null ? "" : MdlSuiteType.SuiteTypeName;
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
		public IList<MELSALIN.Model.SuiteType> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteType> GetAllList()
        {
            // Calls GetList(string) with an empty clause.
            return GetList("");
        }
		#endregion
	}
}
