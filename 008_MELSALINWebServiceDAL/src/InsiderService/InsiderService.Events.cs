#pragma warning disable 1591

namespace MELSALIN.WebServiceDAL.InsiderService {
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;


    public partial class InsiderService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        /// <remarks/>
        public event Insider_GetDataSetCompletedEventHandler Insider_GetDataSetCompleted;

        /// <remarks/>
        public event Insider_GetListCompletedEventHandler Insider_GetListCompleted;

        /// <remarks/>
        public event InsiderPhoto_AddCompletedEventHandler InsiderPhoto_AddCompleted;

        /// <remarks/>
        public event InsiderPhoto_DeleteCompletedEventHandler InsiderPhoto_DeleteCompleted;

        /// <remarks/>
        public event InsiderPhoto_GetDataSetCompletedEventHandler InsiderPhoto_GetDataSetCompleted;

        /// <remarks/>
        public event InsiderAttachCard_ExistsCompletedEventHandler InsiderAttachCard_ExistsCompleted;

        /// <remarks/>
        public event InsiderAttachCard_AddCompletedEventHandler InsiderAttachCard_AddCompleted;

        /// <remarks/>
        public event InsiderAttachCard_UpdateCompletedEventHandler InsiderAttachCard_UpdateCompleted;

        /// <remarks/>
        public event InsiderAttachCard_DeleteCompletedEventHandler InsiderAttachCard_DeleteCompleted;

        /// <remarks/>
        public event InsiderAttachCard_GetModelCompletedEventHandler InsiderAttachCard_GetModelCompleted;

        /// <remarks/>
        public event InsiderAttachCard_GetDataSetCompletedEventHandler InsiderAttachCard_GetDataSetCompleted;

        /// <remarks/>
        public event InsiderAttachCard_GetListCompletedEventHandler InsiderAttachCard_GetListCompleted;

        /// <remarks/>
        public event InsiderArea_ExistsCompletedEventHandler InsiderArea_ExistsCompleted;

        /// <remarks/>
        public event InsiderArea_AddCompletedEventHandler InsiderArea_AddCompleted;

        /// <remarks/>
        public event InsiderArea_UpdateCompletedEventHandler InsiderArea_UpdateCompleted;

        /// <remarks/>
        public event InsiderArea_DeleteCompletedEventHandler InsiderArea_DeleteCompleted;

        /// <remarks/>
        public event InsiderArea_GetModelCompletedEventHandler InsiderArea_GetModelCompleted;

        /// <remarks/>
        public event InsiderArea_GetDataSetCompletedEventHandler InsiderArea_GetDataSetCompleted;

        /// <remarks/>
        public event InsiderArea_GetListCompletedEventHandler InsiderArea_GetListCompleted;

        /// <remarks/>
        public event InsiderSource_ExistsCompletedEventHandler InsiderSource_ExistsCompleted;

        /// <remarks/>
        public event InsiderSource_AddCompletedEventHandler InsiderSource_AddCompleted;

        /// <remarks/>
        public event InsiderSource_UpdateCompletedEventHandler InsiderSource_UpdateCompleted;

        /// <remarks/>
        public event InsiderSource_DeleteCompletedEventHandler InsiderSource_DeleteCompleted;

        /// <remarks/>
        public event InsiderSource_GetModelCompletedEventHandler InsiderSource_GetModelCompleted;

        /// <remarks/>
        public event InsiderSource_GetDataSetCompletedEventHandler InsiderSource_GetDataSetCompleted;

        /// <remarks/>
        public event InsiderSource_GetListCompletedEventHandler InsiderSource_GetListCompleted;

        /// <remarks/>
        public event Customer_ExistsCompletedEventHandler Customer_ExistsCompleted;

        /// <remarks/>
        public event Customer_AddCompletedEventHandler Customer_AddCompleted;

        /// <remarks/>
        public event Customer_UpdateCompletedEventHandler Customer_UpdateCompleted;

        /// <remarks/>
        public event Customer_DeleteCompletedEventHandler Customer_DeleteCompleted;

        /// <remarks/>
        public event Customer_GetModelCompletedEventHandler Customer_GetModelCompleted;

        /// <remarks/>
        public event Customer_GetDataSetCompletedEventHandler Customer_GetDataSetCompleted;

        /// <remarks/>
        public event Customer_GetListCompletedEventHandler Customer_GetListCompleted;

        /// <remarks/>
        public event InsiderIntegralConsume_ExistsCompletedEventHandler InsiderIntegralConsume_ExistsCompleted;

        /// <remarks/>
        public event InsiderIntegralConsume_AddCompletedEventHandler InsiderIntegralConsume_AddCompleted;

        /// <remarks/>
        public event InsiderIntegralConsume_UpdateCompletedEventHandler InsiderIntegralConsume_UpdateCompleted;

        /// <remarks/>
        public event InsiderIntegralConsume_DeleteCompletedEventHandler InsiderIntegralConsume_DeleteCompleted;

