/*
 * Business layer for ware types, forwarding storage to an IWareType data object and building a
 * type's full path by walking its parents. A ParentID of seventeen '0' characters marks a
 * top-level type and ends the walk.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 产品类型 三层业务逻辑接口
	/// </summary>
	public class WareType
	{
		private readonly IWareType dal = MELSALIN.DALFactory.DataAccess.CreateWareType();
		public WareType ()
		{}
        /// <summary>
        /// 取最大编码
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter ServerParameterObject = new ServerParameter();
            string strMaxID = "";
            do
            {
                // Repeats until dal.Exists reports the server date-time string unused.
                strMaxID = ServerParameterObject.GetServerDateTimeString();
            } while (dal.Exists(strMaxID));
            return strMaxID;
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareTypeID)
		{
			return dal.Exists(WareTypeID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.WareType model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.WareType model)
		{
			dal.Update(model);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string WareTypeID)
		{
			dal.Delete(WareTypeID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.WareType GetModel(string WareTypeID)
		{
			return dal.GetModel(WareTypeID);
		}
        /// <summary>
        /// 获得产品类型路径
        /// </summary>
        public string GetWareTypePath(string WareTypeID)
        {
            string tmpID = WareTypeID;
            string tmpPath = "";
            // Runs at least once, so the starting type's own name is always in the path.
            do
            {
                MELSALIN.Model.WareType MdlWareType = GetModel(tmpID);
                // ParentID is trimmed before it is compared with the top-level marker.
                tmpID = MdlWareType.ParentID.Trim();
                // Names are prepended, building C\ then B\C\ then A\B\C\ for the chain C to B to
                // A.
                tmpPath = MdlWareType.WareTypeName + "\\" + tmpPath;
            } while (tmpID != new String('0', 17));
            // Drops the trailing backslash, so A\B\C\ becomes A\B\C.
            return tmpPath.Substring(0, tmpPath.Length - 1);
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
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.WareType> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.WareType> GetAllList()
        {
            return GetList("");
        }
	}
}
