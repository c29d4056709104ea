using System;
using System.Xml;

namespace MineTra.SOLOServer.Components.ClientServices
{
    /// <summary>
    /// Logic for XMLBuilderMethods class.
    /// </summary>
    /// <keyword></keyword>
    /// <xmlinfo>
    /// </xmlinfo>
    internal class XMLBuilderMethods
    {
        public XMLBuilderMethods()
        {
        }



        /// <summary>
        /// Creates an XmlDocument and returns it to the calling function. Takes one parameter.
        /// </summary>
        /// <param name="documentElementName">Name of the document element</param>
        public static XmlDocument CreateDocument(string documentElementName)
        {
            // The returned document always has exactly one root element. The AddElement overloads
            // rely on that root being present as DocumentElement.
            XmlDocument xmlDoc = new XmlDocument();
            XmlElement root = xmlDoc.CreateElement(documentElementName);
            xmlDoc.AppendChild(root);
            return xmlDoc;
        }



        /// <summary>
        /// Adds an element to a XMLDocument onject. Passed by reference.
        /// </summary>
        /// <param name="doc">reference to the xml document to add the element to</param>
        /// <param name="newElementName">Element name (left tag)</param>
        /// <param name="newElementValue">Element value</param>
        public static void AddElement(ref XmlDocument doc, string newElementName, int newElementValue)
        {
            // Children are appended to the root in call order, so the order of calls fixes the
            // element order in the message.
            XmlElement newElement = doc.CreateElement(newElementName);
            newElement.InnerText = newElementValue.ToString();
            doc.DocumentElement.AppendChild(newElement);
        }


        public static void AddElement(ref XmlDocument doc, string newElementName, string newElementValue)
        {
            XmlElement newElement = doc.CreateElement(newElementName);
            // Trim throws on a null value. Surrounding whitespace is removed before storing,
            // matching GetXMLString, which also trims on read.
            newElement.InnerText = newElementValue.Trim();
            doc.DocumentElement.AppendChild(newElement);
        }

        public static void AddElement(ref XmlDocument doc, string newElementName, bool newElementValue) 
        {
            XmlElement newElement = doc.CreateElement(newElementName);
            // bool.ToString writes "True" or "False". GetXMLBool accepts these regardless of case.
            newElement.InnerText = newElementValue.ToString();
            doc.DocumentElement.AppendChild(newElement);
        }
    }
}
