using System;
using System.Xml;


namespace MineTra.SOLOServer.Components.ClientServices
{

    /// <summary>
    /// Logic for XMLDataMethods class.
    /// </summary>
    /// <keyword>XMLDataMethods</keyword>
    /// <xmlinfo>
    /// </xmlinfo>
    internal class XMLDataMethods
    {
        public XMLDataMethods()
        {
        }


        /// <summary>
        /// Returns the node text as a int. Has error checking.
        /// </summary>
        /// <param name="node">XML node</param>
        public static int GetXMLInt(XmlNode node)
        {
            // Only a string made entirely of the digits 0-9 is converted. A sign, decimal point,
            // exponent or surrounding whitespace makes the method return 0.
            int returnInt;
            if (node != null)
            {
                // The trimmed copy is only used for the empty test. Whitespace-only text returns
                // 0.
                string theString = node.InnerText.Trim();
                if (theString != "")
                {

                    if (Validations.ValidateChars(node.InnerText, "0123456789") == true)
                    {
                        // The value is parsed as a double first so that one too large for an int
                        // can be rejected without Convert throwing. For example, "3000000000"
                        // fails the bounds test and yields 0.
                        double myDouble = Double.Parse(node.InnerText);
                        // Check the bounds of the value. 
                        if (myDouble <= 2147483647 && myDouble >= -2147483648)
                        {
                            returnInt = Convert.ToInt32(node.InnerText);
                            return returnInt;
                        }
                    }
                }
            }
            // 0 is the default for a null node, empty text, non-digit text or an out-of-range
            // value. Callers cannot tell these apart from a real 0.
            return 0;
        }


        /// <summary>
        /// Returns the node text as a long. Has error checking.
        /// </summary>
        /// <param name="node">XML node</param>
        public static long GetXMLLong(XmlNode node)
        {
            long returnLong;
            if (node != null)
            {
                string theString = node.InnerText.Trim();
                if (theString != "")
                {

                    // As in GetXMLInt, only pure digit strings pass. Anything else falls through
                    // to 0.
                    if (Validations.ValidateChars(node.InnerText, "0123456789") == true)
                    {
                        // The bounds test is done on the double before Convert.ToInt64 is called.
                        double myDouble = Double.Parse(node.InnerText);
                        //Check the bounds of the value. 
                        if (myDouble <= 9223372036854775807 && myDouble >= -9223372036854775808)
                        {
                            returnLong = Convert.ToInt64(node.InnerText);
                            return returnLong;
                        }

                    }
                }
            }
            return 0;
        }



        /// <summary>
        /// Returns the node text as a String. Has error checking.
        /// </summary>
        /// <param name="node">XML node</param>
        public static string GetXMLString(XmlNode node)
        {
            if (node != null)
            {
                return node.InnerText.Trim();
            }
            else
                return "";
        }

        /// <summary>
        /// Returns the node text as a Bool. Has error checking.
        /// </summary>
        /// <remarks>
        ///	Valid boolean input strings are: True, true, 1, False, false, 0
        /// </remarks>
        /// <param name="node">XML node</param>
        public static bool GetXMLBool(XmlNode node)
        {
            if (node != null)
            {
                string theString = node.InnerText.Trim();

                // The match ignores case after trimming, so " TRUE " and "1" both give true. This
                // reads back the "True"/"False" text written by XMLBuilderMethods.
                switch (theString.ToLower())
                {
                    case "true":
                        return true;
                    case "false":
                        return false;
                    case "0":
                        return false;
                    case "1":
                        return true;
                }
            }
            // A null node or any unrecognised text gives false.
            return false;

        }


    }
}
