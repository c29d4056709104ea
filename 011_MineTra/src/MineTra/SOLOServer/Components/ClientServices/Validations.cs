using System;


namespace  MineTra.SOLOServer.Components.ClientServices
{
    /// <summary>
    /// Logic for Validations class.
    /// </summary>
    /// <keyword>Validations</keyword>
    /// <xmlinfo>
    /// </xmlinfo>
    internal class Validations
    {
        public Validations()
        {
        }
        /// <summary>
        /// Determines If the Passed in Chars are valid or not
        /// </summary>
        /// <param name="stringToCheck">String to validate</param>
        /// <param name="checkString">Range of valid chars</param>
        public static bool ValidateChars(string stringToCheck, string checkString)
        {
            int i;
            int j;
            // An empty stringToCheck passes, because no character is tested. An empty checkString
            // rejects any non-empty input.
            for (i = 0; i < stringToCheck.Length; i++)
            {
                j = 0;
		
                for (j = 0; j < checkString.Length; j++)
                {
                    if (stringToCheck[i] == checkString[j])
                    {
                        break;
                    }
                }
		
                // If j reached the end, the inner loop found no match for this character, so the
                // whole string is rejected.
                if (j == checkString.Length)
                {
                    return false;
                }
            }
            return true;
        }
    }
}
