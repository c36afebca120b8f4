/*
 * Checks that the JalraVik label helpers produce usable images and PDFs from a local CarrierLabels
 * host. Each test points the matching PrintTools URL setting at that host before calling the
 * generator, so the setting must be written first.
 */
using System.Drawing;
using System.IO;
using LoopbackHosts;
using PrintTools;
using Xunit;

public class CoreTests
{
    [Fact]
    public void SevenElevenJpg_IsSavedInTheProgramFolder()
    {
        using (var carriers = new CarrierLabels())
        {
            PrintTools.Properties.Settings.Default["Url711"] = carriers.Url;
            string path = Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "09119990011.jpg");
            // The JPG is written beside the running assembly under the number plus ".jpg", so the
            // test reads it from that path and deletes it afterwards.
            JalraVik.Core.產生711出貨單JPG("09119990011");
            using (var image = new Bitmap(path)) Assert.True(image.Width > 1000);
            File.Delete(path);
        }
    }

    [Fact]
    public void DakangLabel_IsMadeAsJpgAndPdf()
    {
        using (var carriers = new CarrierLabels())
        {
            PrintTools.Properties.Settings.Default["Url達康"] = carriers.Url;
            using (var image = new Bitmap(new MemoryStream(JalraVik.Core.產生達康出貨單JPG("D1", 150, 達康門市Enum.TOK)))) Assert.True(image.Width > 1000);
            var pdf = PdfSharp.Pdf.IO.PdfReader.Open(new MemoryStream(JalraVik.Core.產生達康出貨單PDF("D1", 0, 達康門市Enum.THL)), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import);
            // The PDF's first page must be 250 points wide; the last argument allows a deviation
            // of 0 after rounding.
            Assert.Equal(250, pdf.Pages[0].Width.Point, 0);
        }
    }
}
