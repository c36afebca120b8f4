/*
 * Covers PrintTools label layout and rendering, with every carrier URL pointed at one local
 * CarrierLabels host. The tests build small A6 PDFs from HTML and combine them onto larger sheets.
 * They turn PDFs into JPGs and fetch each carrier's labels, then check the output by page count,
 * page size or pixel size after reopening it with PdfSharp or System.Drawing.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using Aspose.Pdf;
using LoopbackHosts;
using PdfSharp.Pdf.IO;
using PrintTools;
using Xunit;

public class PrintToolsTests : IDisposable
{
    /// <summary>
    /// One host per test instance, disposed after each test.
    /// </summary>
    private readonly CarrierLabels _carriers = new CarrierLabels();

    public PrintToolsTests()
    {
        var settings = PrintTools.Properties.Settings.Default;
        // All five carrier URL settings share the host, so any label fetch hits it.
        foreach (var name in new[] { "Url711", "UrlFamiPort", "UrlHiLife", "Url達康", "UrlEZSHIP" }) settings[name] = _carriers.Url;
    }

    public void Dispose() => _carriers.Dispose();

    /// <summary>
    /// Opens the bytes in Import mode, enough to count pages and read their sizes.
    /// </summary>
    private static PdfSharp.Pdf.PdfDocument Read(byte[] pdf) => PdfReader.Open(new MemoryStream(pdf), PdfDocumentOpenMode.Import);

    /// <summary>
    /// 組合PDF takes file paths, so each PDF is written to a temporary file first.
    /// </summary>
    private static string Save(byte[] pdf)
    {
        string path = Path.GetTempFileName();
        File.WriteAllBytes(path, pdf);
        return path;
    }

    [Fact]
    public void CombinePdf_PutsFourLabelsOnEachA4SheetAndTwoOnEachA5()
    {
        var labels = Enumerable.Range(0, 5).Select(i => Save(Helper.HTMLtoPDF(Encoding.UTF8.GetBytes($"<p>label {i}</p>"), PageSize.A6))).ToList();
        // Five A6 labels at four per A4 sheet need 2 pages (4 + 1).
        var a4 = Read(Core.組合PDF(labels, Core.紙張尺寸.A4));
        Assert.Equal(2, a4.PageCount);
        // 842 points is the height of an A4 page.
        Assert.Equal(842, a4.Pages[0].Height.Point, 0);
        // At two per A5 sheet, five labels need 3 pages (2 + 2 + 1); portrait A6 puts one on each
        // page, giving 5.
        Assert.Equal(3, Read(Core.組合PDF(labels, Core.紙張尺寸.A5)).PageCount);
        Assert.Equal(5, Read(Core.組合PDF(labels, Core.紙張尺寸.A6直印)).PageCount);
    }

    [Fact]
    public void PdfToJpg_KeepsTheWholeA6PageAt300Dpi()
    {
        byte[] pdf = Helper.HTMLtoPDF(Encoding.UTF8.GetBytes("<p>label</p>"), PageSize.A6);
        using (var image = new Bitmap(new MemoryStream(Helper.PDFtoJPG(pdf, PageSize.A6))))
        {
            // A6 is 105 × 148 mm; at 300 dpi that is 105 / 25.4 × 300 ≈ 1240 px wide and 148 /
            // 25.4 × 300 ≈ 1748 px high.
            Assert.Equal(1240, image.Width);
            Assert.Equal(1748, image.Height);
        }
    }

    [Fact]
    public void SevenElevenLabels_AreFetchedWithImagesPointedAtTheSite()
    {
        string html = Encoding.UTF8.GetString(Core.列印711出貨單(new List<string> { "A1", "A2" }, "shop", "pw"));
        Assert.Contains("A2", html);
        // Image links in the fetched HTML must be absolute, built from the configured site URL
        // plus the barcode handler and the order code.
        Assert.Contains($"src='{_carriers.Url}C2C/C2CWeb/barcode.ashx?code=A1'", html);
        Assert.Equal(1, Read(Official.產生711出貨單PDF("09119990000")).PageCount);
    }

    [Fact]
    public void FamilyMartLabel_IsFetchedAsImageAndMadeIntoPdf()
    {
        using (var gif = new Bitmap(new MemoryStream(Official.產生全家出貨單JPG("12345")))) Assert.True(gif.Width > 0);
        Assert.Equal(1, Read(Official.產生全家出貨單PDF("12345")).PageCount);
    }

    [Fact]
    public void HiLifeLabel_IsCutToA6AndRendered()
    {
        string pdf = Path.GetTempFileName(), jpg = Path.GetTempFileName();
        Official.產生萊爾富出貨單PDF("H1", pdf, "012", "902", "ec_tagPrn_C2C.aspx");
        // 419.53 points is 148 mm (148 / 25.4 × 72), the A6 height, so the label has been cut to
        // A6.
        Assert.Equal(419.53, Read(File.ReadAllBytes(pdf)).Pages[0].MediaBox.Height, 1);
        Official.產生萊爾富出貨單JPG("H1", jpg);
        using (var image = new Bitmap(jpg)) Assert.True(image.Width > 1000);
    }

    [Fact]
    public void DakangAndEzshipLabels_AreRenderedAtA6()
    {
        byte[] jpg = Core.產生達康出貨單圖片(new List<達康物流單> { new 達康物流單 { 物流單號 = "D1", 代收金額 = 150, 門市 = 達康門市Enum.TFM } }, "ShippingOrders/printer_B2C_batch.aspx");
        // The allowed range is a little wider than the 1240 px an A6 page gets at 300 dpi.
        using (var image = new Bitmap(new MemoryStream(jpg))) Assert.InRange(image.Width, 1230, 1245);
        Assert.Equal(1, Read(Core.產生EZSHIP出貨單PDF("E1")).PageCount);
    }

    [Fact]
    public void Images_AreLaidOutAsHtmlAndPdf()
    {
        // Builds a 20 × 20 JPEG in memory to use as the input image.
        var jpeg = new MemoryStream();
        using (var bitmap = new Bitmap(20, 20)) bitmap.Save(jpeg, System.Drawing.Imaging.ImageFormat.Jpeg);
        var images = new List<byte[]> { jpeg.ToArray() };
        // The HTML embeds each image inline as a Base64 data URI.
        Assert.Contains("data:image/jpeg;base64", Encoding.UTF8.GetString(Core.列印HTML(images, Core.紙張尺寸.A6)));
        Assert.Equal(1, Read(Core.列印PDF(images, Core.紙張尺寸.A4)).PageCount);
    }

    [Fact]
    public void ShippingLists_AreLaidOutOnOnePage()
    {
        var order = new Order
        {
            header = new Order.Header { title = "Order", barcode = "SO123", items = new List<string> { "To: Someone" } },
            body = new List<List<Order.DataValue>> { new List<Order.DataValue> { new Order.DataValue("Tea", "100", "1") } },
            footer = new List<string> { "Thanks" }
        };
        Assert.Equal(1, Read(Order.產生出貨明細單(order, PageSize.A6)).PageCount);
        var body = new DataTable();
        body.Columns.Add("Item"); body.Columns.Add("Qty");
        body.Rows.Add("Tea", "1");
        var orderV2 = new OrderV2
        {
            header = new OrderV2.Header { title = "Order", barcode = "SO123", items = new List<string> { "To: Someone" } },
            body = body,
            footer = new List<OrderV2.DataString> { new OrderV2.DataString("Total 100", true) },
            pageFooter = new OrderV2.PageFooter { text = "Note", qrcode = "SO123" }
        };
        Assert.Equal(1, Read(orderV2.產生出貨明細單(PageSize.A6)).PageCount);
    }
}
