namespace MELSALIN.WebServiceDAL.InsiderService {
    using System.Diagnostics;
    using System.Xml.Serialization;
    using System.Web.Services.Protocols;
    using System.Web.Services;
    using System.ComponentModel;
    

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="InsiderServiceSoap", Namespace="http://tempuri.org/")]
    public partial class InsiderService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback InsiderCardCatalog_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardCatalog_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardCatalog_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardCatalog_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardCatalog_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardCatalog_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardCatalog_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralRule_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralRule_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralRule_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralRule_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralRule_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralRule_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralRule_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegral_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegral_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegral_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegral_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegral_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegral_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegral_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback Insider_GetMaxIDOperationCompleted;
        
        private System.Threading.SendOrPostCallback Insider_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback Insider_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback Insider_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback Insider_UpdateIDOperationCompleted;
        
        private System.Threading.SendOrPostCallback Insider_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback Insider_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback Insider_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback Insider_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderPhoto_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderPhoto_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderPhoto_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderAttachCard_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderAttachCard_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderAttachCard_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderAttachCard_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderAttachCard_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderAttachCard_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderAttachCard_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderArea_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderArea_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderArea_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderArea_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderArea_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderArea_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderArea_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderSource_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderSource_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderSource_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderSource_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderSource_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderSource_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderSource_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback Customer_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback Customer_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback Customer_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback Customer_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback Customer_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback Customer_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback Customer_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsume_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsume_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsume_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsume_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsume_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsume_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsume_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsumeWare_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsumeWare_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsumeWare_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsumeWare_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsumeWare_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsumeWare_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralConsumeWare_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderPresent_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderPresent_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderPresent_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderPresent_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderPresent_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderPresent_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderPresent_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardChange_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardChange_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardChange_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardChange_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardChange_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardChange_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardChange_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardLost_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardLost_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardLost_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardLost_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardLost_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardLost_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderCardLost_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralEdit_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralEdit_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralEdit_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralEdit_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralEdit_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralEdit_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderIntegralEdit_GetListOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderOldConsumeHistory_ExistsOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderOldConsumeHistory_AddOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderOldConsumeHistory_UpdateOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderOldConsumeHistory_DeleteOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderOldConsumeHistory_GetModelOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderOldConsumeHistory_GetDataSetOperationCompleted;
        
        private System.Threading.SendOrPostCallback InsiderOldConsumeHistory_GetListOperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;
        
        public InsiderService() {
            this.Url = global::MELSALIN.WebServiceDAL.Properties.Settings.Default.MELSALIN_WebServiceDAL_InsiderService_InsiderService;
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

        public event InsiderCardCatalog_ExistsCompletedEventHandler InsiderCardCatalog_ExistsCompleted;
        
        public event InsiderCardCatalog_AddCompletedEventHandler InsiderCardCatalog_AddCompleted;
        
        public event InsiderCardCatalog_UpdateCompletedEventHandler InsiderCardCatalog_UpdateCompleted;
        
        public event InsiderCardCatalog_DeleteCompletedEventHandler InsiderCardCatalog_DeleteCompleted;
        
        public event InsiderCardCatalog_GetModelCompletedEventHandler InsiderCardCatalog_GetModelCompleted;
        
        public event InsiderCardCatalog_GetDataSetCompletedEventHandler InsiderCardCatalog_GetDataSetCompleted;
        
        public event InsiderCardCatalog_GetListCompletedEventHandler InsiderCardCatalog_GetListCompleted;
        
        public event InsiderIntegralRule_ExistsCompletedEventHandler InsiderIntegralRule_ExistsCompleted;
        
        public event InsiderIntegralRule_AddCompletedEventHandler InsiderIntegralRule_AddCompleted;
        
        public event InsiderIntegralRule_UpdateCompletedEventHandler InsiderIntegralRule_UpdateCompleted;
        
        public event InsiderIntegralRule_DeleteCompletedEventHandler InsiderIntegralRule_DeleteCompleted;
        
        public event InsiderIntegralRule_GetModelCompletedEventHandler InsiderIntegralRule_GetModelCompleted;
        
        public event InsiderIntegralRule_GetDataSetCompletedEventHandler InsiderIntegralRule_GetDataSetCompleted;
        
        public event InsiderIntegralRule_GetListCompletedEventHandler InsiderIntegralRule_GetListCompleted;
        
        public event InsiderIntegral_ExistsCompletedEventHandler InsiderIntegral_ExistsCompleted;
        
        public event InsiderIntegral_AddCompletedEventHandler InsiderIntegral_AddCompleted;
        
        public event InsiderIntegral_UpdateCompletedEventHandler InsiderIntegral_UpdateCompleted;
        
        public event InsiderIntegral_DeleteCompletedEventHandler InsiderIntegral_DeleteCompleted;
        
        public event InsiderIntegral_GetModelCompletedEventHandler InsiderIntegral_GetModelCompleted;
        
        public event InsiderIntegral_GetDataSetCompletedEventHandler InsiderIntegral_GetDataSetCompleted;
        
        public event InsiderIntegral_GetListCompletedEventHandler InsiderIntegral_GetListCompleted;
        
        public event Insider_GetMaxIDCompletedEventHandler Insider_GetMaxIDCompleted;
        
        public event Insider_ExistsCompletedEventHandler Insider_ExistsCompleted;
        
        public event Insider_AddCompletedEventHandler Insider_AddCompleted;
        
        public event Insider_UpdateCompletedEventHandler Insider_UpdateCompleted;
        
        public event Insider_UpdateIDCompletedEventHandler Insider_UpdateIDCompleted;
        
        public event Insider_DeleteCompletedEventHandler Insider_DeleteCompleted;
        
        public event Insider_GetModelCompletedEventHandler Insider_GetModelCompleted;
    }
}
