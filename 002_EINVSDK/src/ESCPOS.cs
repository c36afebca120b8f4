/*
 * Builds ESC/POS byte commands for a receipt printer: a Code 39 barcode, a QR code assembled from
 * GS ( k function blocks, a dashed separator line, and a logo that is scaled, turned into
 * black/white dots and packed into 24-dot-high image bands. QrCode2 and PrintLogo push their bytes
 * into the inherited buffer through Append, while GetCode39Bytes and PrintImage only return bytes
 * to the caller. PrintImage relies on GetBitmapData laying out the dots row by row, so that a
 * dot's index is row times width plus column.
 */
using ESC_POS_USB_NET.Enums;
using ESC_POS_USB_NET.Printer;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Linq;
using System.Text;

namespace EINV.SDK
{
    public class ESCPOS : Printer
    {
        public const string ESC = "\x1B";
        public const string GS = "\x1D";
        public const string DoubleOn = GS + "!" + "\x11";// Double On;
        public const string DoubleOff = GS + "!" + "\0";// Double off

        public ESCPOS(string printerName, string codepage = "IBM860") : base(printerName, codepage)
        {
        }

        public byte[] GetCode39Bytes(string code, Positions printString = Positions.NotPrint)
        {
            // Sets module width 1 (GS w), bar height 50 dots (GS h), HRI font 1 (GS f) and the HRI
            // text position (GS H), then sends GS k with system 4. In that form the data must end
            // with a NUL byte, which the single zero byte supplies.
            return new byte[] { 29, 119, 1 }.AddBytes(new byte[] { 29, 104, 50 }).AddBytes(new byte[] { 29, 102, 1 }).AddBytes(new byte[] { 29, 72, printString.ToByte() }).AddBytes(new byte[] { 29, 107, 4 }).AddBytes(code).AddBytes(new byte[1]).AddLF();
        }

        public void QrCode2(string qrData, QrCodeSize qrCodeSize)
        {
            List<byte> byteList = new List<byte>();
            byteList.AddRange(ModelQr());
            byteList.AddRange(Size(qrCodeSize));
            byteList.AddRange(ErrorQr());
            byteList.AddRange(StoreQr(qrData));
            // The payload must use the same UTF-8 encoding that StoreQr used to count its length,
            // or the printer reads the wrong number of bytes.
            byteList.AddRange(Encoding.UTF8.GetBytes(qrData));
            byteList.AddRange(PrintQr());
            Append(byteList.ToArray());
        }

        private IEnumerable<byte> ModelQr()
        {
            // Selects QR model 2: function 65 with n1 = 50.
            return new byte[] { 29, 40, 107, 4, 0, 49, 65, 50, 0 };
        }

        private byte[] Size(QrCodeSize size)
        {
            // The module size sent is the enum's integer value plus 3, so an enum value of 1 sends
            // a module size of 4.
            return new byte[] { 29, 40, 107, 3, 0, 49, 67 }.AddBytes(new byte[] { ((QrCodeSize)((int)size + 3)).ToByte() });
        }

        private IEnumerable<byte> ErrorQr()
        {
            // Function 69 with 51 selects error correction level H.
            return new byte[] { 29, 40, 107, 3, 0, 49, 69, 51 };
        }

        private IEnumerable<byte> StoreQr(string qrData)
        {
            // The block length counts the data bytes plus the three bytes cn, fn and m. For
            // example, 300 UTF-8 bytes give 303, so pL = 47 and pH = 1.
            int num = Encoding.UTF8.GetByteCount(qrData) + 3;
            byte pL = (byte)(num % 256);
            byte pH = (byte)(num / 256);
            return new byte[] { 29, 40, 107 }.AddBytes(new byte[] { pL }).AddBytes(new byte[] { pH }).AddBytes(new byte[] { 49, 80, 48 });
        }

        private IEnumerable<byte> PrintQr()
        {
            // Prints the symbol stored by the previous function-80 block.
            return new byte[] { 29, 40, 107, 3, 0, 49, 81, 48 };
        }

        public void Separator()
        {
            Append(new String('-', 32));
        }

        public void PrintLogo(System.Drawing.Bitmap Logo, float width = 390f, float height = 150f)
        {
            SetLineHeight(0);
            float num = 1f;
            // Width is checked first, so a logo that is too wide is scaled by width alone. For
            // example, a 780x150 logo gets num = 0.5 and becomes 390x75. Height is only used when
            // the width already fits.
            if ((double)Logo.Width > (double)width)
                num = width / (float)Logo.Width;
            else if ((double)Logo.Height > (double)height)
                num = height / (float)Logo.Height;
            int width1 = (int)((double)Logo.Width * (double)num);
            int height1 = (int)((double)Logo.Height * (double)num);
            Rectangle destRect = new Rectangle(0, 0, width1, height1);
            Bitmap bitmap = new Bitmap(width1, height1);
            bitmap.SetResolution(Logo.HorizontalResolution, Logo.VerticalResolution);
            using (Graphics graphics = Graphics.FromImage((Image)bitmap))
            {
                graphics.CompositingMode = CompositingMode.SourceCopy;
                graphics.CompositingQuality = CompositingQuality.HighQuality;
                graphics.InterpolationMode = InterpolationMode.HighQualityBicubic;
                graphics.SmoothingMode = SmoothingMode.HighQuality;
                graphics.PixelOffsetMode = PixelOffsetMode.HighQuality;
                // Clearing to white means any unpainted area thresholds to no dots later.
                graphics.Clear(System.Drawing.Color.White);
                graphics.DrawImage((Image)Logo, ((float)width - (float)width1) / 2f, 0.0f, (float)width1, (float)height1);
            }
            AlignCenter();
            Append(PrintImage(bitmap));
            SetLineHeight(0);
        }

