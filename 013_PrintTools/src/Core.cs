/*
 * Fetches shipping-label HTML from carrier web services with RestSharp, inserts it at the {{body}}
 * placeholder of an embedded HTML template, and returns the result as UTF-8 bytes. Some wrappers
 * pass those bytes to Helper to render an A6 JPG or PDF. Other methods build HTML from image bytes
 * or files as base64 img tags inside an A4 or A6 template, optionally converting it to PDF, and
 * merge PDF files through Helper. Each remote fetch first sets the process-wide
 * ServicePointManager protocol to TLS 1.2, and base URLs come from application settings.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using Aspose.Pdf;
using PrintTools.Properties;
using RestSharp;

namespace PrintTools
{
    public class Core
    {
        /// <param name="EshopId">代碼X</param>
        /// <param name="MemberPwd">密碼</param>
        public static byte[] 列印711出貨單(List<string> 物流單號,string EshopId,string MemberPwd)
        {
            try
            {
                // This setting applies to the whole process, not just this client, and every fetch
                // in this class sets it again before its request.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
                var client = new RestClient(Properties.Settings.Default.Url711);
                var request = new RestRequest("C2C/C2CWeb/MultiplePrintC2CPinCode.aspx");
                request.Method = Method.POST;
                client.FollowRedirects = true;
                // The tracking numbers are joined with commas, so ["A1","B2"] is sent as "A1,B2"
                // and one request returns every label. An empty list sends an empty string.
                request.AddParameter("PinCodes", string.Join(",", 物流單號));
                request.AddParameter("eshopid", EshopId);
                request.AddParameter("member_pwd", MemberPwd);
                // DownloadData returns raw bytes, and they are decoded as UTF-8 whatever charset
                // the response declares.
                var responseContent = Encoding.UTF8.GetString(client.DownloadData(request));

                // The lazy group captures the shortest double-quoted value after src=, allowing
                // spaces around the equals sign.
                const string pattern = "src\\s*=\\s*\"(.+?)\"";
                // Each captured value is prefixed with Url711 plus "C2C/C2CWeb/" and requoted with
                // single quotes. For example, src="img/a.png" becomes
                // src='{Url711}C2C/C2CWeb/img/a.png', so images still resolve once the page is
                // served outside the carrier site.
                responseContent = Regex.Replace(responseContent, pattern, m => { return "src='" + Properties.Settings.Default.Url711 + "C2C/C2CWeb/" + m.Groups[1].Value + "'"; });
                // The stylesheet is referenced through href, not src, so the pattern above misses
                // it and it is made absolute here.
                responseContent = responseContent.Replace("css/C2CQrCodePrint.css", Properties.Settings.Default.Url711 + "C2C/C2CWeb/css/C2CQrCodePrint.css");

                var html = Resources._711;
                return Encoding.UTF8.GetBytes(html.Replace("{{body}}", responseContent));
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <param name="EshopId">代碼X</param>
        /// <param name="MemberPwd">密碼</param>
        public static byte[] 列印蝦皮711出貨單(List<string> 物流單號, string EshopId, string MemberPwd)
        {
            // This is the same request and src rewrite as 列印711出貨單, but the stylesheet path is
            // left relative.
            try
            {
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
                var client = new RestClient(Properties.Settings.Default.Url711);
                var request = new RestRequest("C2C/C2CWeb/MultiplePrintC2CPinCode.aspx");
                request.Method = Method.POST;
                client.FollowRedirects = true;
                request.AddParameter("PinCodes", string.Join(",", 物流單號));
                request.AddParameter("eshopid", EshopId);
                request.AddParameter("member_pwd", MemberPwd);
                var responseContent = Encoding.UTF8.GetString(client.DownloadData(request));

                const string pattern = "src\\s*=\\s*\"(.+?)\"";
                responseContent = Regex.Replace(responseContent, pattern, m => { return "src='" + Properties.Settings.Default.Url711 + "C2C/C2CWeb/" + m.Groups[1].Value + "'"; });

                var html = Resources._711;
                return Encoding.UTF8.GetBytes(html.Replace("{{body}}", responseContent));
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        public static byte[] 列印達康出貨單(List<達康物流單> 物流單,string resource)
        {
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
            var client = new RestClient(Properties.Settings.Default.Url達康);
            // Each label becomes "物流單號:門市:代收金額" and the labels are joined by commas, so two labels
            // give "X1:S:100,X2:T:0". 門市 is an enum, so its member name is what gets concatenated.
            var request = new RestRequest(resource + "?FormData="+String.Join(",", 物流單.Select(a=>a.物流單號 +":"+a.門市+":"+a.代收金額)));
            request.Method = Method.GET;
            var responseContent = Encoding.UTF8.GetString(client.DownloadData(request));


            var html = Resources.達康;
            return Encoding.UTF8.GetBytes(html.Replace("{{body}}", responseContent));
        }


        /// <summary>
        /// This returns the A6 JPG bytes rendered from the HTML that 列印達康出貨單 builds.
        /// </summary>
        public static byte[] 產生達康出貨單圖片(List<達康物流單> 物流單, string resource)
        {
            return Helper.HTMLtoJPG(列印達康出貨單(物流單, resource), PageSize.A6);
        }

        /// <summary>
        /// This overload renders the same A6 JPG but hands outputPath to Helper instead of
        /// returning the bytes.
        /// </summary>
        public static void 產生達康出貨單圖片(List<達康物流單> 物流單, string resource, string outputPath)
        {
            Helper.HTMLtoJPG(列印達康出貨單(物流單, resource), PageSize.A6, outputPath);
        }
        
        public static byte[] 列印EZSHIP出貨單(string 物流單)
        {
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
            var client = new RestClient(Properties.Settings.Default.UrlEZSHIP);
            // A single tracking number goes in the sn_id query string, so each call produces one
            // label.
            var request = new RestRequest("sender/Html/fastmanual_html_barcode.jsp?sn_id=" + 物流單);
            request.Method = Method.GET;
            var responseContent = Encoding.UTF8.GetString(client.DownloadData(request));


            string html = Resources.EZSHIP;
            return Encoding.UTF8.GetBytes(html.Replace("{{body}}", responseContent));
        }

        public static byte[] 產生EZSHIP出貨單圖片(string 物流單)
        {
            // The EZSHIP page is rendered to an A6 JPG.
            return Helper.HTMLtoJPG(列印EZSHIP出貨單(物流單), PageSize.A6);
        }

        public static byte[] 產生EZSHIP出貨單PDF(string 物流單)
        {
            // The EZSHIP page is rendered to an A6 PDF.
            return Helper.HTMLtoPDF(列印EZSHIP出貨單(物流單), PageSize.A6);
        }

        /// <summary>
        /// Only A4 and A6 select a template in 列印HTML and 列印PDF.
        /// </summary>
        public enum 紙張尺寸
        {
            A4,
            A6,
            A5,
            A4A5,
            A4直印,
            A6直印,
            大,
            小,
            由小到大A5,
            強制A4
        }


        /// <summary>
        /// Every file is read fully into memory in list order before the in-memory overload runs,
        /// so a missing path throws before any HTML is built.
        /// </summary>
        public static byte[] 列印HTML(List<string> sourcePath, PrintTools.Core.紙張尺寸 size)
        {
            var images = new List<byte[]>();
            foreach (var item in sourcePath)
            {
                images.Add(File.ReadAllBytes(item));
            }

            return 列印HTML(images, size);
        }

        public static byte[] 列印HTML(List<byte[]> images, PrintTools.Core.紙張尺寸 size)
        {
            var template = String.Empty;
            switch (size)
            {
                case PrintTools.Core.紙張尺寸.A4:
                    template = Resources.A4;
                    break;
                case PrintTools.Core.紙張尺寸.A6:
                    template = Resources.A6;
                    break;
                // Any other size leaves the template empty, so Replace yields an empty string and
                // the method returns zero bytes.
                default:
                    break;
            }
            
            var content = String.Empty;
            foreach (var image in images)
            {
                // Each image is labelled image/jpeg in its data URI whatever its real format, and
                // the images are wrapped in container divs in input order.
                content += "<div class='container'><img src='data:image/jpeg;base64, " + Convert.ToBase64String(image) + "' /></div>";
            }
            return Encoding.UTF8.GetBytes(template.Replace("{{body}}", content));
        }


        public static byte[] 列印PDF(List<string> sourcePath, PrintTools.Core.紙張尺寸 size)
        {
            var images = new List<byte[]>();
            foreach (var item in sourcePath)
            {
                images.Add(File.ReadAllBytes(item));
            }

            return 列印PDF(images, size);
        }

        public static byte[] 列印PDF(List<byte[]> images, PrintTools.Core.紙張尺寸 size)
        {
            var template = String.Empty;
            // The width and height stay 0 for sizes other than A4 and A6, and those zeros,
            // together with an empty template, are passed to HTMLtoPDF.
            float width = 0;
            float height = 0;
            switch (size)
            {
                case PrintTools.Core.紙張尺寸.A4:
                    template = Resources.A4;
                    width = PageSize.A4.Width;
                    height = PageSize.A4.Height;
                    break;
                case PrintTools.Core.紙張尺寸.A6:
                    template = Resources.A6;
                    width = PageSize.A6.Width;
                    height = PageSize.A6.Height;
                    break;
                default:
                    break;
            }

            var content = String.Empty;
            foreach (var image in images)
            {
                content += "<div class='container'><img src='data:image/jpeg;base64, " + Convert.ToBase64String(image) + "' width='100%'100209756 /></div>";
            }
            // The page dimensions come from Aspose PageSize, so the PDF matches the template
            // chosen above.
            return Helper.HTMLtoPDF(Encoding.UTF8.GetBytes(template.Replace("{{body}}", content)),width,height);
        }




        /// <summary>
        /// The files are read whole and in order, then the merge and the use of size are left to
        /// Helper.CombinePDF.
        /// </summary>
        public static byte[] 組合PDF(List<String> sourcePath, PrintTools.Core.紙張尺寸 size)
        {
            var pdf = new List<byte[]>();
            foreach (var item in sourcePath)
            {
                pdf.Add(File.ReadAllBytes(item));
            }

            return Helper.CombinePDF(pdf, size);
        }
    }


    /// <summary>
    /// Each instance is one label in the FormData of 列印達康出貨單. 代收金額 is an int, so it is written
    /// without decimals.
    /// </summary>
    public class 達康物流單
    {
        public string 物流單號 { get; set; }
        public int 代收金額 { get; set; }
        public 達康門市Enum 門市 { get; set; }
    }
}
