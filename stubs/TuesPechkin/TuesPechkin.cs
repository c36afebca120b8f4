// Stand-in for TuesPechkin (not served): the called members only; the conversion is handed to
// Debian's wkhtmltopdf program, run without a display.
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;

namespace TuesPechkin
{
    /// <summary>
    /// Builds a conversion request from settings objects, then Convert writes the first object's
    /// RawData to a temporary HTML file and passes the paper size, one margin for all four sides,
    /// the DPI, the page offset and the three web switches as command-line options. It waits for
    /// the process to exit, reads the PDF back and deletes both files.
    /// </summary>
    public interface IDeployment { }
    public interface IToolset { void Unload(); }
    public class TempFolderDeployment : IDeployment { }
    public class WinAnyCPUEmbeddedDeployment : IDeployment { public WinAnyCPUEmbeddedDeployment(IDeployment physical) { } }
    public class PdfToolset : IToolset { public void Unload() { } }
    public class RemotingToolset<T> : IToolset where T : IToolset
    {
        public RemotingToolset(IDeployment deployment) { }
        public void Unload() { }
    }

    public class PechkinPaperSize
    {
        public string Width, Height;
        public PechkinPaperSize(string width, string height) { Width = width; Height = height; }

        public static explicit operator PechkinPaperSize(PaperKind kind)
        {
            switch (kind)
            {
                case PaperKind.A4: return new PechkinPaperSize("210mm", "297mm");
                case PaperKind.A5: return new PechkinPaperSize("148mm", "210mm");
                default: return new PechkinPaperSize("105mm", "148mm");
            }
        }
    }

    public class MarginSettings { public double All { get; set; } }
    public class WebSettings
    {
        public bool EnableJavascript { get; set; } = true;
        public bool PrintMediaType { get; set; } = true;
        public bool EnableIntelligentShrinking { get; set; } = true;
    }
    public class ObjectSettings
    {
        public byte[] RawData { get; set; }
        public WebSettings WebSettings { get; } = new WebSettings();
    }
    public class GlobalSettings
    {
        public MarginSettings Margins { get; set; } = new MarginSettings();
        public int PageOffset { get; set; }
        public int DPI { get; set; } = 96;
        public PechkinPaperSize PaperSize { get; set; } = (PechkinPaperSize)PaperKind.A4;
    }
    public class HtmlToPdfDocument
    {
        public List<ObjectSettings> Objects { get; } = new List<ObjectSettings>();
        public GlobalSettings GlobalSettings { get; } = new GlobalSettings();
    }

    public class ThreadSafeConverter
    {
        public ThreadSafeConverter(IToolset toolset) { }

        public byte[] Convert(HtmlToPdfDocument document)
        {
            var g = document.GlobalSettings;
            var o = document.Objects[0];
            string margin = g.Margins.All.ToString(CultureInfo.InvariantCulture) + "mm";
            string html = Path.GetTempFileName() + ".html", pdf = Path.ChangeExtension(html, ".pdf");
            File.WriteAllBytes(html, o.RawData);
            var start = new ProcessStartInfo("wkhtmltopdf",
                $"-q --page-width {g.PaperSize.Width} --page-height {g.PaperSize.Height} -T {margin} -B {margin} -L {margin} -R {margin} --dpi {g.DPI} --page-offset {g.PageOffset}"
                + (o.WebSettings.EnableJavascript ? "" : " --disable-javascript")
                + (o.WebSettings.PrintMediaType ? " --print-media-type" : " --no-print-media-type")
                + (o.WebSettings.EnableIntelligentShrinking ? "" : " --disable-smart-shrinking")
                + $" \"{html}\" \"{pdf}\"") { UseShellExecute = false };
            start.EnvironmentVariables["QT_QPA_PLATFORM"] = "offscreen";
            using (var p = Process.Start(start)) p.WaitForExit();
            byte[] result = File.ReadAllBytes(pdf);
            File.Delete(html);
            File.Delete(pdf);
            return result;
        }
    }
}
