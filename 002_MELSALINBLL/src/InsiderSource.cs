/*
 * Business-layer wrapper for insider-source records keyed by SourceID; every operation is
 * forwarded to a data-access object created by the DataAccess factory. The per-user overloads
 * restrict results to the user's shop by building a ShopID clause with single quotes doubled. The
 * GetAll forms send an empty clause. New keys come from the server date-time string, re-read until
 * the data layer reports no record with that key.
 */
using System.Collections.Generic;
using System.Data;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    public class InsiderSource
	{
		/// <summary>
		/// Single data-access instance per BLL object, created at construction and used by every
		/// member.
		/// </summary>
		private readonly IInsiderSource dal = DataAccess.CreateInsiderSource();
		public InsiderSource()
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
                // Loops on the server date-time string until the value is not already a SourceID.
                // The check runs against stored rows only, so call Add soon after, before another
                // GetMaxID can return the same value.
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
		public bool Exists(string SourceID)
		{
			return dal.Exists(SourceID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.InsiderSource model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.InsiderSource model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string SourceID)
		{
			dal.Delete(SourceID);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.InsiderSource GetModel(string SourceID)
		{
			return dal.GetModel(SourceID);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			return dal.GetDataSet(strWhere);
		}
        /// <summary>
        /// 获得所属门市部所有显示字段的数据列表
        /// </summary>
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {
            // The user's ShopID is the only filter; SqlText.Escape doubles any single quote so,
            // for example, X'Y becomes 'X''Y' in the clause.
            return dal.GetDataSet(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            // Empty clause: no condition is added here, and GetAllList below relies on the same
            // convention through GetList("").
            return dal.GetDataSet("");
        }

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.InsiderSource> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得所属门市部的数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderSource> GetList(MELSALIN.Model.Users MdlUser)
        {
            return dal.GetList(string.Format("ShopID = '{0}'", SqlText.Escape(MdlUser.ShopID)));
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderSource> GetAllList()
        {
            // Goes through this class's own GetList(string), which forwards the empty clause
            // unchanged.
            return GetList("");
        }
		#endregion
	}
}
