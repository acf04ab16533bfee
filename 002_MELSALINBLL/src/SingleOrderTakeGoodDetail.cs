/*
 * Take-goods detail rows of single orders are handled by forwarding to one
 * ISingleOrderTakeGoodDetail data object, made once per instance. BatUpdate replaces every row of
 * one service ID and keeps each linked SingleOrderDetail's FinishAmount in step. It subtracts the
 * old amounts, deletes the old rows, then adds the new rows with fresh IDs and adds their amounts
 * back. Row IDs are server date-time strings, requested again while taken.
 */
using System.Collections.Generic;
using System.Data;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using System.Threading;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 业务层
    /// </summary>
    public class SingleOrderTakeGoodDetail
    {
        #region 构造函数
        private readonly ISingleOrderTakeGoodDetail dal = DataAccess.CreateSingleOrderTakeGoodDetail();
        public SingleOrderTakeGoodDetail()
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
        public void BatUpdate(IList<Model.SingleOrderTakeGoodDetail> MyNewOtherWare, string ServiceID)
        {
            // The old rows must be read before the delete below, because their WareAmount values
            // are what gets reversed.
            IList<Model.SingleOrderTakeGoodDetail> MyOrigOtherWare = GetList(ServiceID, true);
            SingleOrderDetail MyBLLSingleOrderDetail = new SingleOrderDetail();
            Model.SingleOrderDetail MdlSingleOrderDetail;
            foreach (Model.SingleOrderTakeGoodDetail MyModel in MyOrigOtherWare)
            {
                // A row whose BornWareID finds no order detail is still deleted or added, but
                // changes no FinishAmount.
                MdlSingleOrderDetail = MyBLLSingleOrderDetail.GetModel(MyModel.BornWareID);
                if (MdlSingleOrderDetail != null)
                {
                    // For example, FinishAmount 10 with an old row of 3 drops to 7 here. A new row
                    // of 5 on the same detail then raises it to 12 in the second loop.
                    MdlSingleOrderDetail.FinishAmount -= MyModel.WareAmount;
                    MyBLLSingleOrderDetail.Update(MdlSingleOrderDetail);
                }
            }
            // Removes every row for the service ID at once, whether or not it appears again in the
            // new list.
            dal.Delete(ServiceID);
            foreach (Model.SingleOrderTakeGoodDetail MyModel in MyNewOtherWare)
            {
                // The previous row's ID is already stored by now, so GetMaxID's Exists check would
                // reject the same time string again. The 20 ms pause comes before each request.
                Thread.Sleep(20);
                // The ID is written onto the caller's model object and stays there after the call.
                MyModel.ID = GetMaxID();
                dal.Add(MyModel);
                MdlSingleOrderDetail = MyBLLSingleOrderDetail.GetModel(MyModel.BornWareID);
                if (MdlSingleOrderDetail != null)
                {
                    MdlSingleOrderDetail.FinishAmount += MyModel.WareAmount;
                    MyBLLSingleOrderDetail.Update(MdlSingleOrderDetail);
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
        public Model.SingleOrderTakeGoodDetail GetModel(string ID)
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
        public IList<Model.SingleOrderTakeGoodDetail> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        public IList<Model.SingleOrderTakeGoodDetail> GetList(string ServiceID, bool IsServiceID)
        {
            // When the flag is true, the text is a service ID wrapped in a condition. When it is
            // false, the text is passed on as a complete condition string.
            if (IsServiceID)
                return dal.GetList(string.Format("ServiceID = '{0}'", SqlText.Quote(ServiceID)));
            else
                return dal.GetList(ServiceID);
        }

        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<Model.SingleOrderTakeGoodDetail> GetAllList()
        {
            // The empty literal resolves to GetList(string), giving an empty condition.
            return GetList("");
        }
        #endregion
    }
}
