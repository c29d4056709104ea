namespace ClientServices.XmlLicenseServiceIS {
    using System;
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")]
    internal delegate void RegisterCompletedEventHandler(object sender, RegisterCompletedEventArgs e);
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    internal class RegisterCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal RegisterCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public System.Xml.XmlNode Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((System.Xml.XmlNode)(this.results[0]));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")]
    internal delegate void UpdateRegistrationCompletedEventHandler(object sender, UpdateRegistrationCompletedEventArgs e);
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    internal class UpdateRegistrationCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal UpdateRegistrationCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public System.Xml.XmlNode Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((System.Xml.XmlNode)(this.results[0]));
            }
        }
    }
}
namespace ClientServices.ActivationServerIS {
    using System.Diagnostics;
    using System.Xml.Serialization;
    using System;
    using System.Web.Services.Protocols;
    using System.Web.Services;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")]
    internal delegate void ActivateLicenseCompletedEventHandler(object sender, ActivateLicenseCompletedEventArgs e);
}


namespace MineTra.SOLOServer.Components.ClientServices {
    using System;
    using System.Xml;
    using MineTra.Tools.Utilities;
    using global::ClientServices.XmlLicenseServiceIS;

    /// <summary>
    /// This class calls the UpdateCheck web service and returns the update info
    /// </summary>
    public class LicenseUpdateCheck {

        #region privates
        private int m_LicenseID;
        private string m_Password = "";
        private int m_ProductID;
        private string m_ProductName = "";
        private string m_LanguageCode = "";
        private bool m_VerifyDaysToDL;
        private string m_VersionString = "";
        private int m_ResultCode;
        private string m_Status = "";
        private int m_ReplacedBy;
        private string m_LicenseUpdate = "";
        private long m_VersionLong;
        private string m_ActionToTake = "";
        private string m_URLInfo = "";
        private string m_URLFile = "";
        private string m_LatestFreeVersion = "";
        private DateTime m_ReleaseDate = DateTime.MinValue;
        private string m_ShortMessage = "";
        #endregion

        #region constructor
        public LicenseUpdateCheck(int licenseID, string password, int productID, string productName, string languageCode, bool verifyDaysToDL, string version)
        {
            m_LicenseID = licenseID;
            m_Password = password;
            m_ProductID = productID;
            m_ProductName = productName;
            m_LanguageCode = languageCode;
            m_VerifyDaysToDL = verifyDaysToDL;
            m_VersionString = version;

            XmlLicenseService service = new XmlLicenseService();
            XmlDocument input = BuildInput();
            XmlDocument output = new XmlDocument();
            try
            {
                output.LoadXml(service.UpdateCheck(input).OuterXml);
            }
            catch (Exception ex)
            {
                input = null;
                output = null;
                service.Dispose();
                throw new Exception("Unhandled exception calling the UpdateCheck web service.", ex);
            }

            ParseOutput(output);

            input = null;
            output = null;
            service.Dispose();

        }
        #endregion

        #region properties
        public int ResultCode
        {
            get { return m_ResultCode; }
        }

        public string Status
        {
            get { return m_Status; }
        }

        public int ReplacedBy
        {
            get { return m_ReplacedBy; }
        }

        public string LicenseUpdate
        {
            get { return m_LicenseUpdate; }
        }

        public string VersionString
        {
            get { return m_VersionString; }
        }

        public long VersionLong
        {
            get { return m_VersionLong; }
        }

        public string ActionToTake
        {
            get { return m_ActionToTake; }
        }

        public string URLInfo
        {
            get { return m_URLInfo; }
        }

        public string URLFile
        {
            get { return m_URLFile; }
        }

        public string LastestFreeVersion
        {
            get { return m_LatestFreeVersion; }
        }

        public DateTime ReleaseDate
        {
            get { return m_ReleaseDate; }
        }

