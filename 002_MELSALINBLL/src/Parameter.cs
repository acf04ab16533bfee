/*
 * Business-layer access to the per-shop business parameters, keyed by ShopID. The existence check,
 * add, update and fetch each forward straight to a data-access object from the DataAccess factory,
 * and no delete or list method is offered here.
 */
using MELSALIN.Model;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 业务参数数据库
    /// </summary>
    public class Parameter
    {
        /// <summary>
        /// The data-access object is created once per instance and shared by all four methods.
        /// </summary>
        private readonly MELSALIN.IDAL.IParameter dal = DataAccess.CreateParameter();
        public Parameter()
        { }
        #region  BasicMethod
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ShopID)
        {
            return dal.Exists(ShopID);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.Parameter model)
        {
            dal.Add(model);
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
        public MELSALIN.Model.Parameter GetModel(string ShopID)
        {
            return dal.GetModel(ShopID);
        }

        #endregion  BasicMethod
    }
}
