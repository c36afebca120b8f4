// Stand-in for com.tradevan.qrutil's QREncrypter (not served): builds the head of the e-invoice QR code
// from the invoice fields, ending in the invoice number and random code encrypted with the account's AES key.
using System;
using System.Security.Cryptography;
using System.Text;

namespace com.tradevan.qrutil
{
    public class QREncrypter
    {
        public string QRCodeINV(string InvoiceNumber, string InvoiceDate, string InvoiceTime, string RandomNumber, decimal SalesAmount, decimal TaxAmount, decimal TotalAmount,
            string BuyerIdentifier, string RepresentIdentifier, string SellerIdentifier, string BusinessIdentifier, string AESKey)
        {
            using (var aes = Aes.Create())
            {
                aes.Key = HexToBytes(AESKey);
                aes.IV = Convert.FromBase64String("Dt8lyToo17X/XkXaQvihuA==");
                byte[] plain = Encoding.UTF8.GetBytes(InvoiceNumber + RandomNumber);
                string check = Convert.ToBase64String(aes.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length));
                return InvoiceNumber + InvoiceDate + RandomNumber + ((long)SalesAmount).ToString("x8") + ((long)TotalAmount).ToString("x8")
                    + BuyerIdentifier + SellerIdentifier + check;
            }
        }

        private static byte[] HexToBytes(string hex)
        {
            var bytes = new byte[hex.Length / 2];
            for (int i = 0; i < bytes.Length; i++)
                bytes[i] = Convert.ToByte(hex.Substring(i * 2, 2), 16);
            return bytes;
        }
    }
}
