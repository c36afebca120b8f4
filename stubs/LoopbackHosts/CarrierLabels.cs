// Stand-in for the carriers' label sites (7-11, FamilyMart, Hi-Life, 達康, EZSHIP; servers not to be had):
// each page answers with a label for the shipment numbers it is sent, in the form PrintTools reads.
using System.Collections.Specialized;
using System.Drawing.Imaging;
using System.Linq;
using System.Net;

namespace LoopbackHosts
{
    public class CarrierLabels : LoopbackServer
    {
        protected override (int, string, byte[]) Handle(HttpListenerRequest request, NameValueCollection form, byte[] body)
        {
            string path = request.Url.AbsolutePath;
            string Label(string number) => $"<div class='label'><img src=\"barcode.ashx?code={WebUtility.HtmlEncode(number)}\" /><p>{WebUtility.HtmlEncode(number)}</p></div>";
            switch (path.Split('/').Last())
            {
                case "MultiplePrintC2CPinCode.aspx": return Text(200, "text/html", string.Concat(form["PinCodes"].Split(',').Select(Label)));
                case "PrintC2CPinCode.aspx": return Text(200, "text/html", Label(form["PinCodeNumber"]));
                case "SY_PRINT_BE2.aspx": return Text(200, "text/html", $"<img src='../../IMGURL/RPT/tmp/temp/{form["hidEC_ORDER_NO"]}.label.gif' />");
                case "printer_B2C_batch.aspx":
                    return Text(200, "text/html", string.Concat(form["FormData"].Split(',').Select(s => s.Split(':')).Select(f => Label(f[0]) + $"<p>{f[1]} {f[2]}</p>")));
                case "fastmanual_html_barcode.jsp": return Text(200, "text/html", Label(form["sn_id"]));
                case "ec_tagPrn_C2C.aspx":
                case "ec_ordersprn_C2C.aspx": return (200, "application/pdf", Pdf(form["ORDERNO"], form["PARENTID"] + " " + form["ESHOPID"]));
            }
            if (path.Contains("/IMGURL/RPT/tmp/temp/") && path.EndsWith(".label.gif")) return (200, "image/gif", Picture(ImageFormat.Gif, path.Split('/').Last().Split('.')[0]));
            return Text(404, "text/plain", "not found");
        }
    }
}
