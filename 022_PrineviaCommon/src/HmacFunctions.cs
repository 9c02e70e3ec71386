using System.Security.Cryptography;
using System.Text;

namespace Prinevia.Common
{
    public class HmacFunctions
    {
        private static byte[] GetHashedKeyFromSecret(string secret)
        {
			var key = Encoding.UTF8.GetBytes(secret);
			var shaProvider = new SHA256Managed();
			return shaProvider.ComputeHash(key);
		}

        /// <summary>
        /// HMAC signatuur verkrijgen
        /// </summary>
        public static string GetSignature(string content, string secret)
		{
			var hmac = new HMACSHA1(GetHashedKeyFromSecret(secret));
			var encoding = Encoding.UTF8.GetBytes(content);
			var hash = hmac.ComputeHash(encoding);
			return System.BitConverter.ToString(hash).Replace("-", "").ToLower();

		}

        /// <summary>
        /// HMAC signatuur valideren
        /// </summary>
        public static bool ValidateSignature(string content, string secret, string signature)
		{
			return string.Equals(GetSignature(content, secret), signature);
		}

	}
}