        public string ShortMessage
        {
            get { return m_ShortMessage; }
        }
        #endregion
        private XmlDocument BuildInput()
        {
            XmlDocument doc = XMLBuilderMethods.CreateDocument("LicenseInfoCheck");
            XMLBuilderMethods.AddElement(ref doc, "LicenseID", m_LicenseID);
            XMLBuilderMethods.AddElement(ref doc, "Password", m_Password);
            XMLBuilderMethods.AddElement(ref doc, "ProductID", m_ProductID);
            XMLBuilderMethods.AddElement(ref doc, "ProductName", m_ProductName);
            XMLBuilderMethods.AddElement(ref doc, "LanguageCode", m_LanguageCode);
            XMLBuilderMethods.AddElement(ref doc, "VerifyDaysToDL", m_VerifyDaysToDL);
            XMLBuilderMethods.AddElement(ref doc, "Version", m_VersionString);

            return doc;
        }

        private void ParseOutput(XmlDocument output)
        {
            XmlNode node = output.DocumentElement;
            m_ResultCode = XMLDataMethods.GetXMLInt(node.SelectSingleNode("ResultCode"));
            m_Status = XMLDataMethods.GetXMLString(node.SelectSingleNode("Status"));
            m_ReplacedBy = XMLDataMethods.GetXMLInt(node.SelectSingleNode("ReplacedBy"));
            m_LicenseUpdate = XMLDataMethods.GetXMLString(node.SelectSingleNode("LicenseUpdate"));
            m_VersionString = XMLDataMethods.GetXMLString(node.SelectSingleNode("VersionString"));
            m_VersionLong = XMLDataMethods.GetXMLLong(node.SelectSingleNode("VersionLong"));
            m_ActionToTake = XMLDataMethods.GetXMLString(node.SelectSingleNode("ActionToTake"));
            m_URLInfo = XMLDataMethods.GetXMLString(node.SelectSingleNode("URLInfo"));
            m_URLFile = XMLDataMethods.GetXMLString(node.SelectSingleNode("URLFile"));
            m_LatestFreeVersion = XMLDataMethods.GetXMLString(node.SelectSingleNode("LatestFreeVersion"));
            m_ShortMessage = XMLDataMethods.GetXMLString(node.SelectSingleNode("ShortMessage"));
        }
    }
}



namespace MineTra.SOLOServer.Components.ClientServices {
    using System;
    using System.Xml;
    using MineTra.Tools.Utilities;
    using global::ClientServices.XmlLicenseServiceIS;

    /// <summary>
    /// This class calls the InfoCheck web service and returns the license info
    /// </summary>
    public class LicenseInfoCheck {

        #region privates
        private int m_LicenseID;
        private string m_Password = "";
        private int m_ResultCode;
        private int m_ReplacedBy;
        private int m_RemainingActivations;
        private int m_ProductID;
        private int m_ProdOptionID;
        private DateTime m_EnteredDate = DateTime.MinValue;
        private string m_Status = "";
        private DateTime m_DownloadExpiration = DateTime.MinValue;
        private string m_LicenseUpdate = "";
        private string m_Company = "";
        private string m_FirstName = "";
        private string m_LastName = "";
        private string m_Address1 = "";
        private string m_Address2 = "";
        private string m_City = "";
        private string m_StateProvince = "";
        private string m_PostalCode = "";
        private string m_Country = "";
        private string m_Email = "";
        private string m_Phone = "";
        private string m_Fax = "";
        #endregion

        #region constructor
        public LicenseInfoCheck(int licenseID, string password, int productID)
        {
            m_LicenseID = licenseID;
            m_Password = password;
            m_ProductID = productID;

            XmlLicenseService service = new XmlLicenseService();

            XmlDocument input = BuildInput();
            XmlDocument output = new XmlDocument();
            try
            {
                output.LoadXml(service.InfoCheck(input).OuterXml);
            }
            catch (Exception ex)
            {
                input = null;
                output = null;
                service.Dispose();
                throw new Exception("Unhandled exception calling the InfoCheck web service.", ex);
            }

            ParseOutput(output);

            input = null;
            output = null;
            service.Dispose();

        }
        #endregion

        #region properties
        public int ResultCode
        {
            get { return m_ResultCode; }
        }

        public int ProductID
        {
            get { return m_ProductID; }
        }

        public int ProdOptionID
        {
            get { return m_ProdOptionID; }
        }

