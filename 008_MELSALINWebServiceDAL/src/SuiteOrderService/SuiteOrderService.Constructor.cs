/*
 * Sets up a SOAP client proxy whose endpoint comes from application settings. When that address is
 * a local file-system service, the client uses default credentials. The
 * useDefaultCredentialsSetExplicitly flag records whether a caller has chosen credentials. Setting
 * the Url reads this flag, and setting UseDefaultCredentials changes it.
 */
namespace MELSALIN.WebServiceDAL.SuiteOrderService {
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    public partial class SuiteOrderService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        public SuiteOrderService() {
            this.Url = global::MELSALIN.WebServiceDAL.Properties.Settings.Default.MELSALIN_WebServiceDAL_SuiteOrderService_SuiteOrderService;
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                // Default credentials are switched on here automatically, not by a caller, so the
                // flag stays false and a later Url change can undo them.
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
                // Default credentials are turned off only when all three hold: the old address was
                // local, the constructor set them rather than a caller, and the new address is not
                // local.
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
                // Any direct assignment, true or false, marks the choice as explicit, so later Url
                // changes leave it alone.
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
    }
}
