namespace MELSALIN.WebServiceDAL.SuiteOrderService {
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="SuiteOrderServiceSoap", Namespace="http://tempuri.org/")]
    public partial class SuiteOrderService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        public event SuiteOrderFinal_GetListCompletedEventHandler SuiteOrderFinal_GetListCompleted;
        
        public event SuiteOrderFinal_GetViewDataSetCompletedEventHandler SuiteOrderFinal_GetViewDataSetCompleted;
        
        public event SuiteOrderFinal_GetViewListCompletedEventHandler SuiteOrderFinal_GetViewListCompleted;
        
        public event SuiteOrderFinalDetail_ExistsCompletedEventHandler SuiteOrderFinalDetail_ExistsCompleted;
        
        public event SuiteOrderFinalDetail_AddCompletedEventHandler SuiteOrderFinalDetail_AddCompleted;
        
        public event SuiteOrderFinalDetail_UpdateCompletedEventHandler SuiteOrderFinalDetail_UpdateCompleted;
        
        public event SuiteOrderFinalDetail_DeleteCompletedEventHandler SuiteOrderFinalDetail_DeleteCompleted;
        
        public event SuiteOrderFinalDetail_GetModelCompletedEventHandler SuiteOrderFinalDetail_GetModelCompleted;
        
        public event SuiteOrderFinalDetail_GetDataSetCompletedEventHandler SuiteOrderFinalDetail_GetDataSetCompleted;
        
        public event SuiteOrderFinalDetail_GetListCompletedEventHandler SuiteOrderFinalDetail_GetListCompleted;
        
        public event SuiteOrderFinalTwiceConsume_ExistsCompletedEventHandler SuiteOrderFinalTwiceConsume_ExistsCompleted;
        
        public event SuiteOrderFinalTwiceConsume_AddCompletedEventHandler SuiteOrderFinalTwiceConsume_AddCompleted;
        
        public event SuiteOrderFinalTwiceConsume_UpdateCompletedEventHandler SuiteOrderFinalTwiceConsume_UpdateCompleted;
        
        public event SuiteOrderFinalTwiceConsume_DeleteCompletedEventHandler SuiteOrderFinalTwiceConsume_DeleteCompleted;
        
        public event SuiteOrderFinalTwiceConsume_GetModelCompletedEventHandler SuiteOrderFinalTwiceConsume_GetModelCompleted;
        
        public event SuiteOrderFinalTwiceConsume_GetDataSetCompletedEventHandler SuiteOrderFinalTwiceConsume_GetDataSetCompleted;
        
        public event SuiteOrderFinalTwiceConsume_GetListCompletedEventHandler SuiteOrderFinalTwiceConsume_GetListCompleted;
        
        public event SuiteOrderMarkNode_ExistsCompletedEventHandler SuiteOrderMarkNode_ExistsCompleted;
        
        public event SuiteOrderMarkNode_AddCompletedEventHandler SuiteOrderMarkNode_AddCompleted;
        
        public event SuiteOrderMarkNode_UpdateCompletedEventHandler SuiteOrderMarkNode_UpdateCompleted;
        
        public event SuiteOrderMarkNode_DeleteCompletedEventHandler SuiteOrderMarkNode_DeleteCompleted;
        
        public event SuiteOrderMarkNode_GetModelCompletedEventHandler SuiteOrderMarkNode_GetModelCompleted;
        
        public event SuiteOrderMarkNode_GetDataSetCompletedEventHandler SuiteOrderMarkNode_GetDataSetCompleted;
        
        public event SuiteOrderMarkNode_GetListCompletedEventHandler SuiteOrderMarkNode_GetListCompleted;
        
        public event SuiteOrderMarkNode_GetViewDataSetCompletedEventHandler SuiteOrderMarkNode_GetViewDataSetCompleted;
        
        public event SuiteOrderMarkNode_GetViewListCompletedEventHandler SuiteOrderMarkNode_GetViewListCompleted;
        
        public event SuiteOrderMarkNode_GetAlbumWareListCompletedEventHandler SuiteOrderMarkNode_GetAlbumWareListCompleted;
        
        public event SuiteOrderMarkNode_GetOtherWareListCompletedEventHandler SuiteOrderMarkNode_GetOtherWareListCompleted;
        
        public event SuiteOrderMarkNodeAlbumWare_ExistsCompletedEventHandler SuiteOrderMarkNodeAlbumWare_ExistsCompleted;
        
        public event SuiteOrderMarkNodeAlbumWare_AddCompletedEventHandler SuiteOrderMarkNodeAlbumWare_AddCompleted;
        
        public event SuiteOrderMarkNodeAlbumWare_UpdateCompletedEventHandler SuiteOrderMarkNodeAlbumWare_UpdateCompleted;
        
        public event SuiteOrderMarkNodeAlbumWare_DeleteCompletedEventHandler SuiteOrderMarkNodeAlbumWare_DeleteCompleted;
        
        public event SuiteOrderMarkNodeAlbumWare_GetModelCompletedEventHandler SuiteOrderMarkNodeAlbumWare_GetModelCompleted;
        
        public event SuiteOrderMarkNodeAlbumWare_GetDataSetCompletedEventHandler SuiteOrderMarkNodeAlbumWare_GetDataSetCompleted;
        
        public event SuiteOrderMarkNodeAlbumWare_GetListCompletedEventHandler SuiteOrderMarkNodeAlbumWare_GetListCompleted;
        
        public event SuiteOrderMarkNodeOtherWare_ExistsCompletedEventHandler SuiteOrderMarkNodeOtherWare_ExistsCompleted;
        
        public event SuiteOrderMarkNodeOtherWare_AddCompletedEventHandler SuiteOrderMarkNodeOtherWare_AddCompleted;
        
        public event SuiteOrderMarkNodeOtherWare_UpdateCompletedEventHandler SuiteOrderMarkNodeOtherWare_UpdateCompleted;
        
        public event SuiteOrderMarkNodeOtherWare_DeleteCompletedEventHandler SuiteOrderMarkNodeOtherWare_DeleteCompleted;
        
        public event SuiteOrderMarkNodeOtherWare_GetModelCompletedEventHandler SuiteOrderMarkNodeOtherWare_GetModelCompleted;
        
        public event SuiteOrderMarkNodeOtherWare_GetDataSetCompletedEventHandler SuiteOrderMarkNodeOtherWare_GetDataSetCompleted;
        
        public event SuiteOrderMarkNodeOtherWare_GetListCompletedEventHandler SuiteOrderMarkNodeOtherWare_GetListCompleted;
        
        public event SuiteOrderTakeGood_ExistsCompletedEventHandler SuiteOrderTakeGood_ExistsCompleted;
        
        public event SuiteOrderTakeGood_AddCompletedEventHandler SuiteOrderTakeGood_AddCompleted;
        
        public event SuiteOrderTakeGood_UpdateCompletedEventHandler SuiteOrderTakeGood_UpdateCompleted;
        
        public event SuiteOrderTakeGood_DeleteCompletedEventHandler SuiteOrderTakeGood_DeleteCompleted;
        
        public event SuiteOrderTakeGood_GetModelCompletedEventHandler SuiteOrderTakeGood_GetModelCompleted;
        
        public event SuiteOrderTakeGood_GetDataSetCompletedEventHandler SuiteOrderTakeGood_GetDataSetCompleted;
        
        public event SuiteOrderTakeGood_GetListCompletedEventHandler SuiteOrderTakeGood_GetListCompleted;
        
        public event SuiteOrderTakeGood_GetViewDataSetCompletedEventHandler SuiteOrderTakeGood_GetViewDataSetCompleted;
        
        public event SuiteOrderTakeGood_GetViewListCompletedEventHandler SuiteOrderTakeGood_GetViewListCompleted;
        
        public event SuiteOrderTakeGoodAlbumWare_ExistsCompletedEventHandler SuiteOrderTakeGoodAlbumWare_ExistsCompleted;
        
        public event SuiteOrderTakeGoodAlbumWare_AddCompletedEventHandler SuiteOrderTakeGoodAlbumWare_AddCompleted;
        
        public event SuiteOrderTakeGoodAlbumWare_UpdateCompletedEventHandler SuiteOrderTakeGoodAlbumWare_UpdateCompleted;
        
        public event SuiteOrderTakeGoodAlbumWare_DeleteCompletedEventHandler SuiteOrderTakeGoodAlbumWare_DeleteCompleted;
        
        public event SuiteOrderTakeGoodAlbumWare_GetModelCompletedEventHandler SuiteOrderTakeGoodAlbumWare_GetModelCompleted;
        
        public event SuiteOrderTakeGoodAlbumWare_GetDataSetCompletedEventHandler SuiteOrderTakeGoodAlbumWare_GetDataSetCompleted;
        
        public event SuiteOrderTakeGoodAlbumWare_GetListCompletedEventHandler SuiteOrderTakeGoodAlbumWare_GetListCompleted;
        
        public event SuiteOrderTakeGoodOtherWare_ExistsCompletedEventHandler SuiteOrderTakeGoodOtherWare_ExistsCompleted;
        
        public event SuiteOrderTakeGoodOtherWare_AddCompletedEventHandler SuiteOrderTakeGoodOtherWare_AddCompleted;
        
        public event SuiteOrderTakeGoodOtherWare_UpdateCompletedEventHandler SuiteOrderTakeGoodOtherWare_UpdateCompleted;
        
        public event SuiteOrderTakeGoodOtherWare_DeleteCompletedEventHandler SuiteOrderTakeGoodOtherWare_DeleteCompleted;
        
        public event SuiteOrderTakeGoodOtherWare_GetModelCompletedEventHandler SuiteOrderTakeGoodOtherWare_GetModelCompleted;
        
        public event SuiteOrderTakeGoodOtherWare_GetDataSetCompletedEventHandler SuiteOrderTakeGoodOtherWare_GetDataSetCompleted;
        
        public event SuiteOrderTakeGoodOtherWare_GetListCompletedEventHandler SuiteOrderTakeGoodOtherWare_GetListCompleted;
    }
}
