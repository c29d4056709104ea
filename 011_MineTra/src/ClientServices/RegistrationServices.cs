// RegisterLicense and UpdateLicenseRegistration: call the Register / UpdateRegistration web services
// with the customer's registration and read the ResultCode, in the shape of LicenseInfoCheck.
namespace MineTra.SOLOServer.Components.ClientServices {
    using System;
    using System.Xml;
    using global::ClientServices.XmlLicenseServiceIS;

    /// <summary>
    /// This class calls the Register web service
    /// </summary>
    public class RegisterLicense {
        private int m_ResultCode;

        public RegisterLicense(int licenseID, string password, string serialNumber, int productID, string company, string firstName, string lastName, string address1, string address2, string city, string stateProvince, string postalCode, string country, string phone, string fax, string email, string notes, string userDefined)
        {
            XmlLicenseService service = new XmlLicenseService();
            XmlDocument input = RegistrationInput.Build("Register", licenseID, password, serialNumber, productID, company, firstName, lastName, address1, address2, city, stateProvince, postalCode, country, phone, fax, email, notes, userDefined);
            try
            {
                m_ResultCode = RegistrationInput.ResultCode(service.Register(input));
            }
            catch (Exception ex)
            {
                throw new Exception("Unhandled exception calling the Register web service.", ex);
            }
            finally
            {
                service.Dispose();
            }
        }

        public int ResultCode
        {
            get { return m_ResultCode; }
        }
    }

    /// <summary>
    /// This class calls the UpdateRegistration web service
    /// </summary>
    public class UpdateLicenseRegistration {
        private int m_ResultCode;

        public UpdateLicenseRegistration(int licenseID, string password, string serialNumber, int productID, string company, string firstName, string lastName, string address1, string address2, string city, string stateProvince, string postalCode, string country, string phone, string fax, string email, string notes, string userDefined)
        {
            XmlLicenseService service = new XmlLicenseService();
            XmlDocument input = RegistrationInput.Build("UpdateRegistration", licenseID, password, serialNumber, productID, company, firstName, lastName, address1, address2, city, stateProvince, postalCode, country, phone, fax, email, notes, userDefined);
            try
            {
                m_ResultCode = RegistrationInput.ResultCode(service.UpdateRegistration(input));
            }
            catch (Exception ex)
            {
                throw new Exception("Unhandled exception calling the UpdateRegistration web service.", ex);
            }
            finally
            {
                service.Dispose();
            }
        }

        public int ResultCode
        {
            get { return m_ResultCode; }
        }
    }

    internal static class RegistrationInput {
        internal static XmlDocument Build(string root, int licenseID, string password, string serialNumber, int productID, string company, string firstName, string lastName, string address1, string address2, string city, string stateProvince, string postalCode, string country, string phone, string fax, string email, string notes, string userDefined)
        {
            XmlDocument doc = XMLBuilderMethods.CreateDocument(root);
            XMLBuilderMethods.AddElement(ref doc, "LicenseID", licenseID);
            XMLBuilderMethods.AddElement(ref doc, "Password", password);
            XMLBuilderMethods.AddElement(ref doc, "SerialNumber", serialNumber);
            XMLBuilderMethods.AddElement(ref doc, "ProductID", productID);
            XMLBuilderMethods.AddElement(ref doc, "Company", company);
            XMLBuilderMethods.AddElement(ref doc, "FirstName", firstName);
            XMLBuilderMethods.AddElement(ref doc, "LastName", lastName);
            XMLBuilderMethods.AddElement(ref doc, "Address1", address1);
            XMLBuilderMethods.AddElement(ref doc, "Address2", address2);
            XMLBuilderMethods.AddElement(ref doc, "City", city);
            XMLBuilderMethods.AddElement(ref doc, "StateProvince", stateProvince);
            XMLBuilderMethods.AddElement(ref doc, "PostalCode", postalCode);
            XMLBuilderMethods.AddElement(ref doc, "Country", country);
            XMLBuilderMethods.AddElement(ref doc, "Phone", phone);
            XMLBuilderMethods.AddElement(ref doc, "Fax", fax);
            XMLBuilderMethods.AddElement(ref doc, "Email", email);
            XMLBuilderMethods.AddElement(ref doc, "Notes", notes);
            XMLBuilderMethods.AddElement(ref doc, "UserDefined", userDefined);
            return doc;
        }

        internal static int ResultCode(XmlNode output)
        {
            XmlDocument doc = new XmlDocument();
            doc.LoadXml(output.OuterXml);
            return XMLDataMethods.GetXMLInt(doc.DocumentElement.SelectSingleNode("ResultCode"));
        }
    }
}