        public DateTime EnteredDate
        {
            get { return m_EnteredDate; }
        }

        public string Status
        {
            get { return m_Status; }
        }

        public int ReplacedBy
        {
            get { return m_ReplacedBy; }
        }

        public int RemainingActivations
        {
            get { return m_RemainingActivations; }
        }

        public DateTime DownloadExpiration
        {
            get { return m_DownloadExpiration; }
        }

        public string LicenseUpdate
        {
            get { return m_LicenseUpdate; }
        }

        public string Company
        {
            get { return m_Company; }
        }

        public string FirstName
        {
            get { return m_FirstName; }
        }

        public string LastName
        {
            get { return m_LastName; }
        }

        public string Address1
        {
            get { return m_Address1; }
        }

        public string Address2
        {
            get { return m_Address2; }
        }

        public string City
        {
            get { return m_City; }
        }

        public string StateProvince
        {
            get { return m_StateProvince; }
        }

        public string PostalCode
        {
            get { return m_PostalCode; }
        }

        public string Country
        {
            get { return m_Country; }
        }

        public string Email
        {
            get { return m_Email; }
        }

        public string Phone
        {
            get { return m_Phone; }
        }

        public string Fax
        {
            get { return m_Fax; }
        }
        #endregion

        private XmlDocument BuildInput()
        {
            XmlDocument doc = XMLBuilderMethods.CreateDocument("LicenseInfoCheck");
            XMLBuilderMethods.AddElement(ref doc, "LicenseID", m_LicenseID);
            XMLBuilderMethods.AddElement(ref doc, "Password", m_Password);
            XMLBuilderMethods.AddElement(ref doc, "ProductID", m_ProductID);

            return doc;
        }

        private void ParseOutput(XmlDocument output)
        {
            XmlNode node = output.DocumentElement;
            m_ResultCode = XMLDataMethods.GetXMLInt(node.SelectSingleNode("ResultCode"));
            m_Status = XMLDataMethods.GetXMLString(node.SelectSingleNode("Status"));
            m_ReplacedBy = XMLDataMethods.GetXMLInt(node.SelectSingleNode("ReplacedBy"));
            m_RemainingActivations = XMLDataMethods.GetXMLInt(node.SelectSingleNode("RemainingActivations"));
            m_EnteredDate = Convert.ToDateTime(XMLDataMethods.GetXMLString(node.SelectSingleNode("EnteredDate")));
            m_DownloadExpiration = Convert.ToDateTime(XMLDataMethods.GetXMLString(node.SelectSingleNode("DownloadExpiration")));
            m_LicenseUpdate = XMLDataMethods.GetXMLString(node.SelectSingleNode("LicenseUpdate"));
            m_ProductID = XMLDataMethods.GetXMLInt(node.SelectSingleNode("ProductID"));
            m_ProdOptionID = XMLDataMethods.GetXMLInt(node.SelectSingleNode("ProdOptionID"));
            m_Company = XMLDataMethods.GetXMLString(node.SelectSingleNode("Company"));
            m_FirstName = XMLDataMethods.GetXMLString(node.SelectSingleNode("FirstName"));
            m_LastName = XMLDataMethods.GetXMLString(node.SelectSingleNode("LastName"));
            m_Address1 = XMLDataMethods.GetXMLString(node.SelectSingleNode("Address1"));
            m_Address2 = XMLDataMethods.GetXMLString(node.SelectSingleNode("Address2"));
            m_City = XMLDataMethods.GetXMLString(node.SelectSingleNode("City"));
            m_StateProvince = XMLDataMethods.GetXMLString(node.SelectSingleNode("StateProvince"));
            m_PostalCode = XMLDataMethods.GetXMLString(node.SelectSingleNode("PostalCode"));
            m_Country = XMLDataMethods.GetXMLString(node.SelectSingleNode("Country"));
            m_Email = XMLDataMethods.GetXMLString(node.SelectSingleNode("Email"));
            m_Phone = XMLDataMethods.GetXMLString(node.SelectSingleNode("Phone"));
            m_Fax = XMLDataMethods.GetXMLString(node.SelectSingleNode("Fax"));
        }
    }
}
namespace ClientServices.XmlLicenseServiceIS {
    using System;
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")]
    internal delegate void InfoCheckCompletedEventHandler(object sender, InfoCheckCompletedEventArgs e);

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")]
    internal delegate void UpdateCheckCompletedEventHandler(object sender, UpdateCheckCompletedEventArgs e);

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")]
    internal delegate void ValidateRegistrationCompletedEventHandler(object sender, ValidateRegistrationCompletedEventArgs e);
}
namespace MineTra.SOLOServer.Components.ClientServices {
    using System;
    using System.Xml;
    using MineTra.Tools.Utilities;
    using global::ClientServices.XmlLicenseServiceIS;

