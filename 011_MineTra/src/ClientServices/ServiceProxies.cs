// The licence server's web-service proxies the wrappers call (XmlLicenseService, ActivationServer),
// their result types and EventArgs, and the Register/UpdateRegistration wrappers 016 calls.
// Written from the callers; each proxy's URL comes from its setting (MineTra.Properties.Settings).
namespace MineTra.Tools.Utilities { }

namespace MineTra.Properties {
    internal sealed class Settings : System.Configuration.ApplicationSettingsBase {
        public static Settings Default { get; } = (Settings)Synchronized(new Settings());

        [System.Configuration.ApplicationScopedSetting]
        [System.Configuration.DefaultSettingValue("http://127.0.0.1:8765/XmlLicenseService.asmx")]
        public string MineTra_XmlLicenseServiceIS_XmlLicenseService {
            get { return (string)this["MineTra_XmlLicenseServiceIS_XmlLicenseService"]; }
        }

        [System.Configuration.ApplicationScopedSetting]
        [System.Configuration.DefaultSettingValue("http://127.0.0.1:8765/ActivationServer.asmx")]
        public string MineTra_ActivationServerIS_ActivationServer {
            get { return (string)this["MineTra_ActivationServerIS_ActivationServer"]; }
        }
    }
}

namespace ClientServices.XmlLicenseServiceIS {
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml;

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [WebServiceBindingAttribute(Name = "XmlLicenseServiceSoap", Namespace = "http://tempuri.org/")]
    internal class XmlLicenseService : SoapHttpClientProtocol {
        public XmlLicenseService() {
            this.Url = global::MineTra.Properties.Settings.Default.MineTra_XmlLicenseServiceIS_XmlLicenseService;
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/InfoCheck", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public XmlNode InfoCheck(XmlNode xml) {
            return (XmlNode)this.Invoke("InfoCheck", new object[] { xml })[0];
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/UpdateCheck", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public XmlNode UpdateCheck(XmlNode xml) {
            return (XmlNode)this.Invoke("UpdateCheck", new object[] { xml })[0];
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/ValidateRegistration", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public XmlNode ValidateRegistration(XmlNode xml) {
            return (XmlNode)this.Invoke("ValidateRegistration", new object[] { xml })[0];
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/Register", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public XmlNode Register(XmlNode xml) {
            return (XmlNode)this.Invoke("Register", new object[] { xml })[0];
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/UpdateRegistration", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public XmlNode UpdateRegistration(XmlNode xml) {
            return (XmlNode)this.Invoke("UpdateRegistration", new object[] { xml })[0];
        }
    }

    internal class InfoCheckCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        internal InfoCheckCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public XmlNode Result {
            get { this.RaiseExceptionIfNecessary(); return (XmlNode)this.results[0]; }
        }
    }

    internal class UpdateCheckCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        internal UpdateCheckCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public XmlNode Result {
            get { this.RaiseExceptionIfNecessary(); return (XmlNode)this.results[0]; }
        }
    }

    internal class ValidateRegistrationCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        internal ValidateRegistrationCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public XmlNode Result {
            get { this.RaiseExceptionIfNecessary(); return (XmlNode)this.results[0]; }
        }
    }
}

namespace ClientServices.ActivationServerIS {
    using System.Web.Services;
    using System.Web.Services.Protocols;

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [WebServiceBindingAttribute(Name = "ActivationServerSoap", Namespace = "http://tempuri.org/")]
    internal class ActivationServer : SoapHttpClientProtocol {
        public ActivationServer() {
            this.Url = global::MineTra.Properties.Settings.Default.MineTra_ActivationServerIS_ActivationServer;
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/ActivateLicense", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public Activation ActivateLicense(int LicenseID, string Password, int ProductID, int RegCode1, int RegCode2, int SerialNumber, bool RequireRegistration) {
            return (Activation)this.Invoke("ActivateLicense", new object[] { LicenseID, Password, ProductID, RegCode1, RegCode2, SerialNumber, RequireRegistration })[0];
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://tempuri.org/")]
    public class Activation {
        public int ErrorCode;
        public string Product;
        public int LicenseID;
        public int Quantity;
        public int RegCode1;
        public int RegCode2;
        public string LicenseUpdate;
        public int UnlocksLeft;
    }

    internal class ActivateLicenseCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        internal ActivateLicenseCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public Activation Result {
            get { this.RaiseExceptionIfNecessary(); return (Activation)this.results[0]; }
        }
    }
}
