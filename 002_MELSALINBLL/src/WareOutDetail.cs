/*
 * Business logic for goods-issue detail lines. It hands each call to a data-access object from
 * DataAccess and makes new keys from server timestamps that Exists reports unused.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 出库记录明细
    /// </summary>
    public class WareOutDetail
    {
        /// <summary>
        /// Data-access object supplied by the factory for each instance.
        /// </summary>
        private readonly MELSALIN.IDAL.IWareOutDetail dal = MELSALIN.DALFactory.DataAccess.CreateWareOutDetail();
        public WareOutDetail()
        { }
        /// <summary>
        /// Keeps fetching the server date-time string while a detail row with that ID exists, then
        /// returns the free value.
        /// </summary>
        public string GetMaxID()
        {
            MELSALIN.Common.ServerParameter sp = new MELSALIN.Common.ServerParameter();
            string strMaxID = "";

            do
            {
                strMaxID = sp.GetServerDateTimeString();
            } while (dal.Exists(strMaxID));

            return strMaxID;
        }

        public bool Exists(string WareOutDetailID)
        {
            return dal.Exists(WareOutDetailID);
        }
        public void Add(MELSALIN.Model.WareOutDetail model)
        {
            dal.Add(model);
        }
        public void Update(MELSALIN.Model.WareOutDetail model)
        {
            dal.Update(model);
        }
        public void Delete(string WareOutID)
        {
            // The argument is handed to the data layer unchanged, and that layer decides which
            // detail rows it removes.
            dal.Delete(WareOutID);
        }
        public MELSALIN.Model.WareOutDetail GetModel(string WareOutDetailID)
        {

            return dal.GetModel(WareOutDetailID);
        }
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }

        public DataSet GetAllDataSet()
        {
            // Empty condition string returns all issue-detail rows.
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得记录列表
        /// </summary>
        public IList<MELSALIN.Model.WareOutDetail> GetList(string strWhere)
        {
            IList<MELSALIN.Model.WareOutDetail> list = dal.GetList(strWhere);
            return list;
        }

        public IList<MELSALIN.Model.WareOutDetail> GetAllList()
        {
            // Returns every row as models by calling GetList with an empty condition.
            return GetList("");
        }
    }
}
