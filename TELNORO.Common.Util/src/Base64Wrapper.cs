/*
 * Converts strings to and from Base64 through ASCII bytes, so encode and decode undo each other
 * only for pure ASCII text.
 */
using System;
using System.Text;

namespace TELNORO.Common.Util
{
    public class Base64Wrapper
    {
        // Decode
        public static string decode(string b64)
        {
            System.Text.ASCIIEncoding enc = new System.Text.ASCIIEncoding();
            // Throws FormatException when b64 is not valid Base64, and bytes above 127 decode to
            // '?'.
            byte[] toDecodeByte = Convert.FromBase64String(b64);
            return enc.GetString(toDecodeByte);
        }

       // Encode
        public static string encode(string clearText)
        {
            System.Text.ASCIIEncoding enc = new System.Text.ASCIIEncoding();

            // Encode string based on ASCII character encoding
            byte[] encodedByte = enc.GetBytes(clearText);
            return Convert.ToBase64String(encodedByte);            
        }
    }
}