    /// <summary>
    /// This class calls the ValidateRegistration web service and returns the registration info
    /// </summary>
    public class ValidateLicenseRegistration {

        #region privates
        private int m_LicenseID;
        private string m_Password = "";
        private string m_SerialNumber = "";
        private int m_ResultCode;
        private int m_CustomerID;
        private string m_Company = "";
        private string m_FirstName = "";
        private string m_LastName = "";
        private string m_Address1 = "";
        private string m_Address2 = "";
        private string m_City = "";
        private string m_StateProvince = "";
        private string m_PostalCode = "";
        private string m_Country = "";
        private string m_Phone = "";
        private string m_Fax = "";
        private string m_Email = "";
        private string m_Notes = "";
        private int m_ProductID;
        private int m_ProdOptionID;
        #endregion

        #region constructor
        public ValidateLicenseRegistration(int licenseID, string password, string serialNumber, int productID)
        {
            m_LicenseID = licenseID;
            m_Password = password;
            m_SerialNumber = serialNumber;
            m_ProductID = productID;

            XmlLicenseService service = new XmlLicenseService();

            XmlDocument input = BuildInput();
            XmlDocument output = new XmlDocument();
            try
            {
                output.LoadXml(service.ValidateRegistration(input).OuterXml);
            }
            catch (Exception ex)
            {
                input = null;
                output = null;
                service.Dispose();
                throw new Exception("Unhandled exception calling the ValidateLicenseRegistration web service.", ex);
            }

            ParseOutput(output);

            input = null;
            output = null;
            service.Dispose();
        }
        #endregion

        #region properties
        public int ResultCode
        {
            get { return m_ResultCode; }
        }

        public int CustomerID
        {
            get { return m_CustomerID; }
        }

        public string Company
        {
            get { return m_Company; }
        }

        public string FirstName
        {
            get { return m_FirstName; }
        }

        public string LastName
        {
            get { return m_LastName; }
        }

        public string Address1
        {
            get { return m_Address1; }
        }

        public string Address2
        {
            get { return m_Address2; }
        }

        public string City
        {
            get { return m_City; }
        }

        public string StateProvince
        {
            get { return m_StateProvince; }
        }

        public string PostalCode
        {
            get { return m_PostalCode; }
        }

        public string Country
        {
            get { return m_Country; }
        }

        public string Phone
        {
            get { return m_Phone; }
        }

        public string Fax
        {
            get { return m_Fax; }
        }

        public string Email
        {
            get { return m_Email; }
        }

        public string Notes
        {
            get { return m_Notes; }
        }

        public int ProductID
        {
            get { return m_ProductID; }
        }

        public int ProdOptionID
        {
            get { return m_ProdOptionID; }
        }
        #endregion

        private XmlDocument BuildInput()
        {
            XmlDocument doc = XMLBuilderMethods.CreateDocument("ValidateRegistration");
            XMLBuilderMethods.AddElement(ref doc, "LicenseID", m_LicenseID);
            XMLBuilderMethods.AddElement(ref doc, "Password", m_Password);
            XMLBuilderMethods.AddElement(ref doc, "SerialNumber", m_SerialNumber);
            XMLBuilderMethods.AddElement(ref doc, "ProductID", m_ProductID);

            return doc;
        }

