using System;
using System.Security.Cryptography;
using System.Text;

namespace JalroTor.Extensions
{
    /// <summary>
    /// AES (ECB, PKCS7) over Base64 text, as the vendor encrypts dataList; the key is the UTF-8 password.
    /// </summary>
    public static class StringEncrypt
    {
        public static string AESDecrypt(string cipher, string key)
        {
            using (var aes = Aes.Create())
            {
                aes.Key = Encoding.UTF8.GetBytes(key);
                aes.Mode = CipherMode.ECB;
                aes.Padding = PaddingMode.PKCS7;
                byte[] data = Convert.FromBase64String(cipher);
                using (var decryptor = aes.CreateDecryptor())
                {
                    return Encoding.UTF8.GetString(decryptor.TransformFinalBlock(data, 0, data.Length));
                }
            }
        }
    }
}
