/*
 * Encrypts and decrypts strings with TripleDES, using either a caller's key and IV or built-in
 * defaults. Text is UTF-8 encoded before encryption. The cipher bytes become a string by mapping
 * each byte to one char, and EncryptToUrl then URL-encodes that string. DecryptFromUrl runs the
 * steps in reverse: URL-decode, map each char back to one byte, decrypt, and UTF-8 decode.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;
using System.Web;

namespace Prinevia.Common
{
    public class CryptoFunctions
    {
        private const string _keyString = "KEY_PLACEHOLDER_24_BYTES";
        private const string _ivString = "IV_PLHDR";

        /// <summary>
        /// These are built once when the type loads, with one byte per character of each constant.
        /// </summary>
        private static byte[] _key = GetBytes(_keyString);
        private static byte[] _iv = GetBytes(_ivString);

        /// <summary>
        /// Encrypt string
        /// </summary>
        public static byte[] Encrypt(string plainText, byte[] key, byte[] iv)
        {
            UTF8Encoding encoding = new UTF8Encoding();
            byte[] input = encoding.GetBytes(plainText);
            TripleDESCryptoServiceProvider cryptoProvider = new TripleDESCryptoServiceProvider();

            // A null key replaces both key and iv with the defaults, even when an iv was passed.
            if (key == null)
            {
                key = _key;
                iv = _iv;
            }

            ICryptoTransform cTransform = cryptoProvider.CreateEncryptor(key, iv);

            using (MemoryStream memoryStream = new MemoryStream())
            {
                using (CryptoStream cryptoStream = new CryptoStream(memoryStream, cTransform, CryptoStreamMode.Write))
                {
                    cryptoStream.Write(input, 0, input.Length);
                    // FlushFinalBlock writes the last padded block; without it the output lacks
                    // its final block. The bytes are read inside the inner using because disposing
                    // the CryptoStream also closes memoryStream.
                    cryptoStream.FlushFinalBlock();
                    memoryStream.Position = 0;

                    byte[] returnvalue = new byte[memoryStream.Length];
                    memoryStream.Read(returnvalue, 0, Convert.ToInt32(memoryStream.Length));


                    return returnvalue;
                }
            }
        }

        /// <summary>
        /// Decrypt string
        /// </summary>
        public static string Decrypt(byte[] inputInBytes, byte[] key, byte[] iv)
        {
            UTF8Encoding encoding = new UTF8Encoding();
            TripleDESCryptoServiceProvider cryptoProvider = new TripleDESCryptoServiceProvider();

            if (key == null)
            {
                key = _key;
                iv = _iv;
            }

            ICryptoTransform cTransform = cryptoProvider.CreateDecryptor(key, iv);

            using (MemoryStream memoryStream = new MemoryStream())
            {
                using (CryptoStream cryptoStream = new CryptoStream(memoryStream, cTransform, CryptoStreamMode.Write))
                {
                    cryptoStream.Write(inputInBytes, 0, inputInBytes.Length);
                    // FlushFinalBlock strips the padding here, so the returned text holds only the
                    // original plaintext bytes.
                    cryptoStream.FlushFinalBlock();
                    memoryStream.Position = 0;

                    byte[] returnvalue = new byte[memoryStream.Length];
                    memoryStream.Read(returnvalue, 0, Convert.ToInt32(memoryStream.Length));

                    return encoding.GetString(returnvalue);
                }
            }
        }

        /// <summary>
        /// Return the string from a byte array
        /// </summary>
        private static string GetString(byte[] input)
        {
            string returnvalue = "";

            for (int i = 0; i < input.Length; i++)
            {
                // Each byte 0–255 becomes the char with the same code, so GetBytes gives back the
                // exact bytes. Chars above 255 would lose their high byte there.
                returnvalue += ((char)input[i]).ToString();
            }

            return returnvalue;
        }

        /// <summary>
        /// Return byte array from a string
        /// </summary>
        private static byte[] GetBytes(string input)
        {
            byte[] returnvalue = new byte[input.Length];

            for (int i = 0; i < input.Length; i++)
            {
                returnvalue[i] = (byte)input[i];
            }

            return returnvalue;
        }

        /// <summary>
        /// Returns a string from a string
        /// </summary>
        public static string EncryptToString(string plainText)
        {
            // A null key and iv select the built-in defaults.
            return GetString(Encrypt(plainText, null, null));
        }

        /// <summary>
        /// Encrypteert string en encode url
        /// </summary>
        public static string EncryptToUrl(string plainText)
        {
            return HttpUtility.UrlEncode(EncryptToString(plainText));
        }

        /// <summary>
        /// Decrypteert string uit url
        /// </summary>
        public static string DecryptFromUrl(string encodedText)
        {
            return Decrypt(GetBytes(HttpUtility.UrlDecode(encodedText)), null, null);
        }
    }
}
