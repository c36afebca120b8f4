/*
 * String and date helpers written as extension methods. Two hash functions return lowercase
 * hexadecimal digests of UTF-8 input, one keyed with HMAC-SHA256 and one plain SHA-256. A pair of
 * converters turn DateTime or DateTime? into whole Unix seconds, and the nullable one delegates to
 * the non-nullable one.
 */
using System;
using System.Linq;
using System.Text;
using System.Security.Cryptography;

namespace ShopeeSdkV2
{
    public static class Extension
    {
        public static string ToHMACSHA256(this string message, string key)
        {
            UTF8Encoding encoding = new UTF8Encoding();
            byte[] keyByte = encoding.GetBytes(key);
            byte[] messageBytes = encoding.GetBytes(message);
            using (var hmacsha256 = new HMACSHA256(keyByte))
            {
                byte[] hashmessage = hmacsha256.ComputeHash(messageBytes);
                // Both hash methods return 64 lowercase hex characters for the 32-byte digest.
                // Here BitConverter's dash-separated uppercase pairs are joined and then lowered.
                return BitConverter.ToString(hashmessage).Replace("-", "").ToLower();
            }
        }
        public static string ToSHA256(this string rawData)
        {  // Create a SHA256   
            using (SHA256 sha256Hash = SHA256.Create())
            {
                // ComputeHash - returns byte array  
                byte[] bytes = sha256Hash.ComputeHash(Encoding.UTF8.GetBytes(rawData));
                // Convert byte array to a string   
                StringBuilder builder = new StringBuilder();
                for (int i = 0; i < bytes.Length; i++)
                {
                    builder.Append(bytes[i].ToString("x2"));
                }
                return builder.ToString();
            }
        }
        public static long? ToTimeStamp(this DateTime? datetime)
        {
            if (datetime.HasValue)
            {
                return datetime.Value.ToTimeStamp();
            }
            else
            {
                return null;
            }
        }

        public static long ToTimeStamp(this DateTime datetime)
        {
            // ToUniversalTime treats a value of Unspecified kind as local time, so the same
            // wall-clock value gives different results depending on the machine's time zone. The
            // cast truncates toward zero, so 00:00:01.9 UTC on 1 January 1970 gives 1.
            TimeSpan span = (datetime.ToUniversalTime() - new DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc));
            return (long)span.TotalSeconds;
        }
    }
}
