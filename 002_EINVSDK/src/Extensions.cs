/*
 * Prints an allowance certificate as an ESC/POS receipt. The header is either a logo or the seller
 * name in enlarged text, followed by the bold title, the date, seller and buyer fields, one block
 * per product line, the totals and a signature line. Every text line is encoded as Big5 bytes,
 * appended, and then followed by NewLine. The original invoice date, original invoice number and
 * tax type are all read from the first product item, so ProductItem must not be empty or First()
 * throws. The paper is cut before PrintDocument is called last.
 */
using EINV.SDK.Models;
using ESC_POS_USB_NET.Enums;
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Globalization;
using System.Linq;
using System.Security.Cryptography;
using System.Text;


namespace EINV.SDK
{
    public static class Extensions
    {
        public static void PrintESCPOSAllowance(this D0401Allowance allowance, string printerName, Bitmap Logo = null)
        {
            ESCPOS printer = new ESCPOS(printerName, "utf-8");

            if (Logo != null)
            {
                printer.PrintLogo(Logo, (float)390, (float)150);
            }
            else
            {
                printer.AlignCenter();
                // This is GS ! 0x11: ESC/POS character size with both width and height doubled,
                // which makes the seller name stand out.
                printer.Append("\u001D!\u0011");
                printer.SetLineHeight(30);
                printer.Append(Encoding.GetEncoding("big5").GetBytes(allowance.Seller.Name));
                printer.NewLine();
            }

            printer.AlignCenter();
            // GS ! 0 restores normal character size for the rest of the receipt. It is sent on
            // both branches, so the enlarged size from the no-logo header never carries over.
            printer.Append("\u001D!\0");
            printer.SetLineHeight(70);
            printer.BoldMode(PrinterModeState.On);
            printer.Append(Encoding.GetEncoding("big5").GetBytes("營業人銷貨退回、進貨退出或"));
            printer.NewLine();
            printer.Append(Encoding.GetEncoding("big5").GetBytes("折讓證明單"));
            printer.NewLine();
            printer.BoldMode(PrinterModeState.Off);

            // AllowanceDate must be an eight-digit yyyyMMdd string. It is reprinted as yyyy-MM-dd,
            // and any other shape throws FormatException before anything further is appended.
            DateTime dt = DateTime.ParseExact(allowance.AllowanceDate, "yyyyMMdd", CultureInfo.InvariantCulture);
            printer.Append(Encoding.GetEncoding("big5").GetBytes(dt.ToString("yyyy-MM-dd")));
            printer.NewLine();

            printer.AlignLeft();
            printer.Append(Encoding.GetEncoding("big5").GetBytes("賣方統編：" + allowance.Seller.Identifier));
            printer.NewLine();

            printer.Append(Encoding.GetEncoding("big5").GetBytes("賣方名稱：" + allowance.Seller.Name));
            printer.NewLine();

            // The original invoice date is printed exactly as stored, without reformatting.
            printer.Append(Encoding.GetEncoding("big5").GetBytes("發票開立時間：" + allowance.ProductItem.First().OriginalInvoiceDate));
            printer.NewLine();

            printer.BoldMode(PrinterModeState.On);
            // A missing invoice number prints an empty bold line instead of failing.
            printer.Append(Encoding.GetEncoding("big5").GetBytes((allowance.ProductItem.First().OriginalInvoiceNumber ?? "")));
            printer.NewLine();
            printer.BoldMode(PrinterModeState.Off);

            printer.Append(Encoding.GetEncoding("big5").GetBytes("買方統編：" + allowance.Buyer.Identifier));
            printer.NewLine();

            printer.Append(Encoding.GetEncoding("big5").GetBytes("買方名稱：" + allowance.Buyer.Name));
            printer.NewLine();

            printer.Separator();
            printer.Append(Encoding.GetEncoding("big5").GetBytes("品名"));
            printer.NewLine();
            printer.Append(Encoding.GetEncoding("big5").GetBytes(" 單價 數量 *金額(不含稅之進貨額)"));
            printer.NewLine();

            foreach (var product in allowance.ProductItem)
            {
                // The cast to int drops any fractional part of the quantity, so 2.5 prints as "*
                // 2".
                string quantity = "* " + ((int)product.Quantity).ToString();
                string unitPrice = Extention.ToTax(product.UnitPrice).ToString();
                string amount = product.Amount.ToString();
                string description = (product.OriginalDescription);
                printer.Append(Encoding.GetEncoding("big5").GetBytes(description ?? ""));
                printer.NewLine();
                // The columns are 10, 10 and 12 characters wide, 32 in all. PadLeft only pads, so
                // a longer value is not cut and pushes the later columns to the right.
                printer.Append(Encoding.GetEncoding("big5").GetBytes(unitPrice.PadLeft(10, ' ')));
                printer.Append(Encoding.GetEncoding("big5").GetBytes(quantity.PadLeft(10, ' ')));
                printer.Append(Encoding.GetEncoding("big5").GetBytes(amount.PadLeft(12, ' ')));
                printer.NewLine();
            }

            printer.Separator();
            printer.Append(Encoding.GetEncoding("big5").GetBytes(string.Format("共{0}項", allowance.ProductItem.Count)));
            printer.NewLine();
            string TaxType = string.Empty;
            // The tax type comes from the first item only. Any value other than the two matched
            // cases leaves the label followed by nothing.
            switch ((TaxTypeEnum)allowance.ProductItem.First().TaxType)
            {
                case TaxTypeEnum.應稅: TaxType = "TX"; break;
                case TaxTypeEnum.零稅率: TaxType = "TZ"; break;
                default: break;
            }
            printer.Append(Encoding.GetEncoding("big5").GetBytes("課稅別：" + TaxType));
            printer.NewLine();
            printer.Append(Encoding.GetEncoding("big5").GetBytes("營業稅額合計：" + allowance.TaxAmount.ToString().PadLeft(18, ' ')));
            printer.NewLine();
            printer.Append(Encoding.GetEncoding("big5").GetBytes("金額(不含稅之進貨額)合計：" + allowance.TotalAmount.ToString().PadLeft(6, ' ')));
            printer.NewLine();
            // The three extra blank lines leave room to sign above the signature label.
            printer.NewLine();
            printer.NewLine();
            printer.NewLine();
            printer.Append(Encoding.GetEncoding("big5").GetBytes("簽收人："));
            printer.NewLine();
            printer.FullPaperCut();
            printer.PrintDocument();
        }
    }
}
