/*
 * Builds shipping documents as byte arrays or files. OrderV2 and Order lay out a detail sheet with
 * Aspose.Pdf, using ZXing to draw a Code 128 barcode and a QR code as images. Official fetches
 * label pages or images from three web services whose base URLs come from settings, and converts
 * them through Helper. Callers fill the public properties of an OrderV2 or Order first, then call
 * a 產生出貨明細單 overload. Each file-writing overload builds the bytes in memory and writes them to the
 * given path.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using System.Data;
using System.Drawing;
using System.Drawing.Imaging;
using ZXing;
using System.IO;
using Aspose.Pdf;
using Aspose.Pdf.Text;
using System.Net;
using System.Drawing.Printing;
using static PrintTools.OrderV2;
using TuesPechkin;
using RestSharp;
using System.Text.RegularExpressions;

namespace PrintTools
{
    /// <summary>
    /// Describes one detail sheet laid out from a DataTable body. header, header.items, body,
    /// footer and pageFooter must all be set before 產生出貨明細單 runs, because each is read without a
    /// null check.
    /// </summary>
    public class OrderV2
    {
        /// <summary>
        /// Top block of the sheet: the title and the optional barcode share the first row, and each
        /// string in items becomes its own line below them.
        /// </summary>
        public class Header
        {
            public string title { get; set; }
            public string barcode { get; set; }
            public List<string> items { get; set; }
        }
        /// <summary>
        /// 資料表(表格)欄位
        /// </summary>
        public DataTable body { get; set; }
        public class DataValue
        {
            public string text { get; set; }
            public string quantity { get; set; }
            public string value { get; set; }
            public DataValue(string text, string value, string quantity = null)
            {
                this.text = text;
                this.value = value;
                this.quantity = quantity;
            }
        }
        /// <summary>
        /// One footer line with its own weight and size; the FontSize value is used directly as the
        /// point size.
        /// </summary>
        public class DataString
        {
            public string text { get; set; }
            public bool bold { get; set; } = false;
            public FontSize fontSize { get; set; } = FontSize.f10;
            public DataString(string text, bool bold = false, FontSize fontSize = FontSize.f10)
            {
                this.text = text;
                this.bold = bold;
                this.fontSize = fontSize;
            }
        }
        /// <summary>
        /// Bottom table content: text on the left and, when qrcode is non-empty, a QR code image of
        /// that string on the right.
        /// </summary>
        public class PageFooter
        {
            public string text { get; set; }
            public string qrcode { get; set; }
        }
        public Header header { get; set; }
        public List<DataString> footer { get; set; }
        public PageFooter pageFooter { get; set; }
        /// <summary>
        /// Lays the sheet out on one added page and returns the saved PDF bytes. Each FontSize
        /// argument is cast straight to points, so f14 gives a 14-point title.
        /// </summary>
        public byte[] 產生出貨明細單(PageSize size, FontSize titleFontSize = FontSize.f14, FontSize headerFontSize = FontSize.f10, FontSize bodyFontSize = FontSize.f9, FontSize footerFontSize = FontSize.f9, FontSize pageFooterFontSize = FontSize.f9, bool barcodeWithNo = true)
        {
            try
            {
                float paperMargin = 10;
                // Every text element below uses this font, loaded from a fixed Windows font path,
                // so the machine running this must have that file.
                Aspose.Pdf.Text.Font NotoSansTC = FontRepository.OpenFont(@"C:\Windows\Fonts\KAIU.TTF");
                using (Document document = new Document())
                {
                    using (var ms = new MemoryStream())
                    {
                        // The page takes the caller's PageSize with a 10-point margin on all four
                        // sides; the default text state applies the loaded font to any text that
                        // sets no font of its own.
                        document.PageInfo = new PageInfo
                        {
                            Width = size.Width,
                            Height = size.Height,
                            Margin = new MarginInfo(paperMargin, paperMargin, paperMargin, paperMargin),
                            DefaultTextState = new Aspose.Pdf.Text.TextState
                            {
                                Font = NotoSansTC
                            }
                        };
                        var page = document.Pages.Add();
                        // Header table: the title takes the left 60% and the barcode, if any, the
                        // right 40%.
                        Table table = new Table
                        {
                            ColumnWidths = "60% 40%"
                        };
                        #region 表頭
                        // The bottom margin equals the title size, so an f14 title leaves 14
                        // points of space under it.
                        var title = new TextFragment(header.title)
                        {
                            HorizontalAlignment = HorizontalAlignment.Center,
                            TextState = { FontSize = (float)titleFontSize, Font = NotoSansTC },
                            Margin = new MarginInfo { Bottom = (float)titleFontSize },
                        };
                        var headerRow = table.Rows.Add();
                        headerRow.Cells.Add().Paragraphs.Add(title);
                        if (!string.IsNullOrEmpty(header.barcode))
                        {
                            // The barcode image is 80% of the page width in pixels and 20 high, so
                            // a 300-point page gives 240 by 20. PureBarcode leaves the readable
                            // digits out of the image, which is why barcodeWithNo adds them as
                            // separate 9-point text.
                            var width = (int)(size.Width * 0.8);
                            var height = 20;
                            var barcodeWriter = new BarcodeWriter()
                            {
                                Format = BarcodeFormat.CODE_128,
                                Options = { Height = height, Width = width, Margin = 0, PureBarcode = true }
                            };
                            MemoryStream barcode_ms = new MemoryStream();
                            // The barcode bitmap is encoded as JPEG into memory, and that stream
                            // becomes the Aspose image source.
                            barcodeWriter.Write(header.barcode).Save(barcode_ms, ImageFormat.Jpeg);
                            var barcodeImage = new Aspose.Pdf.Image()
                            {
                                ImageStream = barcode_ms,
                                Margin = new MarginInfo { Bottom = 2 },
                                HorizontalAlignment = HorizontalAlignment.Center
                            };
                            var cell = headerRow.Cells.Add();
                            cell.Alignment = HorizontalAlignment.Center;
                            cell.Paragraphs.Add(barcodeImage);
                            if (barcodeWithNo)
                            {
                                var barcodeText = new TextFragment(header.barcode)
                                {
                                    TextState = { FontSize = 9 },
                                };
                                cell.Paragraphs.Add(barcodeText);
                            }
                        }
                        // The header table is added before the item lines, so the items appear
                        // under the title and barcode row.
                        page.Paragraphs.Add(table);
                        // Each header string is a separate paragraph. Its bottom margin is half
                        // the header size; the int cast comes before the division by 2f, so f10
                        // gives 5 and f9 gives 4.5.
                        foreach (var h in header.items)
                        {
                            var headerText = new TextFragment(h)
                            {
                                Margin = new MarginInfo { Bottom = (int)headerFontSize / 2f },
                                TextState = { Font = NotoSansTC }
                            };
                            page.Paragraphs.Add(headerText);
                        }
                        #endregion
                        #region 表格
                        Table bodyTable = new Table();
                        var state = new Aspose.Pdf.Text.TextState
                        {
                            FontSize = (float)bodyFontSize,
                            Font = NotoSansTC
                        };
                        bodyTable.Border = new BorderInfo(BorderSide.All, 0.5f, Aspose.Pdf.Color.Black);
                        bodyTable.RepeatingColumnsCount = body.Columns.Count;
                        bodyTable.DefaultCellBorder = new BorderInfo(BorderSide.All, 0.5f, Aspose.Pdf.Color.Black);
                        bodyTable.DefaultCellTextState = state;
                        bodyTable.DefaultCellPadding = new MarginInfo(3, 1, 3, 1);
                        // The first column gets 40% and the others share 60% by integer division.
                        // For example, 4 columns give 40% 20% 20% 20%, and 8 columns give 8% each
                        // for a 96% total. A single column never reaches the division.
                        string columnWidths = string.Empty;
                        for (int i = 0; i < body.Columns.Count; i++)
                        {
                            if (i == 0)
                            {
                                columnWidths += $"40% ";
                            }
                            else
                            {
                                columnWidths += $"{60 / (body.Columns.Count - 1)}% ";
                            }
                        }
                        bodyTable.ColumnWidths = columnWidths;
                        // Imports the DataTable with its column names as the first row, starting
                        // at row 0 and column 0, so the table header text is whatever the column
                        // names are.
                        bodyTable.ImportDataTable(body, true, 0, 0);
                        // The space under the table equals the body font size before the footer
                        // lines start.
                        bodyTable.Margin.Bottom = ((float)bodyFontSize);
                        bodyTable.DefaultColumnWidth = "20%";
                        page.Paragraphs.Add(bodyTable);
                        // Each footer line takes its size and bold flag from its DataString, while
                        // the spacing under it comes from footerFontSize.
                        foreach (var f in footer)
                        {
                            var footerText = new TextFragment(f.text)
                            {
                                Margin = new MarginInfo { Bottom = (int)footerFontSize / 2f },
                                TextState = { Font = NotoSansTC, FontSize = (float)f.fontSize, FontStyle = f.bold ? Aspose.Pdf.Text.FontStyles.Bold : Aspose.Pdf.Text.FontStyles.Regular }
                            };
                            page.Paragraphs.Add(footerText);
                        }
                        #endregion
                        // Page footer table: text in the left 70% and an optional QR code in the
                        // right 30%. It sits footerFontSize points below the content above it.
                        Table footerTable = new Table()
                        {
                            ColumnWidths = "70% 30%",
                            Margin = new MarginInfo { Top = (int)footerFontSize },
                            DefaultCellPadding = new MarginInfo(5, 5, 5, 5)
                        };
                        // The page footer size serves as both the font size and the top margin of
                        // this text.
                        var textFooter = new TextFragment(pageFooter.text)
                        {
                            TextState = { FontSize = (int)pageFooterFontSize, Font = NotoSansTC},
                            Margin = new MarginInfo { Top = (float)pageFooterFontSize }
                        };
                        var footerRow = footerTable.Rows.Add();
                        footerRow.Cells.Add().Paragraphs.Add(textFooter);
                        if (!string.IsNullOrEmpty(pageFooter.qrcode))
                        {
                            // The QR code is 70 by 70 pixels with no quiet zone. It uses UTF-8 so
                            // non-ASCII text encodes, and the lowest error correction level.
                            var barcodeWriter = new BarcodeWriter()
                            {
                                Format = BarcodeFormat.QR_CODE,
                                Options = new ZXing.QrCode.QrCodeEncodingOptions()
                                {
                                    Height = 70, Width = 70, CharacterSet = "UTF-8", PureBarcode = true, Margin = 0, ErrorCorrection = ZXing.QrCode.Internal.ErrorCorrectionLevel.L
                                }
                            };
                            MemoryStream barcode_ms = new MemoryStream();
                            barcodeWriter.Write(pageFooter.qrcode).Save(barcode_ms, ImageFormat.Jpeg);
                            var barcodeImage = new Aspose.Pdf.Image()
                            {
                                ImageStream = barcode_ms
                            };
                            var cell = footerRow.Cells.Add();
                            cell.Alignment = HorizontalAlignment.Center;
                            cell.Paragraphs.Add(barcodeImage);
                        }
                        page.Paragraphs.Add(footerTable);
                        // ToArray copies the saved PDF out of the stream, so the returned bytes
                        // stay valid after both usings dispose the stream and the document.
                        document.Save(ms);
                        return ms.ToArray();
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// FileMode.Create creates the file or truncates an existing one before the PDF is built.
        /// If the build throws, an empty file is left at outputPath.
        /// </summary>
        public void 產生出貨明細單(PageSize size, string outputPath, FontSize titleFontSize = FontSize.f14, FontSize headerFontSize = FontSize.f10, FontSize bodyFontSize = FontSize.f9, FontSize footerFontSize = FontSize.f9, FontSize pageFooterFontSize = FontSize.f9, bool barcodeWithNo = true)
        {
            using (FileStream fs = new FileStream(outputPath, FileMode.Create))
            {
                byte[] pdf = 產生出貨明細單(size, titleFontSize, headerFontSize, bodyFontSize, footerFontSize, pageFooterFontSize, barcodeWithNo);
                fs.Write(pdf, 0, pdf.Length);
                fs.Close();
            }
        }
        /// <summary>
        /// Member values equal the point sizes, and the layout code relies on this when it casts
        /// them to float or int.
        /// </summary>
        public enum FontSize
        {
            f9 = 9,
            f10 = 10,
            f12 = 12,
            f14 = 14
        }
    }
    /// <summary>
    /// Layout in which body is a list of row groups, each drawn as its own three-column table, and
    /// footer lines are plain strings. The methods are static and take the order as a parameter.
    /// </summary>
    public class Order
    {
        public class Header
        {
            public string title { get; set; }
            public string barcode { get; set; }
            public List<string> items { get; set; }
        }
        public class DataValue
        {
            public string text { get; set; }
            public string quantity { get; set; }
            public string value { get; set; }
            public DataValue(string text, string value, string quantity = null)
            {
                this.text = text;
                this.value = value;
                this.quantity = quantity;
            }
        }
        public Header header { get; set; }
        public List<List<DataValue>> body { get; set; }
        public List<string> footer { get; set; }
        /// <summary>
        /// Renders the order to PDF bytes on one added page with fixed sizes: a 12-point title and
        /// a 10-point page margin, which is also subtracted twice in the column-width math below.
        /// </summary>
        public static byte[] 產生出貨明細單(Order o, PageSize size)
        {
            try
            {
                float paperMargin = 10;
                float headerFontSize = 12;
                float fontSize = 10;
                Aspose.Pdf.Text.Font NotoSansTC = FontRepository.OpenFont(@"C:\Windows\Fonts\KAIU.TTF");
                using (Document document = new Document())
                {
                    using (var ms = new MemoryStream())
                    {
                        document.PageInfo = new PageInfo
                        {
                            Width = size.Width,
                            Height = size.Height,
                            Margin = new MarginInfo(fontSize, fontSize, fontSize, fontSize),
                            DefaultTextState = new Aspose.Pdf.Text.TextState
                            {
                                Font = NotoSansTC
                            }
                        };
                        var page = document.Pages.Add();
                        #region 表頭
                        var title = new TextFragment(o.header.title)
                        {
                            HorizontalAlignment = HorizontalAlignment.Center,
                            TextState = { FontSize = headerFontSize, Font = NotoSansTC },
                            Margin = new MarginInfo { Bottom = headerFontSize }
                        };
                        page.Paragraphs.Add(title);
                        // Here the barcode is stacked under the title at 60% of the page width,
                        // 180 pixels on a 300-point page. No number is printed beneath it.
                        if (!string.IsNullOrEmpty(o.header.barcode))
                        {
                            var width = (int)(size.Width * 0.6);
                            var height = 20;
                            var barcodeWriter = new BarcodeWriter()
                            {
                                Format = BarcodeFormat.CODE_128,
                                Options = { Height = height, Width = width, Margin = 0, PureBarcode = true }
                            };
                            MemoryStream barcode_ms = new MemoryStream();
                            barcodeWriter.Write(o.header.barcode).Save(barcode_ms, ImageFormat.Jpeg);
                            var barcodeImage = new Aspose.Pdf.Image()
                            {
                                ImageStream = barcode_ms,
                                Margin = new MarginInfo { Bottom = paperMargin },
                                HorizontalAlignment = HorizontalAlignment.Center
                            };
                            page.Paragraphs.Add(barcodeImage);
                        }
                        // Each header line, and each footer line further down, is followed by half
                        // the 10-point paper margin, which is 5 points.
                        foreach (var h in o.header.items)
                        {
                            var headerText = new TextFragment(h)
                            {
                                Margin = new MarginInfo { Bottom = paperMargin / 2 },
                                TextState = { Font = NotoSansTC }
                            };
                            page.Paragraphs.Add(headerText);
                        }
                        #endregion
                        #region 表格
                        // Each inner list becomes a separate table with only a top rule, so a line
                        // divides each group from the one before.
                        foreach (var b in o.body)
                        {
                            Table table = new Table();
                            table.Border = new BorderInfo(BorderSide.Top, 0.5f, Aspose.Pdf.Color.Black);
                            table.DefaultCellPadding = new MarginInfo(3, 3, 3, 3);
                            // These widths are absolute points, not percentages: the page width
                            // minus two 10-point margins, split 4:1:1. A 300-point page gives
                            // about 186.67, 46.67 and 46.67.
                            table.ColumnWidths = $"{(size.Width - fontSize * 2) / 6 * 4} {(size.Width - fontSize * 2) / 6 * 1} {(size.Width - fontSize * 2) / 6 * 1}";
                            foreach (var item in b)
                            {
                                var row = table.Rows.Add();
                                // A null text, quantity or value is written as an empty cell, so
                                // every row keeps three columns; quantity and value are
                                // right-aligned.
                                row.Cells.Add(item.text ?? "", new Aspose.Pdf.Text.TextState { Font = NotoSansTC });
                                row.Cells.Add(item.quantity ?? "", new Aspose.Pdf.Text.TextState { HorizontalAlignment = HorizontalAlignment.Right, Font = NotoSansTC });
                                row.Cells.Add(item.value ?? "", new Aspose.Pdf.Text.TextState { HorizontalAlignment = HorizontalAlignment.Right, Font = NotoSansTC });
                            }
                            page.Paragraphs.Add(table);
                        }
                        foreach (var f in o.footer)
                        {
                            var footerText = new TextFragment(f)
                            {
                                Margin = new MarginInfo { Bottom = paperMargin / 2 },
                                TextState = { Font = NotoSansTC }
                            };
                            page.Paragraphs.Add(footerText);
                        }
                        #endregion
                        document.Save(ms);
                        return ms.ToArray();
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Like the OrderV2 file overload, FileMode.Create overwrites any existing file at
        /// outputPath.
        /// </summary>
        public static void 產生出貨明細單(Order o, PageSize size, string outputPath)
        {
            using (FileStream fs = new FileStream(outputPath, FileMode.Create))
            {
                byte[] pdf = 產生出貨明細單(o, size);
                fs.Write(pdf, 0, pdf.Length);
                fs.Close();
            }
        }
    }
    /// <summary>
    /// Fetches shipping labels for a tracking number from the services at Url711, UrlFamiPort and
    /// UrlHiLife in settings. The results come back as HTML, image, PDF or JPEG bytes, or are
    /// written to a file.
    /// </summary>
    public class Official
    {
        /// <summary>
        /// Posts the number as PinCodeNumber with a Referer pointing at the service's own C2C page.
        /// The response body is inserted into the New711 HTML template and returned as UTF-8 bytes.
        /// </summary>
        public static byte[] 列印711出貨單(string 物流單號)
        {
            try
            {
                // This assignment replaces the enabled protocol set for the whole process with TLS
                // 1.2 alone, not just for this request.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
                var client = new RestClient(Properties.Settings.Default.Url711);
                var request = new RestRequest("C2C/C2CWeb/PrintC2CPinCode.aspx");
                request.Method = Method.POST;
                request.AddHeader("Referer", Properties.Settings.Default.Url711 + "C2C/C2CWeb/C2C.aspx");
                client.FollowRedirects = true;
                request.AddParameter("PinCodeNumber", 物流單號);
                string html = Encoding.UTF8.GetString(client.DownloadData(request));
                // Each double-quoted src in the reply is rewritten as a single-quoted URL under
                // the service's C2C/C2CWeb/ folder, so images still load after the HTML leaves
                // that site. For example, src="img/a.png" becomes
                // src='<Url711>C2C/C2CWeb/img/a.png'.
                string patten = @"src\s*=\s*""(.+?)""";
                string result = Regex.Replace(html, patten, (m) =>
                {
                    return $"src='{Properties.Settings.Default.Url711}C2C/C2CWeb/{m.Groups[1].Value}'";
                });
                // Every {{body}} placeholder in the template receives the rewritten page.
                var template = global::PrintTools.Properties.Resources.New711;
                return Encoding.UTF8.GetBytes(template.Replace("{{body}}", result));
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// The JPG and PDF variants all fetch the HTML first and pass it to Helper with an A6 size.
        /// The PDF variants use HTMLtoPDFPechkin with PaperKind.A6.
        /// </summary>
        public static byte[] 產生711出貨單JPG(string 物流單號)
        {
            return Helper.HTMLtoJPG(列印711出貨單(物流單號), PageSize.A6);
        }
        public static void 產生711出貨單JPG(string 物流單號, string outputPath)
        {
            Helper.HTMLtoJPG(列印711出貨單(物流單號), PageSize.A6, outputPath);
        }
        public static byte[] 產生711出貨單PDF(string 物流單號)
        {
            return Helper.HTMLtoPDFPechkin(列印711出貨單(物流單號), PaperKind.A6);
        }
        public static void 產生711出貨單PDF(string 物流單號, string outputPath)
        {
            Helper.HTMLtoPDFPechkin(列印711出貨單(物流單號), PaperKind.A6, outputPath);
        }
        /// <summary>
        /// Posts the number, then finds the first case-insensitive name of the form word.word.gif
        /// in the reply and downloads that image from the service's IMGURL/RPT/tmp/temp/ folder.
        /// Any exception is swallowed and null is returned.
        /// </summary>
        public static byte[] 列印全家出貨單(string 物流單號)
        {
            try
            {
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
                
                var client = new RestClient(Properties.Settings.Default.UrlFamiPort);
                var request = new RestRequest("FMEDCFPweb/QRY/SY_PRINT_BE2.aspx");
                request.Method = Method.POST;
                client.FollowRedirects = true;
                // The number is zero-padded on the left to 13 characters, so 12345 is sent as
                // 0000000012345; a number of 13 or more characters is sent unchanged.
                request.AddParameter("hidEC_ORDER_NO", 物流單號.PadLeft(13, '0'));
                string html = Encoding.UTF8.GetString(client.DownloadData(request));
                string pattern = @"\w+\.\w+\.gif";
                RegexOptions options = RegexOptions.IgnoreCase;
                Match m = Regex.Match(html, pattern, options);
                using (WebClient w = new WebClient())
                {
                    return w.DownloadData($"{Properties.Settings.Default.UrlFamiPort}IMGURL/RPT/tmp/temp/{m.Value}");
                }
            }
            catch (Exception)
            {
                return null;
            }
        }
        /// <summary>
        /// Fetches each number in list order and embeds each image as a base64 GIF data URI in the
        /// {{body}} of the 全家 template. A null from a failed fetch reaches Convert.ToBase64String,
        /// which throws ArgumentNullException.
        /// </summary>
        public static byte[] 列印全家出貨單(List<string> 出貨單號)
        {
            List<byte[]> barcodes = new List<byte[]>();
            foreach (var 物流單號 in 出貨單號)
            {
                barcodes.Add(列印全家出貨單(物流單號));
            }
            var template = global::PrintTools.Properties.Resources.全家;
            string img = string.Empty;
            foreach (var b in barcodes)
            {
                img += $"<img src='data:image/gif;base64, {Convert.ToBase64String(b)}' />";
            }
            return Encoding.UTF8.GetBytes(template.Replace("{{body}}", img));
        }
        /// <summary>
        /// Returns the downloaded image bytes with no format conversion, or null if the fetch
        /// failed.
        /// </summary>
        public static byte[] 產生全家出貨單JPG(string 物流單號)
        {
            return 列印全家出貨單(物流單號);
        }
        /// <summary>
        /// Writes the downloaded bytes as they are. A null from a failed fetch throws when its
        /// Length is read, and by then the file has already been created.
        /// </summary>
        public static void 產生全家出貨單JPG(string 物流單號, string outputPath)
        {
            using (FileStream fs = new FileStream(outputPath, FileMode.Create))
            {
                byte[] jpg = 列印全家出貨單(物流單號);
                fs.Write(jpg, 0, jpg.Length);
                fs.Close();
            }
        }
        /// <summary>
        /// Wraps the single number in a one-item list so the label goes through the HTML template
        /// and then Helper.HTMLtoPDF at A6.
        /// </summary>
        public static byte[] 產生全家出貨單PDF(string 物流單號)
        {
            return Helper.HTMLtoPDF(列印全家出貨單(new List<string>() { 物流單號 }), PageSize.A6);
        }
        public static void 產生全家出貨單PDF(string 物流單號, string outputPath)
        {
            Helper.HTMLtoPDF(列印全家出貨單(new List<string>() { 物流單號 }), PageSize.A6, outputPath);
        }

        /// <summary>
        /// Sends PARENTID, ESHOPID and ORDERNO as parameters of a GET to APIUrl under UrlHiLife and
        /// returns the raw response bytes, which the file overloads treat as a PDF. No exception is
        /// caught here.
        /// </summary>
        public static byte[] 產生萊爾富出貨單PDF(string 物流單號, string PARENTID = "012", string ESHOPID = "902", string APIUrl = "ec_tagPrn_C2C.aspx")
        {
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
            var client = new RestClient(Properties.Settings.Default.UrlHiLife);
            var request = new RestRequest(APIUrl);
            request.Method = Method.GET;
            client.FollowRedirects = true;
            request.AddParameter("PARENTID", PARENTID);
            request.AddParameter("ESHOPID", ESHOPID);
            request.AddParameter("ORDERNO", 物流單號);
            return client.DownloadData(request);
        }
        /// <summary>
        /// The fetched PDF goes through Helper.CutPDF with PageSize.A6 and then Helper.PDFtoJPG,
        /// and only the JPEG result is written.
        /// </summary>
        public static void 產生萊爾富出貨單JPG(string 物流單號, string outputPath, string PARENTID="012", string ESHOPID = "902", string APIUrl = "ec_tagPrn_C2C.aspx")
        {
            using (FileStream fs = new FileStream(outputPath, FileMode.Create))
            {
                byte[] pdf = 產生萊爾富出貨單PDF(物流單號, PARENTID, ESHOPID, APIUrl);
                byte[] jpg = Helper.PDFtoJPG(Helper.CutPDF(pdf, PageSize.A6));
                fs.Write(jpg, 0, jpg.Length);
                fs.Close();
            }
        }
        /// <summary>
        /// Writes the Helper.CutPDF result for A6 rather than the raw download, with the same
        /// PARENTID, ESHOPID and APIUrl defaults as the fetch method.
        /// </summary>
        public static void 產生萊爾富出貨單PDF(string 物流單號, string outputPath, string PARENTID = "012", string ESHOPID = "902", string APIUrl = "ec_tagPrn_C2C.aspx")
        {
            using (FileStream fs = new FileStream(outputPath, FileMode.Create))
            {
                byte[] pdf = 產生萊爾富出貨單PDF(物流單號, PARENTID, ESHOPID, APIUrl);
                byte[] pdfFit = Helper.CutPDF(pdf, PageSize.A6);
                fs.Write(pdfFit, 0, pdfFit.Length);
                fs.Close();
            }
        }
    }
}
