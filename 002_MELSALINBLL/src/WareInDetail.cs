/*
 * Business logic for goods-receipt detail lines. Each operation goes to a data-access object built
 * by DataAccess, with key generation from the server's date-time string.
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
    /// 入库记录明细
    /// </summary>
    public class WareInDetail
    {
        /// <summary>
        /// Created through the factory when the object is constructed.
        /// </summary>
        private readonly MELSALIN.IDAL.IWareInDetail dal = MELSALIN.DALFactory.DataAccess.CreateWareInDetail();
        public WareInDetail()
        { }
        /// <summary>
        /// Repeats the server timestamp request until the value is not an existing detail ID.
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

        public bool Exists(string WareInDetailID)
        {
            return dal.Exists(WareInDetailID);
        }
        public void Add(MELSALIN.Model.WareInDetail model)
        {
            dal.Add(model);
        }
        public void Update(MELSALIN.Model.WareInDetail model)
        {
            dal.Update(model);
        }
        public void Delete(string WareInID)
        {
            // The key passed in is given to dal.Delete unchanged; which rows match is decided by
            // the data layer.
            dal.Delete(WareInID);
        }
        public MELSALIN.Model.WareInDetail GetModel(string WareInDetailID)
        {

            return dal.GetModel(WareInDetailID);
        }
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }

        public DataSet GetAllDataSet()
        {
            // An empty condition stands for the unfiltered set.
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得记录列表
        /// </summary>
        public IList<MELSALIN.Model.WareInDetail> GetList(string strWhere)
        {
            IList<MELSALIN.Model.WareInDetail> list = dal.GetList(strWhere);
            return list;
        }

        public IList<MELSALIN.Model.WareInDetail> GetAllList()
        {
            // Same rows as GetAllDataSet, returned as typed models through GetList.
            return GetList("");
        }
    }
}
