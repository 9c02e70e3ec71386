/*
 * Signs content with HMAC-SHA1, keyed by the SHA-256 hash of the secret's UTF-8 bytes, and returns
 * lowercase hex. Validation recomputes the signature and compares without stopping at the first
 * difference.
 */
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
			// The 20 hash bytes become 40 lowercase hex chars, so an uppercase signature fails
			// validation.
			return System.BitConverter.ToString(hash).Replace("-", "").ToLower();

		}

        /// <summary>
        /// HMAC signatuur valideren
        /// </summary>
        public static bool ValidateSignature(string content, string secret, string signature)
		{
			return FixedTimeEquals(GetSignature(content, secret), signature);
		}

        private static bool FixedTimeEquals(string expected, string actual)
		{
			if (expected == null || actual == null) return expected == actual;
			// Starting diff from the length XOR makes unequal lengths fail, while the loop still
			// scans the whole shorter string.
			var diff = expected.Length ^ actual.Length;
			for (var i = 0; i < expected.Length && i < actual.Length; i++)
				diff |= expected[i] ^ actual[i];
			return diff == 0;
		}

	}
}
