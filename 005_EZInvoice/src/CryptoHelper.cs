/*
 * Encrypts strings with AES-256 in CBC mode using the instance's key and IV fields, and returns
 * the ciphertext as lowercase hex. The plaintext is padded here to a multiple of 32 bytes rather
 * than by the cipher. get_Decrypt reverses the steps in order: hex to bytes, decrypt, then strip
 * the padding. It reports failure through a bool and an error-message ref instead of throwing. A
 * separate static helper computes an uppercase SHA-256 hex digest.
 */
using System;
using System.Security.Cryptography;
using System.Text;

namespace EZInvoice
{
    public class CryptoHelper
    {
        // Declare encryption KEY and IV
        public string pustrPGtalk_Key = "YOUR_32_CHARACTER_AES_KEY_HERE__";
        public string pustrPGtalk_IV = "YOUR_16_CHAR_IV_";


        /// <summary>
        /// 加密
        /// </summary>
        /// <param name="source">需要加密的明文</param> 
        /// <param name="byIV">IV:必須為 16 個 characters</param> 
        /// <param name="byKey">KEY:必須為 32 個 characters</param> 
        public string get_Encrypt(string source, string byIV, string byKey)
        {

            // Both methods read the key and IV from the instance fields. Their UTF-8 bytes must be
            // 32 and 16 bytes long, or setting aes.Key or aes.IV throws.
            string strKEY = pustrPGtalk_Key;
            string strIV = pustrPGtalk_IV;

            // Padding to a multiple of 32 bytes also gives a multiple of the 16-byte AES block, so
            // the cipher can run with PaddingMode.None.
            byte[] bySourceText = AddPKCS7Padding(Encoding.UTF8.GetBytes(source), 32);
            RijndaelManaged aes = new RijndaelManaged();

            aes.Key = Encoding.UTF8.GetBytes(strKEY);
            aes.IV = Encoding.UTF8.GetBytes(strIV);

            // Additional parameters
            aes.Mode = CipherMode.CBC;
            // Cipher padding is off because AddPKCS7Padding already supplied it, so get_Decrypt
            // must strip it with RemovePKCS7Padding.
            aes.Padding = PaddingMode.None;

            // Encryption
            ICryptoTransform cTransform = aes.CreateEncryptor();

            // ByteArrayToHex yields uppercase hex, which is lowercased here; get_Decrypt
            // uppercases it back before parsing.
            return ByteArrayToHex(cTransform.TransformFinalBlock(bySourceText, 0, bySourceText.Length)).ToLower();
        }

        /// <summary>
        /// 解密
        /// </summary>
        /// <param name="encryptData">需要解密的密文</param> 
        /// <param name="refData">解密后的明文</param> 
        /// <param name="byIV">IV:必須為 16 個 characters</param> 
        /// <param name="byKey">KEY:必須為 32 個 characters</param> 
        public bool get_Decrypt(string encryptData, ref string refData, string byIV, string byKey, ref string referrMessasge)
        {
            string strKEY = pustrPGtalk_Key;
            string strIV = pustrPGtalk_IV;
            refData = "";
            referrMessasge = "";
            // Odd-length hex, ciphertext not a multiple of 16 bytes, or a last byte larger than
            // the decrypted length all land in the catch, leaving refData empty and the message in
            // referrMessasge.
            try
            {
                byte[] bySourceText = HexStringToByteArray(encryptData.ToUpper());

                RijndaelManaged aes = new RijndaelManaged();

                aes.Key = Encoding.UTF8.GetBytes(strKEY);
                aes.IV = Encoding.UTF8.GetBytes(strIV);

                // Additional parameters
                aes.Mode = CipherMode.CBC;
                aes.Padding = PaddingMode.None;

                // Decryption
                ICryptoTransform cTransform = aes.CreateDecryptor();
                refData = Encoding.UTF8.GetString(RemovePKCS7Padding(cTransform.TransformFinalBlock(bySourceText, 0, bySourceText.Length)));

                return true;
            }
            catch (Exception ex)
            {
                referrMessasge = ex.Message;
                return false;
            }
        }

        private static byte[] AddPKCS7Padding(byte[] data, int iBlockSize)
        {
            // 找到需要填充的位数
            int iPaddingSize = data.Length;
            // The pad value is between 1 and iBlockSize and never 0. A 5-byte input gets 27 bytes
            // of value 27 (total 32), and an exact 32-byte input gets a whole extra block of value
            // 32.
            byte cPaddingChar = (byte)(iBlockSize - (iPaddingSize % iBlockSize));

            // 補位後長度
            byte[] dataPadded = new byte[iPaddingSize + cPaddingChar];
            Buffer.BlockCopy(data, 0, dataPadded, 0, iPaddingSize);

            for (int i = iPaddingSize; i < dataPadded.Length; ++i)
            {
                dataPadded[i] = cPaddingChar;
            }

            return dataPadded;
        }

        private static byte[] RemovePKCS7Padding(byte[] data)
        {
            // 找到需要填充的位数
            int iPaddingCharSize = data[data.Length - 1];

            // 刪除填充的亂字串。
            byte[] dataUnPadded = new byte[data.Length - iPaddingCharSize];
            Buffer.BlockCopy(data, 0, dataUnPadded, 0, dataUnPadded.Length);

            return dataUnPadded;
        }

        private static string ByteArrayToHex(byte[] barray)
        {
            char[] c = new char[barray.Length * 2];
            byte b;
            for (int i = 0; i < barray.Length; ++i)
            {
                b = ((byte)(barray[i] >> 4));
                // Nibbles 0-9 map to '0'-'9' (+0x30) and 10-15 map to 'A'-'F' (+0x37), so 0x3C
                // gives "3C".
                c[i * 2] = (char)(b > 9 ? b + 0x37 : b + 0x30);
                b = ((byte)(barray[i] & 0xF));
                c[i * 2 + 1] = (char)(b > 9 ? b + 0x37 : b + 0x30);
            }
            return new string(c);
        }


        private static byte[] HexStringToByteArray(string hexString)
        {
            int lenString = hexString.Length;
            var bytearray = new byte[lenString / 2];
            for (int i = 0; i < lenString; i += 2)
            {
                var c1 = hexString[i];
                var c2 = hexString[i + 1];
                // Characters above 0x40 are read as uppercase letters ('A' minus 0x37 is 10), so
                // lowercase input must be uppercased first, as get_Decrypt does. An odd length
                // reads past the end and throws.
                int b = ((c1 > 0x40 ? c1 - 0x37 : c1 - 0x30) << 4) + (c2 > 0x40 ? c2 - 0x37 : c2 - 0x30);
                bytearray[i / 2] = Convert.ToByte(b);
            }
            return bytearray;
        }

        /// <summary>
        /// 哈希加密
        /// </summary>
        /// <param name="text">明文</param> 
        public static string getHashSha256(string text)
        {
            byte[] bytes = Encoding.UTF8.GetBytes(text);
            SHA256Managed hashstring = new SHA256Managed();
            byte[] hash = hashstring.ComputeHash(bytes);
            string hashString = string.Empty;
            foreach (byte x in hash)
            {
                // Each byte becomes two lowercase hex digits, and the whole 64-character string is
                // uppercased on return.
                hashString += String.Format("{0:x2}", x);
            }

            return hashString.ToUpper();
        }
    }
}