        public string ConvertUTF8toBIG5(string strInput)
        {
            // Round-trips the text through Encoding.Default, the system's code page, so any
            // characters it cannot represent are replaced.
            byte[] bytes = Encoding.Unicode.GetBytes(strInput);
            byte[] byteString = Encoding.Convert(Encoding.Unicode, Encoding.Default, bytes);
            return Encoding.Default.GetString(byteString);
        }


        public class BitmapData
        {
            public BitArray Dots { get; set; }
            public int Height { get; set; }
            public int Width { get; set; }
        }

        public byte[] PrintImage(Bitmap image)
        {
            ESCPOS.BitmapData bitmapData = this.GetBitmapData(image);
            BitArray dots = bitmapData.Dots;
            // Only the two low-order little-endian bytes are sent as nL and nH, which limits the
            // band width to 65535 dots.
            byte[] numArray1 = BitConverter.GetBytes(bitmapData.Width);
            int num = 0;
            MemoryStream memoryStream = new MemoryStream();
            BinaryWriter binaryWriter = new BinaryWriter((Stream)memoryStream);
            // ESC @ resets the printer, then ESC 3 24 sets the line spacing to 24 dots so that
            // consecutive 24-dot bands touch without gaps.
            binaryWriter.Write(Convert.ToChar((object)ESCPOS.ESC));
            binaryWriter.Write('@');
            binaryWriter.Write(Convert.ToChar((object)ESCPOS.ESC));
            binaryWriter.Write('3');
            binaryWriter.Write((byte)24);
            while (num < bitmapData.Height)
            {
                binaryWriter.Write(Convert.ToChar((object)ESCPOS.ESC));
                binaryWriter.Write('*');
                // Mode 33 is 24-dot double density: each column takes three bytes, 24 vertical
                // dots.
                binaryWriter.Write((byte)33);
                binaryWriter.Write(numArray1[0]);
                binaryWriter.Write(numArray1[1]);
                for (int index1 = 0; index1 < bitmapData.Width; ++index1)
                {
                    for (int index2 = 0; index2 < 3; ++index2)
                    {
                        byte val = 0;
                        for (int index3 = 0; index3 < 8; ++index3)
                        {
                            // Maps the dot at row num + index2*8 + index3 and column index1 to its
                            // position in the array. For example, with width 100, num = 24, index2
                            // = 1, index3 = 2 and column 5, the index is 3200 + 200 + 5 = 3405,
                            // which is row 34, column 5. Rows past the image height fall outside
                            // the array and stay white.
                            int index4 = (num / 8 + index2) * 8 * bitmapData.Width + index3 * bitmapData.Width + index1;
                            bool flag = false;
                            if (index4 < dots.Length)
                                flag = dots[index4];
                            // The top dot of each 8-dot group goes into the most significant bit.
                            val |= (byte)((flag ? 1 : 0) << 7 - index3);
                        }
                        binaryWriter.Write(val);
                    }
                }
                num += 24;
                // The line feed advances the paper by the 24-dot spacing set earlier.
                binaryWriter.Write(Convert.ToChar((object)"\n"));
            }
            // After the bands, the line spacing is set to 30 dots.
            binaryWriter.Write(Convert.ToChar((object)ESCPOS.ESC));
            binaryWriter.Write('3');
            binaryWriter.Write((byte)30);
            binaryWriter.Flush();
            byte[] array = memoryStream.ToArray();
            ((IDisposable)binaryWriter).Dispose();
            return array;
        }

        private ESCPOS.BitmapData GetBitmapData(Bitmap bmp)
        {
            // num1 is the darkness threshold. num2 is a scale factor of 1.0, so the sampling
            // copies pixels one to one.
            int num1 = 127;
            int index = 0;
            double num2 = 1.0;
            int num3 = (int)((double)bmp.Height * num2);
            int num4 = (int)((double)bmp.Width * num2);
            BitArray bitArray = new BitArray(num4 * num3);
            for (int index1 = 0; index1 < num3; ++index1)
            {
                for (int index2 = 0; index2 < num4; ++index2)
                {
                    int x = (int)((double)index2 / num2);
                    int y = (int)((double)index1 / num2);
                    Color pixel = bmp.GetPixel(x, y);
                    // Weighted luminance in the range 0 to 255. A pixel below 127 prints a dot:
                    // pure white (255) prints none and pure black (0) prints one.
                    int num5 = (int)((double)pixel.R * 0.3 + (double)pixel.G * 0.59 + (double)pixel.B * 0.11);
                    bitArray[index] = num5 < num1;
                    ++index;
                }
            }
            return new ESCPOS.BitmapData()
            {
                Dots = bitArray,
                Height = (int)((double)bmp.Height * num2),
                Width = (int)((double)bmp.Width * num2)
            };
        }
    }
}
