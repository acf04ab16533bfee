/*
 * Wraps the data-access object for commission-setup records and adds almost no logic of its own.
 * Most methods forward their argument unchanged. The GetList overloads that take a Users model
 * build a filter from its ShopID, and optionally a HeadshipType, passing each value through
 * SqlText.Escape first. Keys come from GetMaxID, since Add stores the model as given and assigns
 * no key itself.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.DALFactory;
using MELSALIN.IDAL;
using MELSALIN.Common;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 设计师，高级助理提成记录表
    /// </summary>
    public class DeductSetupDesignerAndArt
    {
        /// <summary>
        /// Created once per BLL object from the DataAccess factory; every method below goes through
        /// this one instance.
        /// </summary>
        private readonly IDeductSetupDesignerAndArt dal = DataAccess.CreateDeductSetupDesignerAndArt();
        public DeductSetupDesignerAndArt()
        { }
        #region  BasicMethod

        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter para = new ServerParameter();
            string strid = "";
            // Loops until Exists reports the candidate as absent, so the returned key was not an
            // existing DeductID when last checked.
            do
            {
                strid = para.GetServerDateTimeString();
            }
            while (dal.Exists(strid));
            return strid;
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string DeductID)
        {
            return dal.Exists(DeductID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.DeductSetupDesignerAndArt model)
        {
            dal.Add(model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.DeductSetupDesignerAndArt model)
        {
            dal.Update(model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string DeductID)
        {
            dal.Delete(DeductID);
        }



        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.DeductSetupDesignerAndArt GetModel(string DeductID)
        {
            return dal.GetModel(DeductID);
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
        /// <returns></returns>
        public DataSet GetAllDataSet()
        {
            // Sends an empty filter to the data layer, the same value GetAllList uses for its list
            // form.
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.DeductSetupDesignerAndArt> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <param name="MdlUsers"></param>
        /// <returns></returns>
        public IList<MELSALIN.Model.DeductSetupDesignerAndArt> GetList(MELSALIN.Model.Users MdlUsers)
        {
            // Only the user's ShopID is used: ShopID A01 gives the filter ShopID = 'A01'.
            return dal.GetList(String.Format("ShopID = '{0}'", SqlText.Escape(MdlUsers.ShopID)));
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <param name="MdlUsers"></param>
        /// <returns></returns>
        public IList<MELSALIN.Model.DeductSetupDesignerAndArt> GetList(MELSALIN.Model.Users MdlUsers,string HeadshipType)
        {
            // Both values are escaped and joined with And; for example, shop A01 and type X give
            // ShopID = 'A01' And HeadshipType ='X'.
            return dal.GetList(String.Format("ShopID = '{0}' And HeadshipType ='{1}'", SqlText.Escape(MdlUsers.ShopID), SqlText.Escape(HeadshipType)));
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public IList<MELSALIN.Model.DeductSetupDesignerAndArt> GetAllList()
        {
            // Goes through this class's GetList(string) rather than straight to dal, so both paths
            // build the same request.
            return GetList("");
        }
        #endregion  BasicMethod
    }
}
