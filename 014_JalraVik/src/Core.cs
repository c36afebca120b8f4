using Aspose.Pdf;
using PrintTools;
using System;
using System.Collections.Generic;
using System.Drawing.Printing;

namespace JalraVik
{
    /// <summary>
    /// Static facade over each carrier's label rendering: every method fetches the carrier's page
    /// content, then converts it to JPG or PDF at that carrier's paper size.
    /// </summary>
    public class Core
    {
        #region 7-11

        /// <summary>
        /// 產生 7-11 出貨單的 JPG 檔案 (儲存於程式執行目錄底下)， JPG 的大小設定為 A6。
        /// </summary>
        /// <param name="物流單號">長度11碼，不足部分請補0，例如 09119990000</param>
        public static void 產生711出貨單JPG(string 物流單號)
        {
            // With no output path the JPG is written to the program's folder as <物流單號>.jpg.
            產生711出貨單JPG(物流單號, System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, 物流單號 + ".jpg"));
        }

        /// <summary>
        /// 產生 7-11 出貨單的 JPG 檔案，JPG 的大小設定為 A6。
        /// </summary>
        /// <param name="物流單號">長度11碼，不足部分請補0，例如 09119990000</param>
        /// <param name="outputPath">輸出目錄(含檔名)，自行設定要輸出的目錄與檔名，例如 C:\Printer\out.jpg</param>
        public static void 產生711出貨單JPG(string 物流單號, string outputPath)
        {
            Helper.HTMLtoJPG(Official.列印711出貨單(物流單號), PageSize.A6, outputPath);
        }

        /// <summary>
        /// 產生 7-11 出貨單的 PDF 檔案，回傳 byte[]，紙張大小設為 A6。
        /// </summary>
        /// <param name="物流單號">長度11碼，不足部分請補0，例如 09119990000</param>
        public static byte[] 產生711出貨單PDF(string 物流單號)
        {
            // The 7-11 PDF goes through the Pechkin converter with a System.Drawing PaperKind,
            // whereas the JPG path takes an Aspose PageSize; the two size types are not
            // interchangeable.
            return Helper.HTMLtoPDFPechkin(Official.列印711出貨單(物流單號), PaperKind.A6);
        }

        /// <summary>
        /// 產生 7-11 出貨單的 PDF 檔案，儲存於指定目錄，紙張大小設為 A6。
        /// </summary>
        /// <param name="outputPath">輸出目錄(含檔名)，自行設定要輸出的目錄與檔名，例如 C:\Printer\out.pdf</param>
        public static void 產生711出貨單PDF(string 物流單號, string outputPath)
        {
            Helper.HTMLtoPDFPechkin(Official.列印711出貨單(物流單號), PaperKind.A6, outputPath);
        }

        #endregion

        #region 達康

        /// <summary>
        /// 產生達康出貨單的 byte 陣列 (允許批次列印)。
        /// </summary>
        public static byte[] 列印達康出貨單(List<達康物流單> 物流單)
        {
            // The batch result is returned as raw bytes with no JPG or PDF conversion, unlike the
            // single-label methods below.
            return PrintTools.Core.列印達康出貨單(物流單, @"ShippingOrders/printer_B2C_batch.aspx");
        }

        /// <summary>
        /// 產生達康出貨單的 JPG 檔案，回傳 byte[]，紙張大小設為 A6。
        /// </summary>
        /// <param name="代收金額">非代收金請填0</param>
        public static byte[] 產生達康出貨單JPG(string 物流單號, Int32 代收金額, 達康門市Enum 門市)
        {
            // The batch printer takes a list, so a single label is wrapped in a one-item list; the
            // same batch page serves single and batch output.
            List<達康物流單> list = new List<達康物流單>
            {
                new 達康物流單 {
                    物流單號 = 物流單號,
                     代收金額 = 代收金額,
                     門市 = 門市
                }
            };
            // The page path must stay identical to the one used by the batch method, so single and
            // batch labels render from the same page.
            byte[] bytes = PrintTools.Core.列印達康出貨單(list, @"ShippingOrders/printer_B2C_batch.aspx");

            return Helper.HTMLtoJPG(bytes, PageSize.A6);
        }

        /// <summary>
        /// 產生達康出貨單的 JPG 檔案，儲存於指定目錄，紙張大小設為 A6。
        /// </summary>
        /// <param name="代收金額">非代收金請填0</param>
        /// <param name="outputPath">輸出目錄(含檔名)，自行設定要輸出的目錄與檔名，例如 C:\Printer\out.jpg</param>
        public static void 產生達康出貨單JPG(string 物流單號, Int32 代收金額, 達康門市Enum 門市, string outputPath)
        {
            List<達康物流單> list = new List<達康物流單>
            {
                new 達康物流單 {
                    物流單號 = 物流單號,
                     代收金額 = 代收金額,
                     門市 = 門市
                }
            };
            byte[] bytes = PrintTools.Core.列印達康出貨單(list, @"ShippingOrders/printer_B2C_batch.aspx");

            Helper.HTMLtoJPG(bytes, PageSize.A6, outputPath);
        }

