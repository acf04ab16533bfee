namespace MELSALIN.WebServiceDAL.SuiteOrderService {
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using MELSALIN.Common;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="SuiteOrderServiceSoap", Namespace="http://tempuri.org/")]
    public partial class SuiteOrderService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback SuiteOrder_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrder_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrder_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrder_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrder_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrder_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrder_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderDetail_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderDetail_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderDetail_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderDetail_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderDetail_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderDetail_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderDetail_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShoot_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShoot_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShoot_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShoot_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShoot_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShoot_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShoot_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShoot_GetViewDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShoot_GetViewListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootDetail_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootDetail_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootDetail_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootDetail_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootDetail_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootDetail_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootDetail_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootTwiceConsume_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootTwiceConsume_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootTwiceConsume_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootTwiceConsume_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootTwiceConsume_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootTwiceConsume_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderShootTwiceConsume_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChoose_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChoose_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChoose_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChoose_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChoose_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChoose_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChoose_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChoose_GetViewDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChoose_GetViewListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseDetail_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseDetail_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseDetail_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseDetail_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseDetail_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseDetail_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseDetail_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseTwiceConsume_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseTwiceConsume_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseTwiceConsume_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseTwiceConsume_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseTwiceConsume_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseTwiceConsume_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderChooseTwiceConsume_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinal_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinal_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinal_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinal_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinal_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinal_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinal_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinal_GetViewDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinal_GetViewListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalDetail_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalDetail_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalDetail_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalDetail_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalDetail_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalDetail_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalDetail_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalTwiceConsume_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalTwiceConsume_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalTwiceConsume_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalTwiceConsume_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalTwiceConsume_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalTwiceConsume_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderFinalTwiceConsume_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNode_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNode_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNode_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNode_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNode_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNode_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNode_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNode_GetViewDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNode_GetViewListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNode_GetAlbumWareListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNode_GetOtherWareListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeAlbumWare_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeAlbumWare_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeAlbumWare_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeAlbumWare_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeAlbumWare_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeAlbumWare_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeAlbumWare_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeOtherWare_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeOtherWare_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeOtherWare_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeOtherWare_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeOtherWare_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeOtherWare_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderMarkNodeOtherWare_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGood_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGood_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGood_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGood_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGood_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGood_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGood_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGood_GetViewDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGood_GetViewListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodAlbumWare_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodAlbumWare_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodAlbumWare_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodAlbumWare_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodAlbumWare_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodAlbumWare_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodAlbumWare_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodOtherWare_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodOtherWare_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodOtherWare_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodOtherWare_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodOtherWare_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodOtherWare_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderTakeGoodOtherWare_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderBack_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderBack_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderBack_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderBack_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderBack_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderBack_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderBack_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderBack_GetViewDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteOrderBack_GetViewListOperationCompleted;
        
        private System.Threading.SendOrPostCallback ShootOutPhoto_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback ShootOutPhoto_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback ShootOutPhoto_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback ShootOutPhoto_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback ShootOutPhoto_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback ShootOutPhoto_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback ShootOutPhoto_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback FinalType_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback FinalType_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback FinalType_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback FinalType_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback FinalType_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback FinalType_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback FinalType_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback TakeGoodType_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback TakeGoodType_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback TakeGoodType_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback TakeGoodType_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback TakeGoodType_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback TakeGoodType_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback TakeGoodType_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback EditPicType_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback EditPicType_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback EditPicType_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback EditPicType_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback EditPicType_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback EditPicType_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback EditPicType_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback EveningTurnForeground_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback EveningTurnForeground_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback EveningTurnForeground_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback EveningTurnForeground_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback EveningTurnForeground_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback EveningTurnForeground_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback EveningTurnForeground_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback OutsideSendWare_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback OutsideSendWare_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback OutsideSendWare_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback OutsideSendWare_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback OutsideSendWare_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback OutsideSendWare_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback OutsideSendWare_GetListOperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;
        
        /// <remarks/>
        public event SuiteOrder_ExistsCompletedEventHandler SuiteOrder_ExistsCompleted;

        /// <remarks/>
        public event SuiteOrder_AddCompletedEventHandler SuiteOrder_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrder_UpdateCompletedEventHandler SuiteOrder_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrder_DeleteCompletedEventHandler SuiteOrder_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrder_GetModelCompletedEventHandler SuiteOrder_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrder_GetDataSetCompletedEventHandler SuiteOrder_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrder_GetListCompletedEventHandler SuiteOrder_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderDetail_ExistsCompletedEventHandler SuiteOrderDetail_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderDetail_AddCompletedEventHandler SuiteOrderDetail_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderDetail_UpdateCompletedEventHandler SuiteOrderDetail_UpdateCompleted;

        /// <remarks/>
        public event SuiteOrderDetail_DeleteCompletedEventHandler SuiteOrderDetail_DeleteCompleted;

        /// <remarks/>
        public event SuiteOrderDetail_GetModelCompletedEventHandler SuiteOrderDetail_GetModelCompleted;

        /// <remarks/>
        public event SuiteOrderDetail_GetDataSetCompletedEventHandler SuiteOrderDetail_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderDetail_GetListCompletedEventHandler SuiteOrderDetail_GetListCompleted;

        /// <remarks/>
        public event SuiteOrderShoot_ExistsCompletedEventHandler SuiteOrderShoot_ExistsCompleted;

        /// <remarks/>
        public event SuiteOrderShoot_AddCompletedEventHandler SuiteOrderShoot_AddCompleted;

        /// <remarks/>
        public event SuiteOrderShoot_UpdateCompletedEventHandler SuiteOrderShoot_UpdateCompleted;

        /// <remarks/>
        public event SuiteOrderShoot_DeleteCompletedEventHandler SuiteOrderShoot_DeleteCompleted;

        /// <remarks/>
        public event SuiteOrderShoot_GetModelCompletedEventHandler SuiteOrderShoot_GetModelCompleted;

        /// <remarks/>
        public event SuiteOrderShoot_GetDataSetCompletedEventHandler SuiteOrderShoot_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderShoot_GetListCompletedEventHandler SuiteOrderShoot_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderShoot_GetViewDataSetCompletedEventHandler SuiteOrderShoot_GetViewDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderShoot_GetViewListCompletedEventHandler SuiteOrderShoot_GetViewListCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootDetail_ExistsCompletedEventHandler SuiteOrderShootDetail_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootDetail_AddCompletedEventHandler SuiteOrderShootDetail_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootDetail_UpdateCompletedEventHandler SuiteOrderShootDetail_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootDetail_DeleteCompletedEventHandler SuiteOrderShootDetail_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootDetail_GetModelCompletedEventHandler SuiteOrderShootDetail_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootDetail_GetDataSetCompletedEventHandler SuiteOrderShootDetail_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootDetail_GetListCompletedEventHandler SuiteOrderShootDetail_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootTwiceConsume_ExistsCompletedEventHandler SuiteOrderShootTwiceConsume_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootTwiceConsume_AddCompletedEventHandler SuiteOrderShootTwiceConsume_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootTwiceConsume_UpdateCompletedEventHandler SuiteOrderShootTwiceConsume_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootTwiceConsume_DeleteCompletedEventHandler SuiteOrderShootTwiceConsume_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootTwiceConsume_GetModelCompletedEventHandler SuiteOrderShootTwiceConsume_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootTwiceConsume_GetDataSetCompletedEventHandler SuiteOrderShootTwiceConsume_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderShootTwiceConsume_GetListCompletedEventHandler SuiteOrderShootTwiceConsume_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderChoose_ExistsCompletedEventHandler SuiteOrderChoose_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderChoose_AddCompletedEventHandler SuiteOrderChoose_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderChoose_UpdateCompletedEventHandler SuiteOrderChoose_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderChoose_DeleteCompletedEventHandler SuiteOrderChoose_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderChoose_GetModelCompletedEventHandler SuiteOrderChoose_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderChoose_GetDataSetCompletedEventHandler SuiteOrderChoose_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderChoose_GetListCompletedEventHandler SuiteOrderChoose_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderChoose_GetViewDataSetCompletedEventHandler SuiteOrderChoose_GetViewDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderChoose_GetViewListCompletedEventHandler SuiteOrderChoose_GetViewListCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseDetail_ExistsCompletedEventHandler SuiteOrderChooseDetail_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseDetail_AddCompletedEventHandler SuiteOrderChooseDetail_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseDetail_UpdateCompletedEventHandler SuiteOrderChooseDetail_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseDetail_DeleteCompletedEventHandler SuiteOrderChooseDetail_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseDetail_GetModelCompletedEventHandler SuiteOrderChooseDetail_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseDetail_GetDataSetCompletedEventHandler SuiteOrderChooseDetail_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseDetail_GetListCompletedEventHandler SuiteOrderChooseDetail_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseTwiceConsume_ExistsCompletedEventHandler SuiteOrderChooseTwiceConsume_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseTwiceConsume_AddCompletedEventHandler SuiteOrderChooseTwiceConsume_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseTwiceConsume_UpdateCompletedEventHandler SuiteOrderChooseTwiceConsume_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseTwiceConsume_DeleteCompletedEventHandler SuiteOrderChooseTwiceConsume_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseTwiceConsume_GetModelCompletedEventHandler SuiteOrderChooseTwiceConsume_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseTwiceConsume_GetDataSetCompletedEventHandler SuiteOrderChooseTwiceConsume_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderChooseTwiceConsume_GetListCompletedEventHandler SuiteOrderChooseTwiceConsume_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinal_ExistsCompletedEventHandler SuiteOrderFinal_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinal_AddCompletedEventHandler SuiteOrderFinal_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinal_UpdateCompletedEventHandler SuiteOrderFinal_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinal_DeleteCompletedEventHandler SuiteOrderFinal_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinal_GetModelCompletedEventHandler SuiteOrderFinal_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinal_GetDataSetCompletedEventHandler SuiteOrderFinal_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinal_GetListCompletedEventHandler SuiteOrderFinal_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinal_GetViewDataSetCompletedEventHandler SuiteOrderFinal_GetViewDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinal_GetViewListCompletedEventHandler SuiteOrderFinal_GetViewListCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalDetail_ExistsCompletedEventHandler SuiteOrderFinalDetail_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalDetail_AddCompletedEventHandler SuiteOrderFinalDetail_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalDetail_UpdateCompletedEventHandler SuiteOrderFinalDetail_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalDetail_DeleteCompletedEventHandler SuiteOrderFinalDetail_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalDetail_GetModelCompletedEventHandler SuiteOrderFinalDetail_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalDetail_GetDataSetCompletedEventHandler SuiteOrderFinalDetail_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalDetail_GetListCompletedEventHandler SuiteOrderFinalDetail_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalTwiceConsume_ExistsCompletedEventHandler SuiteOrderFinalTwiceConsume_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalTwiceConsume_AddCompletedEventHandler SuiteOrderFinalTwiceConsume_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalTwiceConsume_UpdateCompletedEventHandler SuiteOrderFinalTwiceConsume_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalTwiceConsume_DeleteCompletedEventHandler SuiteOrderFinalTwiceConsume_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalTwiceConsume_GetModelCompletedEventHandler SuiteOrderFinalTwiceConsume_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalTwiceConsume_GetDataSetCompletedEventHandler SuiteOrderFinalTwiceConsume_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderFinalTwiceConsume_GetListCompletedEventHandler SuiteOrderFinalTwiceConsume_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNode_ExistsCompletedEventHandler SuiteOrderMarkNode_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNode_AddCompletedEventHandler SuiteOrderMarkNode_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNode_UpdateCompletedEventHandler SuiteOrderMarkNode_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNode_DeleteCompletedEventHandler SuiteOrderMarkNode_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNode_GetModelCompletedEventHandler SuiteOrderMarkNode_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNode_GetDataSetCompletedEventHandler SuiteOrderMarkNode_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNode_GetListCompletedEventHandler SuiteOrderMarkNode_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNode_GetViewDataSetCompletedEventHandler SuiteOrderMarkNode_GetViewDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNode_GetViewListCompletedEventHandler SuiteOrderMarkNode_GetViewListCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNode_GetAlbumWareListCompletedEventHandler SuiteOrderMarkNode_GetAlbumWareListCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNode_GetOtherWareListCompletedEventHandler SuiteOrderMarkNode_GetOtherWareListCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeAlbumWare_ExistsCompletedEventHandler SuiteOrderMarkNodeAlbumWare_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeAlbumWare_AddCompletedEventHandler SuiteOrderMarkNodeAlbumWare_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeAlbumWare_UpdateCompletedEventHandler SuiteOrderMarkNodeAlbumWare_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeAlbumWare_DeleteCompletedEventHandler SuiteOrderMarkNodeAlbumWare_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeAlbumWare_GetModelCompletedEventHandler SuiteOrderMarkNodeAlbumWare_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeAlbumWare_GetDataSetCompletedEventHandler SuiteOrderMarkNodeAlbumWare_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeAlbumWare_GetListCompletedEventHandler SuiteOrderMarkNodeAlbumWare_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeOtherWare_ExistsCompletedEventHandler SuiteOrderMarkNodeOtherWare_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeOtherWare_AddCompletedEventHandler SuiteOrderMarkNodeOtherWare_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeOtherWare_UpdateCompletedEventHandler SuiteOrderMarkNodeOtherWare_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeOtherWare_DeleteCompletedEventHandler SuiteOrderMarkNodeOtherWare_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeOtherWare_GetModelCompletedEventHandler SuiteOrderMarkNodeOtherWare_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeOtherWare_GetDataSetCompletedEventHandler SuiteOrderMarkNodeOtherWare_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderMarkNodeOtherWare_GetListCompletedEventHandler SuiteOrderMarkNodeOtherWare_GetListCompleted;

        /// <remarks/>
        public event SuiteOrderTakeGood_ExistsCompletedEventHandler SuiteOrderTakeGood_ExistsCompleted;

        /// <remarks/>
        public event SuiteOrderTakeGood_AddCompletedEventHandler SuiteOrderTakeGood_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGood_UpdateCompletedEventHandler SuiteOrderTakeGood_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGood_DeleteCompletedEventHandler SuiteOrderTakeGood_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGood_GetModelCompletedEventHandler SuiteOrderTakeGood_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGood_GetDataSetCompletedEventHandler SuiteOrderTakeGood_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGood_GetListCompletedEventHandler SuiteOrderTakeGood_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGood_GetViewDataSetCompletedEventHandler SuiteOrderTakeGood_GetViewDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGood_GetViewListCompletedEventHandler SuiteOrderTakeGood_GetViewListCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodAlbumWare_ExistsCompletedEventHandler SuiteOrderTakeGoodAlbumWare_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodAlbumWare_AddCompletedEventHandler SuiteOrderTakeGoodAlbumWare_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodAlbumWare_UpdateCompletedEventHandler SuiteOrderTakeGoodAlbumWare_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodAlbumWare_DeleteCompletedEventHandler SuiteOrderTakeGoodAlbumWare_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodAlbumWare_GetModelCompletedEventHandler SuiteOrderTakeGoodAlbumWare_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodAlbumWare_GetDataSetCompletedEventHandler SuiteOrderTakeGoodAlbumWare_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodAlbumWare_GetListCompletedEventHandler SuiteOrderTakeGoodAlbumWare_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodOtherWare_ExistsCompletedEventHandler SuiteOrderTakeGoodOtherWare_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodOtherWare_AddCompletedEventHandler SuiteOrderTakeGoodOtherWare_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodOtherWare_UpdateCompletedEventHandler SuiteOrderTakeGoodOtherWare_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodOtherWare_DeleteCompletedEventHandler SuiteOrderTakeGoodOtherWare_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodOtherWare_GetModelCompletedEventHandler SuiteOrderTakeGoodOtherWare_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodOtherWare_GetDataSetCompletedEventHandler SuiteOrderTakeGoodOtherWare_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderTakeGoodOtherWare_GetListCompletedEventHandler SuiteOrderTakeGoodOtherWare_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderBack_ExistsCompletedEventHandler SuiteOrderBack_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteOrderBack_AddCompletedEventHandler SuiteOrderBack_AddCompleted;
        
        /// <remarks/>
        public event SuiteOrderBack_UpdateCompletedEventHandler SuiteOrderBack_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteOrderBack_DeleteCompletedEventHandler SuiteOrderBack_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteOrderBack_GetModelCompletedEventHandler SuiteOrderBack_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteOrderBack_GetDataSetCompletedEventHandler SuiteOrderBack_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderBack_GetListCompletedEventHandler SuiteOrderBack_GetListCompleted;
        
        /// <remarks/>
        public event SuiteOrderBack_GetViewDataSetCompletedEventHandler SuiteOrderBack_GetViewDataSetCompleted;
        
        /// <remarks/>
        public event SuiteOrderBack_GetViewListCompletedEventHandler SuiteOrderBack_GetViewListCompleted;
        
        /// <remarks/>
        public event ShootOutPhoto_ExistsCompletedEventHandler ShootOutPhoto_ExistsCompleted;
        
        /// <remarks/>
        public event ShootOutPhoto_AddCompletedEventHandler ShootOutPhoto_AddCompleted;
        
        /// <remarks/>
        public event ShootOutPhoto_UpdateCompletedEventHandler ShootOutPhoto_UpdateCompleted;
        
        /// <remarks/>
        public event ShootOutPhoto_DeleteCompletedEventHandler ShootOutPhoto_DeleteCompleted;
        
        /// <remarks/>
        public event ShootOutPhoto_GetModelCompletedEventHandler ShootOutPhoto_GetModelCompleted;
        
        /// <remarks/>
        public event ShootOutPhoto_GetDataSetCompletedEventHandler ShootOutPhoto_GetDataSetCompleted;
        
        /// <remarks/>
        public event ShootOutPhoto_GetListCompletedEventHandler ShootOutPhoto_GetListCompleted;
        
        /// <remarks/>
        public event FinalType_ExistsCompletedEventHandler FinalType_ExistsCompleted;
        
        /// <remarks/>
        public event FinalType_AddCompletedEventHandler FinalType_AddCompleted;
        
        /// <remarks/>
        public event FinalType_UpdateCompletedEventHandler FinalType_UpdateCompleted;
        
        /// <remarks/>
        public event FinalType_DeleteCompletedEventHandler FinalType_DeleteCompleted;
        
        /// <remarks/>
        public event FinalType_GetModelCompletedEventHandler FinalType_GetModelCompleted;
        
        /// <remarks/>
        public event FinalType_GetDataSetCompletedEventHandler FinalType_GetDataSetCompleted;
        
        /// <remarks/>
        public event FinalType_GetListCompletedEventHandler FinalType_GetListCompleted;
        
        /// <remarks/>
        public event TakeGoodType_ExistsCompletedEventHandler TakeGoodType_ExistsCompleted;
        
        /// <remarks/>
        public event TakeGoodType_AddCompletedEventHandler TakeGoodType_AddCompleted;
        
        /// <remarks/>
        public event TakeGoodType_UpdateCompletedEventHandler TakeGoodType_UpdateCompleted;
        
        /// <remarks/>
        public event TakeGoodType_DeleteCompletedEventHandler TakeGoodType_DeleteCompleted;
        
        /// <remarks/>
        public event TakeGoodType_GetModelCompletedEventHandler TakeGoodType_GetModelCompleted;
        
        /// <remarks/>
        public event TakeGoodType_GetDataSetCompletedEventHandler TakeGoodType_GetDataSetCompleted;
        
        /// <remarks/>
        public event TakeGoodType_GetListCompletedEventHandler TakeGoodType_GetListCompleted;
        
        /// <remarks/>
        public event EditPicType_ExistsCompletedEventHandler EditPicType_ExistsCompleted;
        
        /// <remarks/>
        public event EditPicType_AddCompletedEventHandler EditPicType_AddCompleted;
        
        /// <remarks/>
        public event EditPicType_UpdateCompletedEventHandler EditPicType_UpdateCompleted;
        
        /// <remarks/>
        public event EditPicType_DeleteCompletedEventHandler EditPicType_DeleteCompleted;
        
        /// <remarks/>
        public event EditPicType_GetModelCompletedEventHandler EditPicType_GetModelCompleted;
        
        /// <remarks/>
        public event EditPicType_GetDataSetCompletedEventHandler EditPicType_GetDataSetCompleted;
        
        /// <remarks/>
        public event EditPicType_GetListCompletedEventHandler EditPicType_GetListCompleted;
        
        /// <remarks/>
        public event EveningTurnForeground_ExistsCompletedEventHandler EveningTurnForeground_ExistsCompleted;
        
        /// <remarks/>
        public event EveningTurnForeground_AddCompletedEventHandler EveningTurnForeground_AddCompleted;
        
        /// <remarks/>
        public event EveningTurnForeground_UpdateCompletedEventHandler EveningTurnForeground_UpdateCompleted;
        
        /// <remarks/>
        public event EveningTurnForeground_DeleteCompletedEventHandler EveningTurnForeground_DeleteCompleted;
        
        /// <remarks/>
        public event EveningTurnForeground_GetModelCompletedEventHandler EveningTurnForeground_GetModelCompleted;
        
        /// <remarks/>
        public event EveningTurnForeground_GetDataSetCompletedEventHandler EveningTurnForeground_GetDataSetCompleted;
        
        /// <remarks/>
        public event EveningTurnForeground_GetListCompletedEventHandler EveningTurnForeground_GetListCompleted;
        
        /// <remarks/>
        public event OutsideSendWare_ExistsCompletedEventHandler OutsideSendWare_ExistsCompleted;
        
        /// <remarks/>
        public event OutsideSendWare_AddCompletedEventHandler OutsideSendWare_AddCompleted;
        
        /// <remarks/>
        public event OutsideSendWare_UpdateCompletedEventHandler OutsideSendWare_UpdateCompleted;
        
        /// <remarks/>
        public event OutsideSendWare_DeleteCompletedEventHandler OutsideSendWare_DeleteCompleted;
        
        /// <remarks/>
        public event OutsideSendWare_GetModelCompletedEventHandler OutsideSendWare_GetModelCompleted;

        /// <remarks/>
        public event OutsideSendWare_GetDataSetCompletedEventHandler OutsideSendWare_GetDataSetCompleted;

        /// <remarks/>
        public event OutsideSendWare_GetListCompletedEventHandler OutsideSendWare_GetListCompleted;
    }
}
