namespace MELSALIN.WebServiceDAL.SuiteOrderService {
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="SuiteOrderServiceSoap", Namespace="http://tempuri.org/")]
    public partial class SuiteOrderService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        public SuiteOrderService() {
            this.Url = global::MELSALIN.WebServiceDAL.Properties.Settings.Default.MELSALIN_WebServiceDAL_SuiteOrderService_SuiteOrderService;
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
        
        public event SuiteOrder_ExistsCompletedEventHandler SuiteOrder_ExistsCompleted;
        
        public event SuiteOrder_AddCompletedEventHandler SuiteOrder_AddCompleted;
        
        public event SuiteOrder_UpdateCompletedEventHandler SuiteOrder_UpdateCompleted;
        
        public event SuiteOrder_DeleteCompletedEventHandler SuiteOrder_DeleteCompleted;
        
        public event SuiteOrder_GetModelCompletedEventHandler SuiteOrder_GetModelCompleted;
        
        public event SuiteOrder_GetDataSetCompletedEventHandler SuiteOrder_GetDataSetCompleted;
        
        public event SuiteOrder_GetListCompletedEventHandler SuiteOrder_GetListCompleted;
        
        public event SuiteOrderDetail_ExistsCompletedEventHandler SuiteOrderDetail_ExistsCompleted;
        
        public event SuiteOrderDetail_AddCompletedEventHandler SuiteOrderDetail_AddCompleted;
        
        public event SuiteOrderDetail_UpdateCompletedEventHandler SuiteOrderDetail_UpdateCompleted;
        
        public event SuiteOrderDetail_DeleteCompletedEventHandler SuiteOrderDetail_DeleteCompleted;
        
        public event SuiteOrderDetail_GetModelCompletedEventHandler SuiteOrderDetail_GetModelCompleted;
        
        public event SuiteOrderDetail_GetDataSetCompletedEventHandler SuiteOrderDetail_GetDataSetCompleted;
        
        public event SuiteOrderDetail_GetListCompletedEventHandler SuiteOrderDetail_GetListCompleted;
        
        public event SuiteOrderShoot_ExistsCompletedEventHandler SuiteOrderShoot_ExistsCompleted;
        
        public event SuiteOrderShoot_AddCompletedEventHandler SuiteOrderShoot_AddCompleted;
        
        public event SuiteOrderShoot_UpdateCompletedEventHandler SuiteOrderShoot_UpdateCompleted;
        
        public event SuiteOrderShoot_DeleteCompletedEventHandler SuiteOrderShoot_DeleteCompleted;
        
        public event SuiteOrderShoot_GetModelCompletedEventHandler SuiteOrderShoot_GetModelCompleted;
        
        public event SuiteOrderShoot_GetDataSetCompletedEventHandler SuiteOrderShoot_GetDataSetCompleted;
        
        public event SuiteOrderShoot_GetListCompletedEventHandler SuiteOrderShoot_GetListCompleted;
        
        public event SuiteOrderShoot_GetViewDataSetCompletedEventHandler SuiteOrderShoot_GetViewDataSetCompleted;
        
        public event SuiteOrderShoot_GetViewListCompletedEventHandler SuiteOrderShoot_GetViewListCompleted;
        
        public event SuiteOrderShootDetail_ExistsCompletedEventHandler SuiteOrderShootDetail_ExistsCompleted;
        
        public event SuiteOrderShootDetail_AddCompletedEventHandler SuiteOrderShootDetail_AddCompleted;
        
        public event SuiteOrderShootDetail_UpdateCompletedEventHandler SuiteOrderShootDetail_UpdateCompleted;
        
        public event SuiteOrderShootDetail_DeleteCompletedEventHandler SuiteOrderShootDetail_DeleteCompleted;
        
        public event SuiteOrderShootDetail_GetModelCompletedEventHandler SuiteOrderShootDetail_GetModelCompleted;
        
        public event SuiteOrderShootDetail_GetDataSetCompletedEventHandler SuiteOrderShootDetail_GetDataSetCompleted;
        
        public event SuiteOrderShootDetail_GetListCompletedEventHandler SuiteOrderShootDetail_GetListCompleted;
        
        public event SuiteOrderShootTwiceConsume_ExistsCompletedEventHandler SuiteOrderShootTwiceConsume_ExistsCompleted;
        
        public event SuiteOrderShootTwiceConsume_AddCompletedEventHandler SuiteOrderShootTwiceConsume_AddCompleted;
        
        public event SuiteOrderShootTwiceConsume_UpdateCompletedEventHandler SuiteOrderShootTwiceConsume_UpdateCompleted;
        
        public event SuiteOrderShootTwiceConsume_DeleteCompletedEventHandler SuiteOrderShootTwiceConsume_DeleteCompleted;
        
        public event SuiteOrderShootTwiceConsume_GetModelCompletedEventHandler SuiteOrderShootTwiceConsume_GetModelCompleted;
        
        public event SuiteOrderShootTwiceConsume_GetDataSetCompletedEventHandler SuiteOrderShootTwiceConsume_GetDataSetCompleted;
        
        public event SuiteOrderShootTwiceConsume_GetListCompletedEventHandler SuiteOrderShootTwiceConsume_GetListCompleted;
        
        public event SuiteOrderChoose_ExistsCompletedEventHandler SuiteOrderChoose_ExistsCompleted;
        
        public event SuiteOrderChoose_AddCompletedEventHandler SuiteOrderChoose_AddCompleted;
        
        public event SuiteOrderChoose_UpdateCompletedEventHandler SuiteOrderChoose_UpdateCompleted;
        
        public event SuiteOrderChoose_DeleteCompletedEventHandler SuiteOrderChoose_DeleteCompleted;
        
        public event SuiteOrderChoose_GetModelCompletedEventHandler SuiteOrderChoose_GetModelCompleted;
        
        public event SuiteOrderChoose_GetDataSetCompletedEventHandler SuiteOrderChoose_GetDataSetCompleted;
        
        public event SuiteOrderChoose_GetListCompletedEventHandler SuiteOrderChoose_GetListCompleted;
        
        public event SuiteOrderChoose_GetViewDataSetCompletedEventHandler SuiteOrderChoose_GetViewDataSetCompleted;
        
        public event SuiteOrderChoose_GetViewListCompletedEventHandler SuiteOrderChoose_GetViewListCompleted;
        
        public event SuiteOrderChooseDetail_ExistsCompletedEventHandler SuiteOrderChooseDetail_ExistsCompleted;
        
        public event SuiteOrderChooseDetail_AddCompletedEventHandler SuiteOrderChooseDetail_AddCompleted;
        
        public event SuiteOrderChooseDetail_UpdateCompletedEventHandler SuiteOrderChooseDetail_UpdateCompleted;
        
        public event SuiteOrderChooseDetail_DeleteCompletedEventHandler SuiteOrderChooseDetail_DeleteCompleted;
        
        public event SuiteOrderChooseDetail_GetModelCompletedEventHandler SuiteOrderChooseDetail_GetModelCompleted;
        
        public event SuiteOrderChooseDetail_GetDataSetCompletedEventHandler SuiteOrderChooseDetail_GetDataSetCompleted;
        
        public event SuiteOrderChooseDetail_GetListCompletedEventHandler SuiteOrderChooseDetail_GetListCompleted;
        
        public event SuiteOrderChooseTwiceConsume_ExistsCompletedEventHandler SuiteOrderChooseTwiceConsume_ExistsCompleted;
        
        public event SuiteOrderChooseTwiceConsume_AddCompletedEventHandler SuiteOrderChooseTwiceConsume_AddCompleted;
        
        public event SuiteOrderChooseTwiceConsume_UpdateCompletedEventHandler SuiteOrderChooseTwiceConsume_UpdateCompleted;
        
        public event SuiteOrderChooseTwiceConsume_DeleteCompletedEventHandler SuiteOrderChooseTwiceConsume_DeleteCompleted;
        
        public event SuiteOrderChooseTwiceConsume_GetModelCompletedEventHandler SuiteOrderChooseTwiceConsume_GetModelCompleted;
        
        public event SuiteOrderChooseTwiceConsume_GetDataSetCompletedEventHandler SuiteOrderChooseTwiceConsume_GetDataSetCompleted;
        
        public event SuiteOrderChooseTwiceConsume_GetListCompletedEventHandler SuiteOrderChooseTwiceConsume_GetListCompleted;
        
        public event SuiteOrderFinal_ExistsCompletedEventHandler SuiteOrderFinal_ExistsCompleted;
        
        public event SuiteOrderFinal_AddCompletedEventHandler SuiteOrderFinal_AddCompleted;
        
        public event SuiteOrderFinal_UpdateCompletedEventHandler SuiteOrderFinal_UpdateCompleted;
        
        public event SuiteOrderFinal_DeleteCompletedEventHandler SuiteOrderFinal_DeleteCompleted;
        
        public event SuiteOrderFinal_GetModelCompletedEventHandler SuiteOrderFinal_GetModelCompleted;
        
        public event SuiteOrderFinal_GetDataSetCompletedEventHandler SuiteOrderFinal_GetDataSetCompleted;
    }
}