        /// <summary>
        /// 產生達康出貨單的 PDF 檔案，回傳 byte[]，紙張大小為 250 x 400。
        /// </summary>
        /// <param name="代收金額">非代收金請填0</param>
        public static byte[] 產生達康出貨單PDF(string 物流單號, Int32 代收金額, 達康門市Enum 門市)
        {
            List<達康物流單> list = new List<達康物流單>
            {
                new 達康物流單 {
                    物流單號 = 物流單號,
                    代收金額 = 代收金額,
                    門市 = 門市
                }
            };
            byte[] bytes = PrintTools.Core.列印達康出貨單(list, @"ShippingOrders/printer_B2C_batch.aspx");

            // Unlike the other carriers this PDF uses an explicit 250 x 400 size instead of A6,
            // while the JPG overloads of the same carrier use A6; change both if the label size
            // must match.
            return Helper.HTMLtoPDF(bytes, 250, 400);
        }

        /// <summary>
        /// 產生達康出貨單的 PDF 檔案，儲存於指定目錄，紙張大小為 250 x 400。
        /// </summary>
        /// <param name="代收金額">非代收金請填0</param>
        /// <param name="outputPath">輸出目錄(含檔名)，自行設定要輸出的目錄與檔名，例如 C:\Printer\out.pdf</param>
        public static void 產生達康出貨單PDF(string 物流單號, Int32 代收金額, 達康門市Enum 門市, string outputPath)
        {
            List<達康物流單> list = new List<達康物流單>
            {
                new 達康物流單 {
                    物流單號 = 物流單號,
                     代收金額 = 代收金額,
                     門市 = 門市
                }
            };
            byte[] bytes = PrintTools.Core.列印達康出貨單(list, @"ShippingOrders/printer_B2C_batch.aspx");

            Helper.HTMLtoPDF(bytes, 250, 400, outputPath);
        }

        #endregion

        #region 全家

        /// <summary>
        /// 產生全家出貨單的 byte 陣列 (允許批次列印)。
        /// </summary>
        public static byte[] 列印全家出貨單(List<string> 訂單編號)
        {
            return Official.列印全家出貨單(訂單編號);
        }

        /// <summary>
        /// 產生全家出貨單的 PDF 檔案，回傳 byte[]，紙張大小設為 A6。
        /// </summary>
        public static byte[] 產生全家出貨單PDF(string 訂單編號)
        {
            // A single order number is wrapped in a one-item list because the carrier call only
            // accepts a batch.
            return Helper.HTMLtoPDF(Official.列印全家出貨單(new List<string> { 訂單編號 }), PageSize.A6);
        }

        /// <summary>
        /// 產生全家出貨單的 PDF 檔案，儲存於指定目錄，紙張大小設為 A6。
        /// </summary>
        /// <param name="outputPath">例如 C:\Printer\out.pdf</param>
        public static void 產生全家出貨單PDF(string 訂單編號, string outputPath)
        {
            Helper.HTMLtoPDF(Official.列印全家出貨單(new List<string> { 訂單編號 }), PageSize.A6, outputPath);
        }
        #endregion

        #region 萊爾富

        /// <summary>
        /// 產生萊爾富出貨單的 JPG 檔案，儲存於指定目錄。
        /// </summary>
        /// <param name="outputPath">輸出目錄(含檔名)，自行設定要輸出的目錄與檔名，例如 C:\Printer\out.jpg</param>
        public static void 產生萊爾富出貨單JPG(string 物流單號, string outputPath)
        {
            // The fixed "164" and "901" values and the page name are passed unchanged to the
            // carrier call; the PDF method below repeats them, so any change must be made in both.
            Official.產生萊爾富出貨單JPG(物流單號, outputPath, "164", "901", "ec_ordersprn_C2C.aspx");
        }

        /// <summary>
        /// 產生萊爾富出貨單的 PDF 檔案，儲存於指定目錄。
        /// </summary>
        /// <param name="outputPath">輸出目錄(含檔名)，自行設定要輸出的目錄與檔名，例如 C:\Printer\out.pdf</param>
        public static void 產生萊爾富出貨單PDF(string 物流單號, string outputPath)
        {
            Official.產生萊爾富出貨單PDF(物流單號, outputPath, "164", "901", "ec_ordersprn_C2C.aspx");
        }
        #endregion
    }
}