        private void ParseOutput(XmlDocument output)
        {
            XmlNode node = output.DocumentElement;
            m_ResultCode = XMLDataMethods.GetXMLInt(node.SelectSingleNode("ResultCode"));
            m_CustomerID = XMLDataMethods.GetXMLInt(node.SelectSingleNode("CustomerID"));
            m_Company = XMLDataMethods.GetXMLString(node.SelectSingleNode("Company"));
            m_FirstName = XMLDataMethods.GetXMLString(node.SelectSingleNode("FirstName"));
            m_LastName = XMLDataMethods.GetXMLString(node.SelectSingleNode("LastName"));
            m_Address1 = XMLDataMethods.GetXMLString(node.SelectSingleNode("Address1"));
            m_Address2 = XMLDataMethods.GetXMLString(node.SelectSingleNode("Address2"));
            m_City = XMLDataMethods.GetXMLString(node.SelectSingleNode("City"));
            m_StateProvince = XMLDataMethods.GetXMLString(node.SelectSingleNode("StateProvince"));
            m_PostalCode = XMLDataMethods.GetXMLString(node.SelectSingleNode("PostalCode"));
            m_Country = XMLDataMethods.GetXMLString(node.SelectSingleNode("Country"));
            m_Phone = XMLDataMethods.GetXMLString(node.SelectSingleNode("Phone"));
            m_Fax = XMLDataMethods.GetXMLString(node.SelectSingleNode("Fax"));
            m_Email = XMLDataMethods.GetXMLString(node.SelectSingleNode("Email"));
            m_Notes = XMLDataMethods.GetXMLString(node.SelectSingleNode("Notes"));
            m_ProductID = XMLDataMethods.GetXMLInt(node.SelectSingleNode("ProductID"));
            m_ProdOptionID = XMLDataMethods.GetXMLInt(node.SelectSingleNode("ProdOptionID"));
        }
    }
}


namespace MineTra.SOLOServer.Components.ClientServices {
    using System;

    /// <summary>
    /// This class calls the ActivateLicense web service
    /// </summary>
    public class ActivateLicense {

        #region privates

        private int m_LicenseID;
        private int m_Quantity;
        private int m_RegCode1;
        private int m_RegCode2;
        private int m_RemainingActivations;
        private int m_ResultCode;
        private string m_ProductName = "";
        private string m_LicenseUpdate = "";
        #endregion

        #region constructor
        public ActivateLicense(int licenseID, string password, int productID, int code1, int code2, int serialNumber, bool requireRegistration)
        {
            global::ClientServices.ActivationServerIS.ActivationServer service = new global::ClientServices.ActivationServerIS.ActivationServer();
            global::ClientServices.ActivationServerIS.Activation objActivation = new global::ClientServices.ActivationServerIS.Activation();
            try
            {
                objActivation = service.ActivateLicense(licenseID, password, productID, code1, code2, serialNumber, requireRegistration);
            }
            catch (System.Exception ex)
            {
                service.Dispose();
                service = null;                
                throw new Exception("Unhandled exception calling the ActivateLicense web service.", ex);
            }
            m_ResultCode = objActivation.ErrorCode;
            m_ProductName = objActivation.Product;
            m_LicenseID = objActivation.LicenseID;
            m_Quantity = objActivation.Quantity;
            m_RegCode1 = objActivation.RegCode1;
            m_RegCode2 = objActivation.RegCode2;
            m_LicenseUpdate = objActivation.LicenseUpdate;
            m_RemainingActivations = objActivation.UnlocksLeft;

            service.Dispose();
            service = null;          
        }
        #endregion

        #region properties
        public int ResultCode
        {
            get { return m_ResultCode; }
        }

        public string ProductName
        {
            get { return m_ProductName; }
        }

        public int LicenseID
        {
            get { return m_LicenseID; }
        }

        public int Quantity
        {
            get { return m_Quantity; }
        }

        public int RegCode1
        {
            get { return m_RegCode1; }
        }

        public int RegCode2
        {
            get { return m_RegCode2; }
        }

        public string LicenseUpdate
        {
            get { return m_LicenseUpdate; }
        }

        public int RemainingActivations
        {
            get { return m_RemainingActivations; }
        }

        #endregion
    }
}