        /// <remarks/>
        public event InsiderIntegralConsume_GetModelCompletedEventHandler InsiderIntegralConsume_GetModelCompleted;

        /// <remarks/>
        public event InsiderIntegralConsume_GetDataSetCompletedEventHandler InsiderIntegralConsume_GetDataSetCompleted;

        /// <remarks/>
        public event InsiderIntegralConsume_GetListCompletedEventHandler InsiderIntegralConsume_GetListCompleted;

        /// <remarks/>
        public event InsiderIntegralConsumeWare_ExistsCompletedEventHandler InsiderIntegralConsumeWare_ExistsCompleted;

        /// <remarks/>
        public event InsiderIntegralConsumeWare_AddCompletedEventHandler InsiderIntegralConsumeWare_AddCompleted;

        /// <remarks/>
        public event InsiderIntegralConsumeWare_UpdateCompletedEventHandler InsiderIntegralConsumeWare_UpdateCompleted;

        /// <remarks/>
        public event InsiderIntegralConsumeWare_DeleteCompletedEventHandler InsiderIntegralConsumeWare_DeleteCompleted;

        /// <remarks/>
        public event InsiderIntegralConsumeWare_GetModelCompletedEventHandler InsiderIntegralConsumeWare_GetModelCompleted;

        /// <remarks/>
        public event InsiderIntegralConsumeWare_GetDataSetCompletedEventHandler InsiderIntegralConsumeWare_GetDataSetCompleted;

        /// <remarks/>
        public event InsiderIntegralConsumeWare_GetListCompletedEventHandler InsiderIntegralConsumeWare_GetListCompleted;

        /// <remarks/>
        public event InsiderPresent_ExistsCompletedEventHandler InsiderPresent_ExistsCompleted;

        /// <remarks/>
        public event InsiderPresent_AddCompletedEventHandler InsiderPresent_AddCompleted;

        /// <remarks/>
        public event InsiderPresent_UpdateCompletedEventHandler InsiderPresent_UpdateCompleted;

        /// <remarks/>
        public event InsiderPresent_DeleteCompletedEventHandler InsiderPresent_DeleteCompleted;

        /// <remarks/>
        public event InsiderPresent_GetModelCompletedEventHandler InsiderPresent_GetModelCompleted;

        /// <remarks/>
        public event InsiderPresent_GetDataSetCompletedEventHandler InsiderPresent_GetDataSetCompleted;

        /// <remarks/>
        public event InsiderPresent_GetListCompletedEventHandler InsiderPresent_GetListCompleted;

        /// <remarks/>
        public event InsiderCardChange_ExistsCompletedEventHandler InsiderCardChange_ExistsCompleted;

        /// <remarks/>
        public event InsiderCardChange_AddCompletedEventHandler InsiderCardChange_AddCompleted;

        /// <remarks/>
        public event InsiderCardChange_UpdateCompletedEventHandler InsiderCardChange_UpdateCompleted;

        /// <remarks/>
        public event InsiderCardChange_DeleteCompletedEventHandler InsiderCardChange_DeleteCompleted;

        /// <remarks/>
        public event InsiderCardChange_GetModelCompletedEventHandler InsiderCardChange_GetModelCompleted;

        /// <remarks/>
        public event InsiderCardChange_GetDataSetCompletedEventHandler InsiderCardChange_GetDataSetCompleted;

        /// <remarks/>
        public event InsiderCardChange_GetListCompletedEventHandler InsiderCardChange_GetListCompleted;

        /// <remarks/>
        public event InsiderCardLost_ExistsCompletedEventHandler InsiderCardLost_ExistsCompleted;

        /// <remarks/>
        public event InsiderCardLost_AddCompletedEventHandler InsiderCardLost_AddCompleted;

        /// <remarks/>
        public event InsiderCardLost_UpdateCompletedEventHandler InsiderCardLost_UpdateCompleted;

        /// <remarks/>
        public event InsiderCardLost_DeleteCompletedEventHandler InsiderCardLost_DeleteCompleted;

        /// <remarks/>
        public event InsiderCardLost_GetModelCompletedEventHandler InsiderCardLost_GetModelCompleted;

        /// <remarks/>
        public event InsiderCardLost_GetDataSetCompletedEventHandler InsiderCardLost_GetDataSetCompleted;

        /// <remarks/>
        public event InsiderCardLost_GetListCompletedEventHandler InsiderCardLost_GetListCompleted;

        /// <remarks/>
        public event InsiderIntegralEdit_ExistsCompletedEventHandler InsiderIntegralEdit_ExistsCompleted;

        /// <remarks/>
        public event InsiderIntegralEdit_AddCompletedEventHandler InsiderIntegralEdit_AddCompleted;

        /// <remarks/>
        public event InsiderIntegralEdit_UpdateCompletedEventHandler InsiderIntegralEdit_UpdateCompleted;
    }
}

#pragma warning restore 1591
