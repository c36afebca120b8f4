// Stand-in for BarcodeLib (not served): the members DorroVia calls. ZXing.Net draws the real
// Code 128 / Code 39 bars, with the text under them when IncludeLabel is set.
using System;
using System.Drawing;
using ZXing;
using ZXing.Common;
using ZXing.Rendering;

namespace BarcodeLib
{
    /// <summary>
    /// Draws only Code 128 and Code 39 through ZXing.Net; BarcodeLib's TYPE lists many more
    /// symbologies, and any other value here throws ArgumentException.
    /// </summary>
    public enum TYPE { UNSPECIFIED, CODE128, CODE39 }

    public class Barcode
    {
        public bool IncludeLabel { get; set; }
        public Font LabelFont { get; set; } = new Font("Microsoft Sans Serif", 10, FontStyle.Bold);
        public int Width { get; set; } = 300;
        public int Height { get; set; } = 150;

        public Image Encode(TYPE type, string data, int width, int height)
        {
            BarcodeFormat format;
            switch (type)
            {
                case TYPE.CODE128: format = BarcodeFormat.CODE_128; break;
                case TYPE.CODE39: format = BarcodeFormat.CODE_39; break;
                default: throw new ArgumentException("Unspecified encoding type.");
            }
            Width = width;
            Height = height;
            var options = new EncodingOptions { Width = width, Height = height, Margin = 0, PureBarcode = !IncludeLabel };
            BitMatrix bars = new MultiFormatWriter().encode(data, format, 0, height, options.Hints);
            if (bars.Width > width)
                throw new ArgumentException("Image size specified not large enough to draw image. (" + bars.Width + " pixels are needed)");
            var renderer = new BitmapRenderer();
            if (LabelFont != null) renderer.TextFont = LabelFont;
            return renderer.Render(new MultiFormatWriter().encode(data, format, width, height, options.Hints), format, data, options);
        }
    }
}
