namespace SOLROTIA.Update.WebServices.EzUpdate {
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")]
    public delegate void IsUpgradeAvailableCompletedEventHandler(object sender, IsUpgradeAvailableCompletedEventArgs e);

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")]
    public delegate void IsUpdateAvailableCompletedEventHandler(object sender, IsUpdateAvailableCompletedEventArgs e);

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")]
    public delegate void IsUpdateAvailableForComponentCompletedEventHandler(object sender, IsUpdateAvailableForComponentCompletedEventArgs e);
}

namespace SOLROTIA.Update.WebServices.EzUpdate {
    using System;
    using System.ComponentModel;
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;

    /// <summary>Proxy of the EzUpdate web service; its URL comes from the setting
    /// SOLROTIA_Update_WebServices_EzUpdate_EzUpdate.</summary>
    [WebServiceBinding(Name="EzUpdateSoap", Namespace=EzUpdate.Ns)]
    public partial class EzUpdate : SoapHttpClientProtocol {
        internal const string Ns = "http://updates.example/webservices/EzUpdate";

        public EzUpdate() {
            this.Url = global::SOLROTIA.Update.Properties.Settings.Default.SOLROTIA_Update_WebServices_EzUpdate_EzUpdate;
        }

        [SoapDocumentMethod(Ns + "/IsUpgradeAvailable", RequestNamespace=Ns, ResponseNamespace=Ns, Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Wrapped)]
        public bool IsUpgradeAvailable(VersionInformation currentInfo, ref VersionInformation updatesRequired) {
            object[] results = this.Invoke("IsUpgradeAvailable", new object[] { currentInfo, updatesRequired });
            updatesRequired = (VersionInformation)results[1];
            return (bool)results[0];
        }

        [SoapDocumentMethod(Ns + "/IsUpdateAvailable", RequestNamespace=Ns, ResponseNamespace=Ns, Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Wrapped)]
        public bool IsUpdateAvailable(VersionInformation currentInfo, ref VersionInformation updatesRequired) {
            object[] results = this.Invoke("IsUpdateAvailable", new object[] { currentInfo, updatesRequired });
            updatesRequired = (VersionInformation)results[1];
            return (bool)results[0];
        }

        [SoapDocumentMethod(Ns + "/IsUpdateAvailableForComponent", RequestNamespace=Ns, ResponseNamespace=Ns, Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Wrapped)]
        public bool IsUpdateAvailableForComponent(VersionInformation currentInfo, string componentName, ref VersionInformation updatesRequired) {
            object[] results = this.Invoke("IsUpdateAvailableForComponent", new object[] { currentInfo, componentName, updatesRequired });
            updatesRequired = (VersionInformation)results[1];
            return (bool)results[0];
        }
    }

    /// <summary>Products, versions, components and files: the current version information
    /// file of an installed program, and the updates the service answers.</summary>
    [XmlType(Namespace=EzUpdate.Ns)]
    [XmlRoot(Namespace=EzUpdate.Ns)]
    public class VersionInformation {
        [XmlElement("Product")]
        public Product[] Product { get; set; }
    }

    [XmlType(Namespace=EzUpdate.Ns)]
    public class Product {
        [XmlAttribute] public string Name { get; set; }
        [XmlAttribute] public string LatestVersion { get; set; }
        public ProductVersion[] Versions { get; set; }
    }

    [XmlType("Version", Namespace=EzUpdate.Ns)]
    public class ProductVersion {
        [XmlAttribute] public string Number { get; set; }
        public Component[] Components { get; set; }
    }

    [XmlType(Namespace=EzUpdate.Ns)]
    public class Component {
        [XmlAttribute] public string Name { get; set; }
        [XmlAttribute] public string Version { get; set; }
        [XmlAttribute] public string SpecialVersion { get; set; } = "";
        [XmlAttribute] public bool InstallerRequired { get; set; }
        public ComponentFile[] Files { get; set; } = new ComponentFile[0];
    }

    [XmlType("File", Namespace=EzUpdate.Ns)]
    public class ComponentFile {
        [XmlAttribute] public string Name { get; set; }
        [XmlAttribute] public string Size { get; set; }
        [XmlAttribute] public string RelativeInstallPath { get; set; } = "";
    }

    public partial class IsUpgradeAvailableCompletedEventArgs : AsyncCompletedEventArgs {
        private readonly object[] results;
        internal IsUpgradeAvailableCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public bool Result { get { this.RaiseExceptionIfNecessary(); return (bool)this.results[0]; } }
        public VersionInformation updatesRequired { get { this.RaiseExceptionIfNecessary(); return (VersionInformation)this.results[1]; } }
    }

    public partial class IsUpdateAvailableCompletedEventArgs : AsyncCompletedEventArgs {
        private readonly object[] results;
        internal IsUpdateAvailableCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public bool Result { get { this.RaiseExceptionIfNecessary(); return (bool)this.results[0]; } }
        public VersionInformation updatesRequired { get { this.RaiseExceptionIfNecessary(); return (VersionInformation)this.results[1]; } }
    }

    public partial class IsUpdateAvailableForComponentCompletedEventArgs : AsyncCompletedEventArgs {
        private readonly object[] results;
        internal IsUpdateAvailableForComponentCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public bool Result { get { this.RaiseExceptionIfNecessary(); return (bool)this.results[0]; } }
        public VersionInformation updatesRequired { get { this.RaiseExceptionIfNecessary(); return (VersionInformation)this.results[1]; } }
    }
}
