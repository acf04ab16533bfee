/*
 * Passes create, read, update, delete and query calls for evening-turn records to a data-access
 * object from the DataAccess factory. It adds two things of its own: new-ID generation and a
 * date-range query. A new ID is the server date-time string, fetched again until the store has no
 * record with that ID, so GetMaxID belongs just before Add. The date-range GetList turns two
 * DateTime values into where-clause text, which the data layer runs.
 */
using System;
using System.Collections.Generic;
using System.Data;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    public class EveningTurnForeground
	{
		/// <summary>
		/// Built once per instance by the factory when the object is constructed; every method
		/// below calls through this one object.
		/// </summary>
		private readonly IEveningTurnForeground dal = DataAccess.CreateEveningTurnForeground();
		public EveningTurnForeground()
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
                // Each pass fetches the server's current date-time string; the loop ends at the
                // first value for which Exists returns false. Only stored rows are checked, so an
                // ID handed out here is not reserved until Add stores it.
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
		public void Add(MELSALIN.Model.EveningTurnForeground model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.EveningTurnForeground model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			dal.Delete(ID);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.EveningTurnForeground GetModel(string ID)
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
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.EveningTurnForeground> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.EveningTurnForeground> GetList(DateTime smallTurnForegroundDate, DateTime largeTurnForegroundDate)
        {
            // The yyyy-MM-dd format drops the time of day from both arguments. Both bounds use >=
            // and <=, so passing the same day twice still matches rows whose TurnForegroundDate
            // compares equal to that date text.
            string strWhere = string.Format("TurnForegroundDate >= '{0}' And TurnForegroundDate <= '{1}'", smallTurnForegroundDate.ToString("yyyy-MM-dd"), largeTurnForegroundDate.ToString("yyyy-MM-dd"));
            return dal.GetList(strWhere);
        }
		#endregion
	}
}
