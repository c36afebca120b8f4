// Stand-in for ESC_POS_USB_NET (not served; a printer is a device): it gathers the ESC/POS bytes of a
// print job and PrintDocument writes them to the file "<printer name>.prn" (a bare name lands in the temp folder).
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace ESC_POS_USB_NET.Enums
{
    public enum PrinterModeState { Off, On }
    public enum Positions { NotPrint, AbovePrint, BelowPrint, AboveAndBelowPrint }
    public enum QrCodeSize { Size0, Size1, Size2 }
}

namespace ESC_POS_USB_NET.Printer
{
    public class Printer
    {
        private readonly List<byte> _buffer = new List<byte>();
        private readonly string _printerName;
        private readonly Encoding _encoding;

        public Printer(string printerName, string codepage = "IBM860")
        {
            _printerName = printerName;
            _encoding = Encoding.GetEncoding(codepage);
        }

        public void Append(string value) => Append(_encoding.GetBytes(value));
        public void Append(byte[] value) => _buffer.AddRange(value);
        public void NewLine() => Append("\n");
        public void AlignLeft() => Append(new byte[] { 27, 97, 0 });
        public void AlignCenter() => Append(new byte[] { 27, 97, 1 });
        public void SetLineHeight(byte height) => Append(new byte[] { 27, 51, height });
        public void NormalLineHeight() => Append(new byte[] { 27, 50 });
        public void BoldMode(Enums.PrinterModeState state) => Append(new byte[] { 27, 69, (byte)state });
        public void FullPaperCut() => Append(new byte[] { 29, 86, 65, 0 });

        public void PrintDocument()
        {
            File.WriteAllBytes(Path.Combine(Path.GetTempPath(), _printerName + ".prn"), _buffer.ToArray());
            _buffer.Clear();
        }
    }
}
