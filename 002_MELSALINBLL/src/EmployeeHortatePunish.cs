/*
 * Employee reward and punishment records are read and written through one IEmployeeHortatePunish
 * data object, made once per instance, and most methods forward to it unchanged. The Users
 * overloads narrow results to that user's ShopID. The dated overload also adds an inclusive
 * EventDate range written as yyyy-MM-dd text. New IDs are server date-time strings, requested
 * again while a record with that ID exists.
 */
using System.Collections.Generic;
using System;
using System.Data;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
using System.Data.SqlClient;
using System.Collections;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 业务层
    /// </summary>
    public class EmployeeHortatePunish
    {
        #region 构造函数
        /// <summary>
        /// Every method of this instance shares this data object, created together with the
        /// instance.
        /// </summary>
        private readonly IEmployeeHortatePunish dal = DataAccess.CreateEmployeeHortatePunish();
        public EmployeeHortatePunish()
        { }
        #endregion  成员方法

        #region 具体方法


        /// <summary>
        /// 获取最大~ID
        /// </summary>
        /// <returns></returns>
        public string GetMaxID()
        {
            ServerParameter MyServerParameter = new ServerParameter();
            string MyNewID = "";
            do
            {
                // The loop stops at the first server time string not yet used as an ID. The check
                // and the later Add are separate calls, so the ID is not held in between.
                MyNewID = MyServerParameter.GetServerDateTimeString();
            } while (dal.Exists(MyNewID));
            return MyNewID;
        }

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
        public void Add(MELSALIN.Model.EmployeeHortatePunish model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.EmployeeHortatePunish model)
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
        public MELSALIN.Model.EmployeeHortatePunish GetModel(string ID)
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
        public DataSet GetDataSet(Model.Users MdlUser)
        {
            // Only the ShopID of the passed user is read, quoted through SqlText.Quote. A null
            // user throws NullReferenceException before any query.
            return dal.GetDataSet(string.Format("ShopID ='{0}'", SqlText.Quote(MdlUser.ShopID)));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.EmployeeHortatePunish> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.EmployeeHortatePunish> GetList(Model.Users MdlUser)
        {
            // Returns the same shop's rows as GetDataSet(Users), but as model objects instead of a
            // data set.
            return dal.GetList(string.Format("ShopID = '{0}'", SqlText.Quote(MdlUser.ShopID)));
        }

        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.EmployeeHortatePunish> GetList(Model.Users MdlUser, DateTime SmallDate, DateTime LargeDate)
        {
            // Both dates are cut to yyyy-MM-dd text, so time of day is ignored and both ends are
            // inclusive. A SmallDate later than LargeDate gives a condition no row can meet.
            return dal.GetList(string.Format("ShopID = '{0}' And EventDate >='{1}' And EventDate <='{2}'", SqlText.Quote(MdlUser.ShopID), SmallDate.ToString("yyyy-MM-dd"), LargeDate.ToString("yyyy-MM-dd")));
        }
        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.EmployeeHortatePunish> GetAllList()
        {
            // Calls GetList(string) with an empty condition, the same value GetAllDataSet passes.
            return GetList("");
        }
        #endregion
    }
}
