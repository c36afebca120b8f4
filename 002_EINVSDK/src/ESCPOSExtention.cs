/*
 * Builds byte buffers for printer output by appending to an existing array. When something is
 * appended, a new array is returned; when there is nothing to append, the input array itself comes
 * back. Text is encoded with code page 850, and AddLF goes through that path with a newline.
 * ToByte turns an enum value into one byte by way of Int16.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace EINV.SDK
{
    public static class ESCPOSExtention
    {
        public static byte[] AddLF(this byte[] bytes)
        {
            return AddBytes(bytes, "\n");
        }

        public static byte ToByte(this Enum c)
        {
            // Convert.ToInt16 throws OverflowException for values outside Int16. In an unchecked
            // context the byte cast keeps only the low 8 bits, so 300 becomes 44.
            return (byte)Convert.ToInt16(c);
        }

        /// <summary>
        /// 合併陣列
        /// </summary>
        /// <param name="bytes">原先的陣列</param>
        /// <param name="addBytes">要合併的陣列</param>
        /// <returns></returns>
        public static byte[] AddBytes(this byte[] bytes, byte[] addBytes)
        {
            // Null returns the same instance, not a copy, so the caller's array and the result are
            // the same object.
            if (addBytes == null)
            {
                return bytes;
            }
            List<byte> val = new List<byte>();
            val.AddRange(bytes);
            val.AddRange(addBytes);

            return val.ToArray();
        }

        /// <summary>
        /// 合併文字
        /// </summary>
        /// <param name="bytes">原先的陣列</param>
        /// <param name="value">要合併的文字</param>
        /// <returns></returns>
        public static byte[] AddBytes(this byte[] bytes, string value)
        {
            // Null or empty text also returns the original array unchanged.
            if (string.IsNullOrEmpty(value))
            {
                return bytes;
            }

            List<byte> val = new List<byte>();
            val.AddRange(bytes);
            // Characters that code page 850 cannot represent are replaced by the encoding's
            // fallback, which is '?' by default.
            val.AddRange(Encoding.GetEncoding(850).GetBytes(value));

            return val.ToArray();
        }
    }
}
