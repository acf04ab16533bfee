/*
 * Take-goods album rows of suite orders are handled by forwarding to one
 * ISuiteOrderTakeGoodAlbumWare data object, made once per instance. BatUpdate swaps all rows of
 * one service ID for a new list and keeps each linked SuiteOrderMarkNodeAlbumWare's TakeGoodCount
 * matching the rows stored. Old counts are taken off before the delete, and new counts are added
 * as each new row is inserted. Row IDs are server date-time strings, requested again while taken.
 */
using System.Collections.Generic;
using System.Data;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
using System.Threading;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 业务层
    /// </summary>
    public class SuiteOrderTakeGoodAlbumWare
    {
        #region 构造函数
        private readonly ISuiteOrderTakeGoodAlbumWare dal = DataAccess.CreateSuiteOrderTakeGoodAlbumWare();
        public SuiteOrderTakeGoodAlbumWare()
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
                // Repeats only while an album row already carries the current server time string
                // as its ID.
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
        public void BatUpdate(IList<Model.SuiteOrderTakeGoodAlbumWare> MyNewAlbumWare, string ServiceID)
        {
            // The existing rows are read first, because their AblumCount values must be reversed
            // before the delete removes them.
            IList<Model.SuiteOrderTakeGoodAlbumWare> MyOrigAlbumWare = GetList(ServiceID, true);
            SuiteOrderMarkNodeAlbumWare MyBLLSuiteOrderMarkNodeAlbumWare = new SuiteOrderMarkNodeAlbumWare();
            Model.SuiteOrderMarkNodeAlbumWare MdlSuiteOrderMarkNodeAlbumWare;
            foreach (Model.SuiteOrderTakeGoodAlbumWare MyModel in MyOrigAlbumWare)
            {
                // The link is OldMarkNodeID; when no mark-node entry is found, that row's count is
                // not reversed.
                MdlSuiteOrderMarkNodeAlbumWare = MyBLLSuiteOrderMarkNodeAlbumWare.GetModel(MyModel.OldMarkNodeID);
                if (MdlSuiteOrderMarkNodeAlbumWare != null)
                {
                    // For example, TakeGoodCount 8 with an old row of 2 falls to 6 here. A new row
                    // of 4 on the same entry then brings it to 10.
                    MdlSuiteOrderMarkNodeAlbumWare.TakeGoodCount -= MyModel.AblumCount;
                    MyBLLSuiteOrderMarkNodeAlbumWare.Update(MdlSuiteOrderMarkNodeAlbumWare);
                }
            }
            // Deletes every row of the service ID in one call, including rows that the new list
            // repeats.
            dal.Delete(ServiceID);
            foreach (Model.SuiteOrderTakeGoodAlbumWare MyModel in MyNewAlbumWare)
            {
                // By now the previous row's ID is stored, so a repeated time string would fail the
                // Exists check in GetMaxID. The 20 ms pause comes before each request.
                Thread.Sleep(20);
                // The fresh ID overwrites the ID on the caller's model object.
                MyModel.ID = GetMaxID();
                dal.Add(MyModel);
                MdlSuiteOrderMarkNodeAlbumWare = MyBLLSuiteOrderMarkNodeAlbumWare.GetModel(MyModel.OldMarkNodeID);
                if (MdlSuiteOrderMarkNodeAlbumWare != null)
                {
                    MdlSuiteOrderMarkNodeAlbumWare.TakeGoodCount += MyModel.AblumCount;
                    MyBLLSuiteOrderMarkNodeAlbumWare.Update(MdlSuiteOrderMarkNodeAlbumWare);
                }
            }
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ServiceID)
        {
            dal.Delete(ServiceID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public Model.SuiteOrderTakeGoodAlbumWare GetModel(string ID)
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
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }

        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<Model.SuiteOrderTakeGoodAlbumWare> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        public IList<Model.SuiteOrderTakeGoodAlbumWare> GetList(string ServiceID, bool IsServiceID)
        {
            // When the flag is true, the text is a service ID placed in a condition. When it is
            // false, it is sent as a complete condition string.
            if (IsServiceID)
                return dal.GetList(string.Format("ServiceID = '{0}'", SqlText.Quote(ServiceID)));
            else
                return dal.GetList(ServiceID);
        }

        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<Model.SuiteOrderTakeGoodAlbumWare> GetAllList()
        {
            // The empty literal resolves to GetList(string), giving the data layer an empty
            // condition.
            return GetList("");
        }
        #endregion
    }
}
