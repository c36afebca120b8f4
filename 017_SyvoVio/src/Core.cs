/*
 * Builds A6 shipping slips for three store regions from a logistics or shipment number, as JPG or
 * PDF. The first two regions get the slip content from Official and convert it with Helper. Each
 * of their slip types has two overloads: one returns the bytes and one writes to outputPath. The
 * third region hands all the work to Official, which writes straight to outputPath. Core keeps no
 * state, so its static methods can be called in any order.
 */
using Aspose.Pdf;
using PrintTools;
using System.Collections.Generic;
using System.Drawing.Printing;

namespace SyvoVio
{
    public class Core
    {

        #region 7-11

        /// <summary>
        /// 印7-11出貨單JPG
        /// </summary>
        /// <param name="物流單號"></param>
        public static byte[] 產生711出貨單JPG(string 物流單號)
        {
            // Official supplies the slip content, and Helper.HTMLtoJPG renders it at the Aspose A6
            // page size; the overload below repeats this but writes to outputPath.
            var html = Official.列印711出貨單(物流單號);
            return Helper.HTMLtoJPG(html, PageSize.A6);
        }
        /// <summary>
        /// 印7-11出貨單JPG
        /// </summary>
        /// <param name="物流單號"></param>
        /// <param name="outputPath"></param>
        public static void 產生711出貨單JPG(string 物流單號,string outputPath)
        {
            var html = Official.列印711出貨單(物流單號);
            Helper.HTMLtoJPG(html, PageSize.A6, outputPath);
        }
        /// <summary>
        /// 印7-11出貨單PDF
        /// </summary>
        /// <param name="物流單號"></param>
        public static byte[] 產生711出貨單PDF(string 物流單號)
        {
            var html = Official.列印711出貨單(物流單號);
            // The PDF is made by the Pechkin converter with the System.Drawing.Printing
            // PaperKind.A6, unlike the next region's PDF methods, which use Aspose PageSize.
            return Helper.HTMLtoPDFPechkin(html, PaperKind.A6);
        }

        /// <summary>
        /// 印7-11出貨單PDF
        /// </summary>
        /// <param name="物流單號"></param>
        /// <param name="outputPath"></param>
        public static void 產生711出貨單PDF(string 物流單號,string outputPath)
        {
            var html = Official.列印711出貨單(物流單號);
            Helper.HTMLtoPDFPechkin(html,PaperKind.A6,outputPath);
        }
        #endregion

        #region 全家
        public static byte[] 列印全家出貨單(List<string> 物流單號)
        {
            // Passes the whole list through and returns Official's bytes unconverted, so several
            // numbers can be handled in one call.
            return Official.列印全家出貨單(物流單號);
        }

        /// <summary>
        /// 印全家出貨單JPG
        /// </summary>
        /// <param name="出貨單號"></param>
        public static byte[] 產生全家出貨單JPG(string 出貨單號)
        {
            // Wraps the single number in a one-element list so the list-based Official method
            // serves one shipment.
            var html = Official.列印全家出貨單(new List<string> { 出貨單號 });
            return Helper.HTMLtoJPG(html, PageSize.A6);
        }

        /// <summary>
        /// 印全家出貨單JPG
        /// </summary>
        /// <param name="出貨單號"></param>
        /// <param name="outputPath"></param>
        public static void 產生全家出貨單JPG(string 出貨單號,string outputPath)
        {
            var html = Official.列印全家出貨單(new List<string> { 出貨單號 });
            Helper.HTMLtoJPG(html, PageSize.A6, outputPath);
        }
        /// <summary>
        /// 印全家出貨單PDF
        /// </summary>
        /// <param name="出貨單號"></param>
        public static byte[] 產生全家出貨單PDF(string 出貨單號)
        {
            var html = Official.列印全家出貨單(new List<string> { 出貨單號 });
            // Here the PDF comes from HTMLtoPDF with Aspose PageSize.A6, not from the Pechkin
            // converter used by the first region.
            return Helper.HTMLtoPDF(html, PageSize.A6);
        }

        /// <summary>
        /// 印全家出貨單PDF
        /// </summary>
        /// <param name="出貨單號"></param>
        /// <param name="outputPath"></param>
        public static void 產生全家出貨單PDF(string 出貨單號,string outputPath)
        {
            var html = Official.列印全家出貨單(new List<string> { 出貨單號 });
            Helper.HTMLtoPDF(html, PageSize.A6, outputPath);
        }
        #endregion

        #region 萊爾富
        /// <summary>
        /// 印萊爾富出貨單JPG
        /// </summary>
        /// <param name="物流單號"></param>
        /// <param name="outputPath"></param>
        public static void 產生萊爾富出貨單JPG(string 物流單號, string outputPath)
        {
            // Official does both the rendering and the writing; the three fixed strings are passed
            // as they stand, the same as in the PDF method below.
            Official.產生萊爾富出貨單JPG(物流單號, outputPath, "057", "901", "ec_ordersprn_C2C.aspx");
        }

        /// <summary>
        /// 印萊爾富出貨單PDF
        /// </summary>
        /// <param name="物流單號"></param>
        /// <param name="outputPath"></param>
        public static void 產生萊爾富出貨單PDF(string 物流單號, string outputPath)
        {
            Official.產生萊爾富出貨單PDF(物流單號, outputPath, "057", "901", "ec_ordersprn_C2C.aspx");
        }
        #endregion
    }
}
