// 补齐：MELSALIN.BLL.SuiteOrderMarkNodeAlbumWare（原工程中缺失，只含 002 自身调用的成员：SuiteOrderTakeGoodAlbumWare 用 GetModel、Update）
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 套系订单出货节点={相册}
    /// </summary>
    public class SuiteOrderMarkNodeAlbumWare
    {
        /// <summary>
        /// Created through DataAccess.CreateSuiteOrderMarkNodeAlbumWare; Update and GetModel both
        /// go through this one object.
        /// </summary>
        private readonly MELSALIN.IDAL.ISuiteOrderMarkNodeAlbumWare dal = DataAccess.CreateSuiteOrderMarkNodeAlbumWare();
        public SuiteOrderMarkNodeAlbumWare()
        { }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteOrderMarkNodeAlbumWare model)
        {
            // The model is handed to the data layer as it is, with no checks made here.
            dal.Update(model);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteOrderMarkNodeAlbumWare GetModel(string ID)
        {
            // ID is passed straight through as the record key; what an unknown ID returns is
            // decided by the data layer.
            return dal.GetModel(ID);
        }
    }
}
