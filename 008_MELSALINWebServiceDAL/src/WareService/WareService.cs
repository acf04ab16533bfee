namespace MELSALIN.WebServiceDAL.WareService {
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="WareServiceSoap", Namespace="http://tempuri.org/")]
    public partial class WareService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback WareType_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareType_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareType_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareType_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareType_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareType_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareType_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback Ware_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback Ware_ExistsWareOperationCompleted;
        
        private System.Threading.SendOrPostCallback Ware_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback Ware_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback Ware_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback Ware_DeleteWareOperationCompleted;
        
        private System.Threading.SendOrPostCallback Ware_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback Ware_GetModelWareOperationCompleted;
        
        private System.Threading.SendOrPostCallback Ware_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback Ware_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteType_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteType_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteType_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteType_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteType_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteType_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteType_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback Suite_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback Suite_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback Suite_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback Suite_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback Suite_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback Suite_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback Suite_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteWare_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteWare_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteWare_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteWare_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteWare_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteWare_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback SuiteWare_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback Stock_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback Stock_ExistsWareOperationCompleted;
        
        private System.Threading.SendOrPostCallback Stock_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback Stock_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback Stock_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback Stock_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback Stock_GetModelWareOperationCompleted;
        
        private System.Threading.SendOrPostCallback Stock_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback Stock_GetAllowStockInWareIDDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback Stock_GetAllowStockOutWareIDDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback Stock_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareIn_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareIn_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareIn_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareIn_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareIn_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareIn_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareIn_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareInDetail_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareInDetail_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareInDetail_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareInDetail_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareInDetail_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareInDetail_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareInDetail_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOut_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOut_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOut_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOut_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOut_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOut_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOut_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOutDetail_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOutDetail_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOutDetail_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOutDetail_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOutDetail_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOutDetail_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareOutDetail_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheck_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheck_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheck_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheck_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheck_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheck_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheck_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheckDetail_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheckDetail_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheckDetail_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheckDetail_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheckDetail_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheckDetail_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareCheckDetail_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback FixedAssets_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback FixedAssets_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback FixedAssets_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback FixedAssets_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback FixedAssets_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback FixedAssets_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback FixedAssets_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareAblum_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareAblum_ExistsWareAblumOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareAblum_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareAblum_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareAblum_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareAblum_DeleteWareAblumOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareAblum_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareAblum_GetModelWareAblumOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareAblum_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback WareAblum_GetListOperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;
        
        /// <remarks/>
        public WareService() {
            this.Url = global::MELSALIN.WebServiceDAL.Properties.Settings.Default.MELSALIN_WebServiceDAL_WareService_WareService;
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        public new string Url {
            get {
                return base.Url;
            }
            set {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false)) 
                            && (this.IsLocalFileSystemWebService(value) == false))) {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }
        
        public new bool UseDefaultCredentials {
            get {
                return base.UseDefaultCredentials;
            }
            set {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <summary>
        /// Each event below reports the end of one asynchronous call to the service. These are
        /// field-like events, so each stays null until a handler is added and returns to null once
        /// the last handler is removed. A handler added twice runs twice, so add handlers once per
        /// proxy instance rather than before every call.
        /// </summary>
        /// <remarks/>
        public event WareType_ExistsCompletedEventHandler WareType_ExistsCompleted;
        
        /// <remarks/>
        public event WareType_AddCompletedEventHandler WareType_AddCompleted;
        
        /// <remarks/>
        public event WareType_UpdateCompletedEventHandler WareType_UpdateCompleted;
        
        /// <remarks/>
        public event WareType_DeleteCompletedEventHandler WareType_DeleteCompleted;
        
        /// <remarks/>
        public event WareType_GetModelCompletedEventHandler WareType_GetModelCompleted;
        
        /// <remarks/>
        public event WareType_GetDataSetCompletedEventHandler WareType_GetDataSetCompleted;
        
        /// <remarks/>
        public event WareType_GetListCompletedEventHandler WareType_GetListCompleted;
        
        /// <remarks/>
        public event Ware_ExistsCompletedEventHandler Ware_ExistsCompleted;
        
        /// <remarks/>
        public event Ware_ExistsWareCompletedEventHandler Ware_ExistsWareCompleted;
        
        /// <remarks/>
        public event Ware_AddCompletedEventHandler Ware_AddCompleted;
        
        /// <remarks/>
        public event Ware_UpdateCompletedEventHandler Ware_UpdateCompleted;
        
        /// <remarks/>
        public event Ware_DeleteCompletedEventHandler Ware_DeleteCompleted;
        
        /// <remarks/>
        public event Ware_DeleteWareCompletedEventHandler Ware_DeleteWareCompleted;
        
        /// <remarks/>
        public event Ware_GetModelCompletedEventHandler Ware_GetModelCompleted;
        
        /// <remarks/>
        public event Ware_GetModelWareCompletedEventHandler Ware_GetModelWareCompleted;
        
        /// <remarks/>
        public event Ware_GetDataSetCompletedEventHandler Ware_GetDataSetCompleted;
        
        /// <remarks/>
        public event Ware_GetListCompletedEventHandler Ware_GetListCompleted;
        
        /// <remarks/>
        public event SuiteType_ExistsCompletedEventHandler SuiteType_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteType_AddCompletedEventHandler SuiteType_AddCompleted;
        
        /// <remarks/>
        public event SuiteType_UpdateCompletedEventHandler SuiteType_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteType_DeleteCompletedEventHandler SuiteType_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteType_GetModelCompletedEventHandler SuiteType_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteType_GetDataSetCompletedEventHandler SuiteType_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteType_GetListCompletedEventHandler SuiteType_GetListCompleted;
        
        /// <remarks/>
        public event Suite_ExistsCompletedEventHandler Suite_ExistsCompleted;
        
        /// <remarks/>
        public event Suite_AddCompletedEventHandler Suite_AddCompleted;
        
        /// <remarks/>
        public event Suite_UpdateCompletedEventHandler Suite_UpdateCompleted;
        
        /// <remarks/>
        public event Suite_DeleteCompletedEventHandler Suite_DeleteCompleted;
        
        /// <remarks/>
        public event Suite_GetModelCompletedEventHandler Suite_GetModelCompleted;
        
        /// <remarks/>
        public event Suite_GetDataSetCompletedEventHandler Suite_GetDataSetCompleted;
        
        /// <remarks/>
        public event Suite_GetListCompletedEventHandler Suite_GetListCompleted;
        
        /// <remarks/>
        public event SuiteWare_ExistsCompletedEventHandler SuiteWare_ExistsCompleted;
        
        /// <remarks/>
        public event SuiteWare_AddCompletedEventHandler SuiteWare_AddCompleted;
        
        /// <remarks/>
        public event SuiteWare_UpdateCompletedEventHandler SuiteWare_UpdateCompleted;
        
        /// <remarks/>
        public event SuiteWare_DeleteCompletedEventHandler SuiteWare_DeleteCompleted;
        
        /// <remarks/>
        public event SuiteWare_GetModelCompletedEventHandler SuiteWare_GetModelCompleted;
        
        /// <remarks/>
        public event SuiteWare_GetDataSetCompletedEventHandler SuiteWare_GetDataSetCompleted;
        
        /// <remarks/>
        public event SuiteWare_GetListCompletedEventHandler SuiteWare_GetListCompleted;
        
        /// <summary>
        /// Each Stock operation, including the Ware variants and the allow-in and allow-out
        /// data-set queries, has its own event, so a handler on one never receives another's
        /// result.
        /// </summary>
        /// <remarks/>
        public event Stock_ExistsCompletedEventHandler Stock_ExistsCompleted;
        
        /// <remarks/>
        public event Stock_ExistsWareCompletedEventHandler Stock_ExistsWareCompleted;
        
        /// <remarks/>
        public event Stock_AddCompletedEventHandler Stock_AddCompleted;
        
        /// <remarks/>
        public event Stock_UpdateCompletedEventHandler Stock_UpdateCompleted;
        
        /// <remarks/>
        public event Stock_DeleteCompletedEventHandler Stock_DeleteCompleted;
        
        /// <remarks/>
        public event Stock_GetModelCompletedEventHandler Stock_GetModelCompleted;
        
        /// <remarks/>
        public event Stock_GetModelWareCompletedEventHandler Stock_GetModelWareCompleted;
        
        /// <remarks/>
        public event Stock_GetDataSetCompletedEventHandler Stock_GetDataSetCompleted;
        
        /// <remarks/>
        public event Stock_GetAllowStockInWareIDDataSetCompletedEventHandler Stock_GetAllowStockInWareIDDataSetCompleted;
        
        /// <remarks/>
        public event Stock_GetAllowStockOutWareIDDataSetCompletedEventHandler Stock_GetAllowStockOutWareIDDataSetCompleted;
        
        /// <remarks/>
        public event Stock_GetListCompletedEventHandler Stock_GetListCompleted;
        
        /// <summary>
        /// Goods receipts and their line items (WareInDetail) raise separate events, so saving a
        /// receipt and then its lines takes handlers on both.
        /// </summary>
        /// <remarks/>
        public event WareIn_ExistsCompletedEventHandler WareIn_ExistsCompleted;
        
        /// <remarks/>
        public event WareIn_AddCompletedEventHandler WareIn_AddCompleted;
        
        /// <remarks/>
        public event WareIn_UpdateCompletedEventHandler WareIn_UpdateCompleted;
        
        /// <remarks/>
        public event WareIn_DeleteCompletedEventHandler WareIn_DeleteCompleted;
        
        /// <remarks/>
        public event WareIn_GetModelCompletedEventHandler WareIn_GetModelCompleted;
        
        /// <remarks/>
        public event WareIn_GetDataSetCompletedEventHandler WareIn_GetDataSetCompleted;
        
        /// <remarks/>
        public event WareIn_GetListCompletedEventHandler WareIn_GetListCompleted;
        
        /// <remarks/>
        public event WareInDetail_ExistsCompletedEventHandler WareInDetail_ExistsCompleted;
        
        /// <remarks/>
        public event WareInDetail_AddCompletedEventHandler WareInDetail_AddCompleted;
        
        /// <remarks/>
        public event WareInDetail_UpdateCompletedEventHandler WareInDetail_UpdateCompleted;
        
        /// <remarks/>
        public event WareInDetail_DeleteCompletedEventHandler WareInDetail_DeleteCompleted;
        
        /// <remarks/>
        public event WareInDetail_GetModelCompletedEventHandler WareInDetail_GetModelCompleted;
        
        /// <remarks/>
        public event WareInDetail_GetDataSetCompletedEventHandler WareInDetail_GetDataSetCompleted;
        
        /// <remarks/>
        public event WareInDetail_GetListCompletedEventHandler WareInDetail_GetListCompleted;
        
        /// <summary>
        /// Goods issues and their line items (WareOutDetail) follow the same split as receipts.
        /// </summary>
        /// <remarks/>
        public event WareOut_ExistsCompletedEventHandler WareOut_ExistsCompleted;
        
        /// <remarks/>
        public event WareOut_AddCompletedEventHandler WareOut_AddCompleted;
        
        /// <remarks/>
        public event WareOut_UpdateCompletedEventHandler WareOut_UpdateCompleted;
        
        /// <remarks/>
        public event WareOut_DeleteCompletedEventHandler WareOut_DeleteCompleted;
        
        /// <remarks/>
        public event WareOut_GetModelCompletedEventHandler WareOut_GetModelCompleted;
        
        /// <remarks/>
        public event WareOut_GetDataSetCompletedEventHandler WareOut_GetDataSetCompleted;
        
        /// <remarks/>
        public event WareOut_GetListCompletedEventHandler WareOut_GetListCompleted;
        
        /// <remarks/>
        public event WareOutDetail_ExistsCompletedEventHandler WareOutDetail_ExistsCompleted;
        
        /// <remarks/>
        public event WareOutDetail_AddCompletedEventHandler WareOutDetail_AddCompleted;
        
        /// <remarks/>
        public event WareOutDetail_UpdateCompletedEventHandler WareOutDetail_UpdateCompleted;
        
        /// <remarks/>
        public event WareOutDetail_DeleteCompletedEventHandler WareOutDetail_DeleteCompleted;
        
        /// <remarks/>
        public event WareOutDetail_GetModelCompletedEventHandler WareOutDetail_GetModelCompleted;
        
        /// <remarks/>
        public event WareOutDetail_GetDataSetCompletedEventHandler WareOutDetail_GetDataSetCompleted;
        
        /// <remarks/>
        public event WareOutDetail_GetListCompletedEventHandler WareOutDetail_GetListCompleted;
        
        /// <remarks/>
        public event WareCheck_ExistsCompletedEventHandler WareCheck_ExistsCompleted;
        
        /// <remarks/>
        public event WareCheck_AddCompletedEventHandler WareCheck_AddCompleted;
        
        /// <remarks/>
        public event WareCheck_UpdateCompletedEventHandler WareCheck_UpdateCompleted;
        
        /// <remarks/>
        public event WareCheck_DeleteCompletedEventHandler WareCheck_DeleteCompleted;
        
        /// <remarks/>
        public event WareCheck_GetModelCompletedEventHandler WareCheck_GetModelCompleted;
        
        /// <remarks/>
        public event WareCheck_GetDataSetCompletedEventHandler WareCheck_GetDataSetCompleted;
        
        /// <remarks/>
        public event WareCheck_GetListCompletedEventHandler WareCheck_GetListCompleted;
        
        /// <remarks/>
        public event WareCheckDetail_ExistsCompletedEventHandler WareCheckDetail_ExistsCompleted;
        
        /// <remarks/>
        public event WareCheckDetail_AddCompletedEventHandler WareCheckDetail_AddCompleted;
        
        /// <remarks/>
        public event WareCheckDetail_UpdateCompletedEventHandler WareCheckDetail_UpdateCompleted;
        
        /// <remarks/>
        public event WareCheckDetail_DeleteCompletedEventHandler WareCheckDetail_DeleteCompleted;
        
        /// <remarks/>
        public event WareCheckDetail_GetModelCompletedEventHandler WareCheckDetail_GetModelCompleted;
        
        /// <remarks/>
        public event WareCheckDetail_GetDataSetCompletedEventHandler WareCheckDetail_GetDataSetCompleted;
        
        /// <remarks/>
        public event WareCheckDetail_GetListCompletedEventHandler WareCheckDetail_GetListCompleted;

        /// <remarks/>
        public event FixedAssets_ExistsCompletedEventHandler FixedAssets_ExistsCompleted;
        
        /// <remarks/>
        public event FixedAssets_AddCompletedEventHandler FixedAssets_AddCompleted;
        
        /// <remarks/>
        public event FixedAssets_UpdateCompletedEventHandler FixedAssets_UpdateCompleted;
        
        /// <remarks/>
        public event FixedAssets_DeleteCompletedEventHandler FixedAssets_DeleteCompleted;
        
        /// <remarks/>
        public event FixedAssets_GetModelCompletedEventHandler FixedAssets_GetModelCompleted;
        
        /// <remarks/>
        public event FixedAssets_GetDataSetCompletedEventHandler FixedAssets_GetDataSetCompleted;
        
        /// <remarks/>
        public event FixedAssets_GetListCompletedEventHandler FixedAssets_GetListCompleted;
        
        /// <summary>
        /// The WareAblum variants (ExistsWareAblum, DeleteWareAblum, GetModelWareAblum) each have
        /// an event separate from the plain operation of the same kind.
        /// </summary>
        /// <remarks/>
        public event WareAblum_ExistsCompletedEventHandler WareAblum_ExistsCompleted;
        
        /// <remarks/>
        public event WareAblum_ExistsWareAblumCompletedEventHandler WareAblum_ExistsWareAblumCompleted;
        
        /// <remarks/>
        public event WareAblum_AddCompletedEventHandler WareAblum_AddCompleted;
        
        /// <remarks/>
        public event WareAblum_UpdateCompletedEventHandler WareAblum_UpdateCompleted;
        
        /// <remarks/>
        public event WareAblum_DeleteCompletedEventHandler WareAblum_DeleteCompleted;
        
        /// <remarks/>
        public event WareAblum_DeleteWareAblumCompletedEventHandler WareAblum_DeleteWareAblumCompleted;
        
        /// <remarks/>
        public event WareAblum_GetModelCompletedEventHandler WareAblum_GetModelCompleted;
        
        /// <remarks/>
        public event WareAblum_GetModelWareAblumCompletedEventHandler WareAblum_GetModelWareAblumCompleted;
        
        /// <remarks/>
        public event WareAblum_GetDataSetCompletedEventHandler WareAblum_GetDataSetCompleted;
        
        /// <remarks/>
        public event WareAblum_GetListCompletedEventHandler WareAblum_GetListCompleted;
    }
}
