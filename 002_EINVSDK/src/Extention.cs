/*
 * Extension methods that turn a C0401Invoice into ESC/POS printer output. One path prints the
 * electronic invoice proof: a title, the two-month period, the invoice number, a Code39 barcode
 * and two QR codes side by side. The other path prints a transaction detail slip with item lines,
 * totals, payment and remarks. The QR strings come from QRCode or QRCode2, which combine the
 * QREncrypter output with item data. QRCode also renders each string to a base64 JPEG, which
 * PrintESCPOSInvoice decodes and merges into one bitmap. PrintESCPOSInvoice can pass its ESCPOS
 * object to PrintESCPOSDetail, so both slips go out in a single PrintDocument call.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using EINV.SDK.Models;
using Newtonsoft;
using RestSharp;
using RestSharp.Serialization;
using ZXing;
using ZXing.Common;
using System.Reflection;
using ZXing.QrCode;
using System.Drawing.Imaging;
using System.Drawing.Drawing2D;
using System.Globalization;
using com.tradevan.qrutil;

namespace EINV.SDK
{
    /// <summary>
    /// The class keeps no state of its own. Each print method creates its own ESCPOS object, except
    /// PrintESCPOSDetail when a printer is passed in.
    /// </summary>
    public static class Extention
    {
        /// <summary>
        /// 金額四捨五入為整數
        /// </summary>
        /// <param name="input"></param>
        /// <returns></returns>
        public static long ToTax(this decimal input)
        {
            // Math.Round on a decimal without a mode rounds halves to even, so 2.5 becomes 2 and
            // 3.5 becomes 4 before the cast to long.
            return (long)Math.Round(input);
        }

        /// <summary>
        /// 取得民國年月日-yyyMMdd
        /// </summary>
        /// <param name="dateTime"></param>
        /// <returns></returns>
        public static string ToTaiwanDate(this DateTime dateTime)
        {
            // Only month and day are zero-padded; the Minguo year is written as is, so 2024-05-07
            // gives 113 + "05" + "07" = "1130507".
            var tw = new System.Globalization.TaiwanCalendar();
            var date = string.Format("{0}{1}{2}",
                tw.GetYear(dateTime),
                dateTime.Month.ToString().PadLeft(2, '0'),
                dateTime.Day.ToString().PadLeft(2, '0'));
            return date;
        }

        /// <summary>
        /// Builds the proof top to bottom: title, invoice type, period, number, date, random code
        /// and total, identifiers, barcode, QR pair and footer. The paper is cut here only for
        /// buyers with no identifier. Either the detail slip is appended to the same printer
        /// object, or the document is sent right away.
        /// </summary>
        public static void PrintESCPOSInvoice(this C0401Invoice Invoice, string printerName , string AESKey , InvoicePrintEnum printType = InvoicePrintEnum.電子發票證明聯 , string invoiceFooter = null , bool detail = false , string payment = null , int? received = null , string detailFooter = null , Bitmap Logo = null , bool company = false)
        {
            var printer = new ESCPOS(printerName, "utf-8");

            #region 列印大標題

            // A supplied logo replaces the seller-name title and is drawn at 390×150, the same
            // size as the QR strip below.
            if (Logo != null)
            {
                printer.PrintLogo(Logo, 390, 150);
            }
            else
            {
                printer.AlignCenter();
                printer.Append("\x1D!\x11");   // Font A, 2x width, 2x height
                printer.SetLineHeight(30);

                printer.Append(Encoding.GetEncoding("big5").GetBytes(Invoice.Seller.Name));  // Company title, like HEADER
                printer.NewLine();
            }
            #endregion

            printer.AlignCenter();
            printer.Append("\x1D!\x11");   // Font A, 2x width, 2x height
            printer.SetLineHeight(110);

            // The enum member name is itself the Chinese label, so ToString prints it directly;
            // the default gives 電子發票證明聯.
            printer.Append(Encoding.GetEncoding("big5").GetBytes(printType.ToString()));  // Type of invoice
            printer.NewLine();

            var tw = new System.Globalization.TaiwanCalendar();
            // InvoiceDate must be yyyyMMdd and InvoiceTime must be HH:mm:ss, joined by one space.
            // Any other shape makes ParseExact throw FormatException before anything is printed.
            var dateTimeInvoice = DateTime.ParseExact(Invoice.InvoiceDate + " " + Invoice.InvoiceTime,
                                  "yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture);

            int yy = tw.GetYear(dateTimeInvoice);
            int mm = dateTimeInvoice.Month;   // Get current month of invoice

            // Maps the month onto its two-month period: May gives 05-06, and June also gives
            // 05-06.
            var mmStart = (mm % 2 == 0 ? mm - 1 : mm);
            var mmEnd = (mm % 2 == 0 ? mm : mm + 1);

            #region 列印開頭
            printer.SetLineHeight(110);
            printer.BoldMode(ESC_POS_USB_NET.Enums.PrinterModeState.On);
            printer.Append(Encoding.GetEncoding("big5").GetBytes($"{yy}年{mmStart.ToString("D2")}-{mmEnd.ToString("D2")}月"));  // Time interval of invoice (month)
            printer.NewLine();

            var noInvoice = Invoice.InvoiceNumber.Insert(2, "-");
            // For donated invoices the tail is masked. "AB12345678" becomes "AB-12345678", is cut
            // to "AB-12345" and is padded to "AB-12345***".
            noInvoice = Invoice.DonateMark == 1 ? noInvoice.Substring(0, 8).PadRight(11, '*') : noInvoice;
            printer.NormalLineHeight();
            printer.Append(Encoding.GetEncoding("big5").GetBytes(noInvoice));  // Number of invoice EX. GK41998215
            printer.Append("\x1D!\x00");   // Font A, 1x width, 1x height
            printer.NewLine();
            printer.BoldMode(ESC_POS_USB_NET.Enums.PrinterModeState.Off);

            printer.AlignLeft();
            printer.SetLineHeight(55);
            printer.Append(Encoding.GetEncoding("big5").GetBytes(dateTimeInvoice.ToString("yyyy-MM-dd HH:mm:ss"))); // DateTime of invoice
            printer.NewLine();
            // The random code part is padded to 12 characters and the total part to 13. PadRight
            // and PadLeft count characters, not Big5 bytes.
            printer.Append(Encoding.GetEncoding("big5").GetBytes(("隨機碼："+ Invoice.RandomNumber).PadRight(12 , ' ') + $"總計：{Invoice.TotalAmount}".PadLeft(13, ' ')));  // RandomNumber && TotalAmount
            printer.NewLine();
            // Ten zeros as the buyer identifier is treated as "no buyer", so the 買方 column is left
            // out.
            printer.Append(Encoding.GetEncoding("big5").GetBytes(("賣方：" + Invoice.Seller.Identifier).PadRight(13, ' ') + (Invoice.Buyer.Identifier != "0000000000" ? ("買方：" + Invoice.Buyer.Identifier).PadLeft(13, ' ') : string.Empty)));  // Buyer and Seller identifier number
            printer.NewLine();
            #endregion

            // Barcode text is Minguo year, the even end month of the period, the invoice number,
            // then the random number. For 2024-05 with number AB12345678 this starts
            // "11306AB12345678". The property check is done by reflection on the runtime type.
            var yyyymmInvoiceRandomNumber = tw.GetYear(dateTimeInvoice).ToString() + (dateTimeInvoice.Month%2 == 0 ? dateTimeInvoice.Month : dateTimeInvoice.Month + 1).ToString().PadLeft(2 , '0') + Invoice.InvoiceNumber
                + (Invoice.GetType().GetProperty("RandomNumber") != null ? Invoice.RandomNumber : string.Empty);  // Generate code39 number

            #region 列印條碼
            printer.AlignCenter();
            printer.SetLineHeight(20);
            printer.Append(printer.GetCode39Bytes(yyyymmInvoiceRandomNumber, ESC_POS_USB_NET.Enums.Positions.NotPrint));
            #endregion

            #region 列印QRCode
            // QRCode returns the left and right code images in that order as base64 JPEG strings.
            // Index 0 and index 1 are read below.
            var qrCodeBytes = QRCode(Invoice , Invoice.ProductItem.ToList() , AESKey);
            List<byte[]> bytes = new List<byte[]>();

            foreach (var item in qrCodeBytes)
            {
                bytes.Add(Convert.FromBase64String(item));
            }

            // A GDI+ Bitmap built from a stream needs the stream to stay open while it is used.
            // All drawing therefore happens inside these using blocks.
            using (MemoryStream ms1 = new MemoryStream(bytes[0]))
            {
                using (MemoryStream ms2 = new MemoryStream(bytes[1]))
                {
                    Bitmap bitmap1 = new Bitmap(ms1);
                    Bitmap bitmap2 = new Bitmap(ms2);
                    // Both codes are scaled to 150×150. The left code starts at x=10 and the right
                    // at x=230, ending at 380 within the 390-pixel strip.
                    Bitmap mergedBitmap = new Bitmap(390 , 150);

                    using (Graphics g = Graphics.FromImage(mergedBitmap))
                    {
                        g.Clear(Color.White);

                        // Draw images onto the merged bitmap
                        g.DrawImage(bitmap1 , 10, 0 , 150 , 150);
                        g.DrawImage(bitmap2 , 230, 0 , 150 , 150);
                    }
                    printer.SetLineHeight(0);
                    printer.Append(printer.PrintImage(mergedBitmap)); // Left Right Image QRCode
                }
            }

            #endregion

            printer.NewLine();
            if(!string.IsNullOrEmpty(invoiceFooter))
            {
                printer.Append(Encoding.GetEncoding("big5").GetBytes(invoiceFooter));
            }

            printer.NewLine();

            // With no buyer identifier the proof is cut off here. Otherwise a separator is printed
            // and the detail continues on the same paper.
            if (Invoice.Buyer.Identifier == "0000000000")
            {
                // No identifier
                printer.FullPaperCut();
            }
            else
            {
                printer.NewLine();
                printer.Separator();
                printer.NewLine();
            }

            // When detail is requested, the same printer object is passed on and PrintESCPOSDetail
            // calls PrintDocument. Otherwise the proof is sent now.
            if(detail == true)
            {
                PrintESCPOSDetail(Invoice, printerName , payment , received , company , detailFooter , printer);
            }
            else
            {
                printer.PrintDocument();
            }
        }

        /// <summary>
        /// Can run on its own, creating a printer from printerName, or continue a printer passed in
        /// by PrintESCPOSInvoice. In the second case printerName is not used. It always ends by
        /// cutting and sending the document.
        /// </summary>
        public static void PrintESCPOSDetail(this C0401Invoice Invoice , string printerName , string payment = null , int? received = null , bool company = false, string detailFooter = null , ESCPOS printer = null)
        {
            if (printer == null)
            {
                printer = new ESCPOS(printerName, "utf-8");
            }

            printer.AlignCenter();
            printer.Append("\x1D!\x11");   // Font A, 2x width, 2x height
            printer.SetLineHeight(110);

            printer.Append(Encoding.GetEncoding("big5").GetBytes("交易明細"));
            printer.NewLine();

            printer.SetLineHeight(60);
            printer.Append("\x1D!\x00");   // Font A, 1x width, 1x height
            printer.AlignLeft();

            if(company)
            {
                //賣方
                printer.AlignCenter();
                printer.Append(Encoding.GetEncoding("big5").GetBytes(Invoice.Seller.Name));
                printer.NewLine();
                printer.AlignLeft();
                printer.Append(Encoding.GetEncoding("big5").GetBytes("營業統編：" + Invoice.Seller.Identifier));
                printer.NewLine();
                printer.Append(Encoding.GetEncoding("big5").GetBytes("電話：" + Invoice.Seller.TelephoneNumber));
                printer.NewLine();
                printer.Append(Encoding.GetEncoding("big5").GetBytes("地址：" + Invoice.Seller.Address));
                printer.NewLine();
            }

            var dateTimeInvoice = DateTime.ParseExact(Invoice.InvoiceDate + " " + Invoice.InvoiceTime,
                                  "yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture);

            // Here the number has no hyphen, so the first 7 characters are kept and padded to 10.
            // "AB12345678" prints as "AB12345***".
            var noInvoice = Invoice.DonateMark == 1 ? Invoice.InvoiceNumber.Substring(0, 7).PadRight(10, '*') : Invoice.InvoiceNumber;
            printer.Append(Encoding.GetEncoding("big5").GetBytes(dateTimeInvoice.ToString("yyyy/MM/dd HH:mm:ss")));
            printer.NewLine();
            printer.Append(Encoding.GetEncoding("big5").GetBytes("發票號碼：" + noInvoice));
            printer.NewLine();
            printer.Separator();
            printer.Append(Encoding.GetEncoding("big5").GetBytes("品名"));
            printer.NewLine();
            printer.Append(Encoding.GetEncoding("big5").GetBytes("      單價      數量        金額"));
            printer.NewLine();

            printer.BoldMode(ESC_POS_USB_NET.Enums.PrinterModeState.Off);

            #region 列印商品清單
            foreach (var item in Invoice.ProductItem)
            {
                var taxType = string.Empty;

                // Tax-free items are checked first and get no suffix. Zero-tax items get TZ and
                // everything else gets TX. An item matching both tests counts as tax-free.
                if (item.Description.Contains("(免稅)") || (item.Remark?.StartsWith("TF") ?? false))
                {
                    taxType = string.Empty;
                }
                else if (item.Description.Contains("(零稅)") || (item.Remark?.StartsWith("TZ") ?? false))
                {
                    taxType = "TZ";
                }
                else
                {
                    taxType = "TX";
                }
                // Quantity is truncated by the int cast, and unit price is rounded with ToTax.
                // Amount is printed unrounded with the tax suffix in columns of 10, 10 and 12
                // characters.
                var sQty = "* " + (int)item.Quantity;
                var iUprice = item.UnitPrice.ToTax().ToString();
                var iAmt = item.Amount.ToString() + taxType;
                var sDes = item.Description;

                printer.Append(Encoding.GetEncoding("big5").GetBytes(sDes ?? ""));
                printer.NewLine();
                printer.Append(Encoding.GetEncoding("big5").GetBytes(iUprice.PadLeft(10, ' ')));
                printer.Append(Encoding.GetEncoding("big5").GetBytes(sQty.PadLeft(10, ' ')));
                printer.Append(Encoding.GetEncoding("big5").GetBytes(iAmt.PadLeft(12, ' ')));
                printer.NewLine();
            }
            #endregion

            printer.Separator();

            // The count is the number of item entries, not the sum of their quantities.
            printer.Append(Encoding.GetEncoding("big5").GetBytes($"共{Invoice.ProductItem.Count}項"));
            printer.NewLine();

            #region 列印總計

            printer.Append(Encoding.GetEncoding("big5").GetBytes("應稅銷售額：" + Invoice.SalesAmount.ToString().PadLeft(20 , ' ')));
            printer.NewLine();

            // Zero-tax and tax-free totals are printed only when positive, while taxable sales and
            // the total are always printed.
            if (Invoice.ZeroTaxSalesAmount > 0)
            {
                printer.Append(Encoding.GetEncoding("big5").GetBytes("零稅銷售額：" + Invoice.ZeroTaxSalesAmount.ToString().PadLeft(20, ' ')));
                printer.NewLine();
            }

            if (Invoice.FreeTaxSalesAmount > 0)
            {
                printer.Append(Encoding.GetEncoding("big5").GetBytes("免稅銷售額：" + Invoice.FreeTaxSalesAmount.ToString().PadLeft(20, ' ')));
                printer.NewLine();
            }

            // The tax line, like the buyer column on the proof, appears only when a real buyer
            // identifier is present.
            if (Invoice.Buyer.Identifier != "0000000000")
            {
                printer.Append(Encoding.GetEncoding("big5").GetBytes("稅額：" + Invoice.TaxAmount.ToString().PadLeft(26, ' ')));
                printer.NewLine();
            }

            printer.Append(Encoding.GetEncoding("big5").GetBytes("總計：" + Invoice.TotalAmount.ToString().PadLeft(26, ' ')));
            printer.NewLine();
            #endregion

            #region 列印付款資訊

            if(!string.IsNullOrEmpty(payment))
            {
                printer.Separator();

                // Padding subtracts the Big5 byte length of the payment label, so two-byte Chinese
                // characters count double. "現金" is 4 bytes, leaving 9 for the amount. A null
                // received prints as empty text.
                printer.Append(Encoding.GetEncoding("big5").GetBytes(payment + "：" + received.ToString().PadLeft(13-GetLength(payment), ' ')));

                // If received is null the difference is null, the comparison is false and no
                // change line is printed.
                var change = (received - Invoice.TotalAmount);

                if (change > 0)
                {
                    printer.Append(Encoding.GetEncoding("big5").GetBytes(" 找零：" + (received - Invoice.TotalAmount).ToString().PadLeft(10 , ' ')));
                }
                printer.NewLine();
            }
            #endregion

            #region 備註資訊

            if (!string.IsNullOrEmpty(Invoice.MainRemark))
            {
                printer.Append(Encoding.GetEncoding("big5").GetBytes(Invoice.MainRemark));
                printer.NewLine();
            }

            // Donated invoices show the NPOBAN value, and a non-empty carrier type shows
            // CarrierId1. Both are right-aligned to 22 characters.
            if (Invoice.DonateMark == 1)
            {
                printer.Append(Encoding.GetEncoding("big5").GetBytes("發票捐贈：" + Invoice.NPOBAN.PadLeft(22, ' ')));
                printer.NewLine();
            }

            if (!string.IsNullOrEmpty(Invoice.CarrierType))
            {
                printer.Append(Encoding.GetEncoding("big5").GetBytes("使用載具：" + Invoice.CarrierId1.PadLeft(22 , ' ')));
                printer.NewLine();
            }
            #endregion

            if (!string.IsNullOrEmpty(detailFooter))
            {
                printer.Append(Encoding.GetEncoding("big5").GetBytes(detailFooter));
                printer.NewLine();
            }

            // This cut and send also finish a proof started in PrintESCPOSInvoice when its printer
            // object was passed in.
            printer.FullPaperCut();
            printer.PrintDocument();
        }

        /// <summary>
        /// 字串轉位元長度
        /// </summary>
        /// <param name="str"></param>
        /// <returns></returns>
        private static int GetLength(this string str)
        {
            // Returns the Big5 byte count, not the character count. "現金" gives 4 and "ABC" gives
            // 3.
            return Encoding.GetEncoding("big5").GetBytes(str).Length;
        }

        /// <summary>
        /// Builds the left and right QR strings and renders each one as a square QR code, 500
        /// pixels by default. Each image is saved as JPEG and returned base64-encoded, left first.
        /// Only the first two items go into the right string.
        /// </summary>
        private static List<string> QRCode(this C0401Invoice Invoice, List<C0401ProductItem> ProductItem, string AESKey, string RepresentIdentifier = "00000000", string BusinessIdentifier = null, string Remark = "**********", int Width = 500, int Height = 500)
        {
            var qrcodeUtil = new QREncrypter();
            var dateTimeInvoice = DateTime.ParseExact(Invoice.InvoiceDate + " " + Invoice.InvoiceTime,
                "yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture);

            // The ten-zero "no buyer" marker becomes eight zeros for the QREncrypter call.
            var buyerId = Invoice.Buyer.Identifier == "0000000000" ? "00000000" : Invoice.Buyer.Identifier;

            var Separator = ":";
            try
            {
                string QR_LEFT_CODE = qrcodeUtil.QRCodeINV(
                    Invoice.InvoiceNumber,
                    dateTimeInvoice.ToTaiwanDate(),
                    dateTimeInvoice.ToString("HHmmss"),
                    Invoice.RandomNumber,
                    Invoice.SalesAmount,
                    Invoice.TaxAmount,
                    Invoice.TotalAmount,
                    buyerId,
                    RepresentIdentifier,
                    Invoice.Seller.Identifier,
                    string.IsNullOrEmpty(BusinessIdentifier) ? Invoice.Seller.Identifier : BusinessIdentifier, AESKey); //QR Code 左半邊字串，內容儘量不要調整，或可問著調整

                // Left string is the encrypter output followed by remark, item count, total
                // quantity and 1, all joined by colons. For 3 items with quantities 2, 2 and 1 it
                // ends ":**********:3:5:1".
                var LeftData = string.Join(Separator,
                        QR_LEFT_CODE,
                        Remark,//加密交易驗證，驗證碼，可使用10個"="隨便代替，但不可為空
                        ProductItem.Count,//交易筆數，跟著項目走
                        (int)ProductItem.Sum(a => a.Quantity),
                        1//商家自行代入的號碼種類
                         );

                // Right string is "**" followed by description:quantity:unit price for each
                // included item, with quantity and price truncated by the casts.
                var RightData = "**" + string.Join(Separator, ProductItem.Take(2).Select(a => string.Join(Separator, a.Description, (int)a.Quantity, (long)a.UnitPrice)));

                var rightQrCode = @RightData; //QR Code 右半邊字串，不可以有空白，所有欄位用冒號隔開，每一項目使用一組冒號，當資料內容物為 * 或:號時，以 * 做escape char，所有冒號與星號都要做escape，如:要改為*:，*要改為**
                var leftQrCode = @LeftData;//左半邊字串，如果太長要用 string.format
                List<string> base64 = new List<string>();

                foreach (var str in new[] { leftQrCode, rightQrCode })
                {
                    // Error correction L and zero margin keep the modules as large as possible in
                    // the given size. UTF-8 is set so Chinese descriptions are encoded as UTF-8 in
                    // the code.
                    var qrCodeWriter = new BarcodeWriter()
                    {
                        Format = BarcodeFormat.QR_CODE,
                        Options = new QrCodeEncodingOptions
                        {
                            Height = Height,
                            Width = Width,
                            CharacterSet = "UTF-8",
                            PureBarcode = true,
                            Margin = 0,
                            
                            ErrorCorrection = ZXing.QrCode.Internal.ErrorCorrectionLevel.L
                        }
                    };

                    using (Bitmap bitmap = qrCodeWriter.Write(str))
                    {
                        using (MemoryStream memory = new MemoryStream())
                        {
                            bitmap.Save(memory, System.Drawing.Imaging.ImageFormat.Jpeg);
                            base64.Add(Convert.ToBase64String(memory.ToArray()));
                        }
                    }
                }
                return base64;
#pragma warning restore CS0618
            }
            catch (Exception ex)
            {
                // Any failure in encryption or rendering reaches the caller as a new Exception
                // with this fixed message.
                throw new Exception("明細產生QR Code發生問題");
            }
        }

        /// <summary>
        /// Produces the same left string as QRCode, but puts every item in the right string and
        /// returns the raw text instead of images.
        /// </summary>
        private static string[] QRCode2(this C0401Invoice Invoice, List<C0401ProductItem> ProductItem, string AESKey, string RepresentIdentifier = "00000000", string BusinessIdentifier = null, string Remark = "**********", int Width = 500, int Height = 500)
        {
            var qrcodeUtil = new QREncrypter();
            var dateTimeInvoice = DateTime.ParseExact(Invoice.InvoiceDate + " " + Invoice.InvoiceTime,
                "yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture);

            var buyerId = Invoice.Buyer.Identifier == "0000000000" ? "00000000" : Invoice.Buyer.Identifier;

            var Separator = ":";
            try
            {
                string QR_LEFT_CODE = qrcodeUtil.QRCodeINV(
                    Invoice.InvoiceNumber,
                    dateTimeInvoice.ToTaiwanDate(),
                    dateTimeInvoice.ToString("HHmmss"),
                    Invoice.RandomNumber,
                    Invoice.SalesAmount,
                    Invoice.TaxAmount,
                    Invoice.TotalAmount,
                    buyerId,
                    RepresentIdentifier,
                    Invoice.Seller.Identifier,
                    string.IsNullOrEmpty(BusinessIdentifier) ? Invoice.Seller.Identifier : BusinessIdentifier, AESKey);

                var LeftData = string.Join(Separator,
                        QR_LEFT_CODE,
                        Remark,//加密交易驗證，驗證碼，可使用10個"="隨便代替，但不可為空
                        ProductItem.Count,//交易筆數，跟著項目走
                        (int)ProductItem.Sum(a => a.Quantity),
                        1//商家自行代入的號碼種類
                         );

                var RightData = "**" + string.Join(Separator, ProductItem.Select(a => string.Join(Separator, a.Description, (int)a.Quantity, (long)a.UnitPrice)));

                var rightQrCode = @RightData; //QR Code 右半邊字串，不可以有空白，所有欄位用冒號隔開，每一項目使用一組冒號，當資料內容物為 * 或:號時，以 * 做escape char，所有冒號與星號都要做escape，如:要改為*:，*要改為**
                var leftQrCode = @LeftData;//左半邊字串，如果太長要用 string.format

                return new string[] { leftQrCode , rightQrCode };
#pragma warning restore CS0618
            }
            catch (Exception ex)
            {
                throw new Exception("明細產生QR Code發生問題");
            }
        }

        /// <summary>
        /// Draws the whole source image stretched into a new width×height bitmap with the source
        /// DPI. The caller owns the returned bitmap.
        /// </summary>
        public static Bitmap Resize(Image image, int width, int height)
        {
            Rectangle destRect = new Rectangle(0, 0, width, height);
            Bitmap destImage = new Bitmap(width, height);

            destImage.SetResolution(image.HorizontalResolution, image.VerticalResolution);

            using (Graphics graphics = Graphics.FromImage(destImage))
            {
                graphics.CompositingMode = CompositingMode.SourceCopy;
                graphics.CompositingQuality = CompositingQuality.HighQuality;
                graphics.InterpolationMode = InterpolationMode.HighQualityBicubic;
                graphics.SmoothingMode = SmoothingMode.HighQuality;
                graphics.PixelOffsetMode = PixelOffsetMode.HighQuality;

                using (ImageAttributes wrapMode = new ImageAttributes())
                {
                    // TileFlipXY stops high-quality interpolation from blending a dark fringe into
                    // the edges when it samples past the source border.
                    wrapMode.SetWrapMode(WrapMode.TileFlipXY);
                    graphics.DrawImage(image, destRect, 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, wrapMode);
                }
            }

            return destImage;
        }

        /// <summary>
        /// Prints only the left QR string, using the printer's own QR command at Size0, then cuts
        /// and sends.
        /// </summary>
        public static void PrintQRCode(this C0401Invoice Invoice, string printerName, string AESKey)
        {
            var printer = new ESCPOS(printerName, "utf-8");

            #region 列印QRCode
            var qrCodeBytes = QRCode2(Invoice, Invoice.ProductItem.ToList(), AESKey, "00000000", null, "**********", 150, 150);

            printer.BoldMode(ESC_POS_USB_NET.Enums.PrinterModeState.Off);
            printer.QrCode2(qrCodeBytes[0] ,ESC_POS_USB_NET.Enums.QrCodeSize.Size0);
            printer.FullPaperCut();
            printer.PrintDocument();
            #endregion
        }
    }
}
