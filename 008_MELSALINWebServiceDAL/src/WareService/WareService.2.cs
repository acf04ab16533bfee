namespace MELSALIN.WebServiceDAL.WareService {
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    
    public partial class WareService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        /// <summary>
        /// Each event below reports the end of one asynchronous call to the service. These are
        /// field-like events, so each stays null until a handler is added and returns to null once
        /// the last handler is removed. A handler added twice runs twice, so add handlers once per
        /// proxy instance rather than before every call.
        /// </summary>
        public event SuiteWare_DeleteCompletedEventHandler SuiteWare_DeleteCompleted;
        
        public event SuiteWare_GetModelCompletedEventHandler SuiteWare_GetModelCompleted;
        
        public event SuiteWare_GetDataSetCompletedEventHandler SuiteWare_GetDataSetCompleted;
        
        public event SuiteWare_GetListCompletedEventHandler SuiteWare_GetListCompleted;
        
        /// <summary>
        /// Each Stock operation, including the Ware variants and the allow-in and allow-out
        /// data-set queries, has its own event, so a handler on one never receives another's
        /// result.
        /// </summary>
        public event Stock_ExistsCompletedEventHandler Stock_ExistsCompleted;
        
        public event Stock_ExistsWareCompletedEventHandler Stock_ExistsWareCompleted;
        
        public event Stock_AddCompletedEventHandler Stock_AddCompleted;
        
        public event Stock_UpdateCompletedEventHandler Stock_UpdateCompleted;
        
        public event Stock_DeleteCompletedEventHandler Stock_DeleteCompleted;
        
        public event Stock_GetModelCompletedEventHandler Stock_GetModelCompleted;
        
        public event Stock_GetModelWareCompletedEventHandler Stock_GetModelWareCompleted;
        
        public event Stock_GetDataSetCompletedEventHandler Stock_GetDataSetCompleted;
        
        public event Stock_GetAllowStockInWareIDDataSetCompletedEventHandler Stock_GetAllowStockInWareIDDataSetCompleted;
        
        public event Stock_GetAllowStockOutWareIDDataSetCompletedEventHandler Stock_GetAllowStockOutWareIDDataSetCompleted;
        
        public event Stock_GetListCompletedEventHandler Stock_GetListCompleted;
        
        /// <summary>
        /// Goods receipts and their line items (WareInDetail) raise separate events, so saving a
        /// receipt and then its lines takes handlers on both.
        /// </summary>
        public event WareIn_ExistsCompletedEventHandler WareIn_ExistsCompleted;
        
        public event WareIn_AddCompletedEventHandler WareIn_AddCompleted;
        
        public event WareIn_UpdateCompletedEventHandler WareIn_UpdateCompleted;
        
        public event WareIn_DeleteCompletedEventHandler WareIn_DeleteCompleted;
        
        public event WareIn_GetModelCompletedEventHandler WareIn_GetModelCompleted;
        
        public event WareIn_GetDataSetCompletedEventHandler WareIn_GetDataSetCompleted;
        
        public event WareIn_GetListCompletedEventHandler WareIn_GetListCompleted;
        
        public event WareInDetail_ExistsCompletedEventHandler WareInDetail_ExistsCompleted;
        
        public event WareInDetail_AddCompletedEventHandler WareInDetail_AddCompleted;
        
        public event WareInDetail_UpdateCompletedEventHandler WareInDetail_UpdateCompleted;
        
        public event WareInDetail_DeleteCompletedEventHandler WareInDetail_DeleteCompleted;
        
        public event WareInDetail_GetModelCompletedEventHandler WareInDetail_GetModelCompleted;
        
        public event WareInDetail_GetDataSetCompletedEventHandler WareInDetail_GetDataSetCompleted;
        
        public event WareInDetail_GetListCompletedEventHandler WareInDetail_GetListCompleted;
        
        /// <summary>
        /// Goods issues and their line items (WareOutDetail) follow the same split as receipts.
        /// </summary>
        public event WareOut_ExistsCompletedEventHandler WareOut_ExistsCompleted;
        
        public event WareOut_AddCompletedEventHandler WareOut_AddCompleted;
        
        public event WareOut_UpdateCompletedEventHandler WareOut_UpdateCompleted;
        
        public event WareOut_DeleteCompletedEventHandler WareOut_DeleteCompleted;
        
        public event WareOut_GetModelCompletedEventHandler WareOut_GetModelCompleted;
        
        public event WareOut_GetDataSetCompletedEventHandler WareOut_GetDataSetCompleted;
        
        public event WareOut_GetListCompletedEventHandler WareOut_GetListCompleted;
        
        public event WareOutDetail_ExistsCompletedEventHandler WareOutDetail_ExistsCompleted;
        
        public event WareOutDetail_AddCompletedEventHandler WareOutDetail_AddCompleted;
        
        public event WareOutDetail_UpdateCompletedEventHandler WareOutDetail_UpdateCompleted;
        
        public event WareOutDetail_DeleteCompletedEventHandler WareOutDetail_DeleteCompleted;
        
        public event WareOutDetail_GetModelCompletedEventHandler WareOutDetail_GetModelCompleted;
        
        public event WareOutDetail_GetDataSetCompletedEventHandler WareOutDetail_GetDataSetCompleted;
        
        public event WareOutDetail_GetListCompletedEventHandler WareOutDetail_GetListCompleted;
        
        public event WareCheck_ExistsCompletedEventHandler WareCheck_ExistsCompleted;
        
        public event WareCheck_AddCompletedEventHandler WareCheck_AddCompleted;
        
        public event WareCheck_UpdateCompletedEventHandler WareCheck_UpdateCompleted;
        
        public event WareCheck_DeleteCompletedEventHandler WareCheck_DeleteCompleted;
        
        public event WareCheck_GetModelCompletedEventHandler WareCheck_GetModelCompleted;
        
        public event WareCheck_GetDataSetCompletedEventHandler WareCheck_GetDataSetCompleted;
        
        public event WareCheck_GetListCompletedEventHandler WareCheck_GetListCompleted;
        
        public event WareCheckDetail_ExistsCompletedEventHandler WareCheckDetail_ExistsCompleted;
        
        public event WareCheckDetail_AddCompletedEventHandler WareCheckDetail_AddCompleted;
        
        public event WareCheckDetail_UpdateCompletedEventHandler WareCheckDetail_UpdateCompleted;
        
        public event WareCheckDetail_DeleteCompletedEventHandler WareCheckDetail_DeleteCompleted;
        
        public event WareCheckDetail_GetModelCompletedEventHandler WareCheckDetail_GetModelCompleted;
        
        public event WareCheckDetail_GetDataSetCompletedEventHandler WareCheckDetail_GetDataSetCompleted;
        
        public event WareCheckDetail_GetListCompletedEventHandler WareCheckDetail_GetListCompleted;
        
        public event FixedAssets_ExistsCompletedEventHandler FixedAssets_ExistsCompleted;
        
        public event FixedAssets_AddCompletedEventHandler FixedAssets_AddCompleted;
        
        public event FixedAssets_UpdateCompletedEventHandler FixedAssets_UpdateCompleted;
        
        public event FixedAssets_DeleteCompletedEventHandler FixedAssets_DeleteCompleted;
        
        public event FixedAssets_GetModelCompletedEventHandler FixedAssets_GetModelCompleted;
        
        public event FixedAssets_GetDataSetCompletedEventHandler FixedAssets_GetDataSetCompleted;
        
        public event FixedAssets_GetListCompletedEventHandler FixedAssets_GetListCompleted;
        
        /// <summary>
        /// The WareAblum variants (ExistsWareAblum, DeleteWareAblum, GetModelWareAblum) each have
        /// an event separate from the plain operation of the same kind.
        /// </summary>
        public event WareAblum_ExistsCompletedEventHandler WareAblum_ExistsCompleted;
        
        public event WareAblum_ExistsWareAblumCompletedEventHandler WareAblum_ExistsWareAblumCompleted;
        
        public event WareAblum_AddCompletedEventHandler WareAblum_AddCompleted;
        
        public event WareAblum_UpdateCompletedEventHandler WareAblum_UpdateCompleted;
        
        public event WareAblum_DeleteCompletedEventHandler WareAblum_DeleteCompleted;
        
        public event WareAblum_DeleteWareAblumCompletedEventHandler WareAblum_DeleteWareAblumCompleted;
        
        public event WareAblum_GetModelCompletedEventHandler WareAblum_GetModelCompleted;
        
        public event WareAblum_GetModelWareAblumCompletedEventHandler WareAblum_GetModelWareAblumCompleted;
    }
}
