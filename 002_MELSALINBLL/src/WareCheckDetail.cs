/*
 * Business logic for stock-check detail lines. Each call goes to a data-access object from
 * DataAccess, and GetMaxID supplies a server-timestamp key not yet in use.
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
    /// 盘点记录明细
    /// </summary>
    public class WareCheckDetail
    {
        /// <summary>
        /// Factory-made data-access object used by every method of this class.
        /// </summary>
        private readonly MELSALIN.IDAL.IWareCheckDetail dal = MELSALIN.DALFactory.DataAccess.CreateWareCheckDetail();
        public WareCheckDetail()
        { }
        /// <summary>
        /// Asks for server date-time strings until dal.Exists reports one that no check-detail row
        /// uses.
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

        public bool Exists(string WareCheckDetailID)
        {
            return dal.Exists(WareCheckDetailID);
        }
        public void Add(MELSALIN.Model.WareCheckDetail model)
        {
            dal.Add(model);
        }
        public void Update(MELSALIN.Model.WareCheckDetail model)
        {
            dal.Update(model);
        }
        public void Delete(string WareCheckDetailID)
        {
            dal.Delete(WareCheckDetailID);
        }
        public MELSALIN.Model.WareCheckDetail GetModel(string WareCheckDetailID)
        {

            return dal.GetModel(WareCheckDetailID);
        }
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }

        public DataSet GetAllDataSet()
        {
            // Passing an empty condition returns every check-detail row.
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得记录列表
        /// </summary>
        public IList<MELSALIN.Model.WareCheckDetail> GetList(string strWhere)
        {
            IList<MELSALIN.Model.WareCheckDetail> list = dal.GetList(strWhere);
            return list;
        }

        public IList<MELSALIN.Model.WareCheckDetail> GetAllList()
        {
            // Goes through GetList with an empty condition, so it returns the same rows as
            // GetAllDataSet, as models.
            return GetList("");
        }
    }
}
