/*
 * Converts a redeem transaction between its properties and a fixed-width 400-character message.
 * Data joins 26 fields, each padded to its width, and Set reads the same fields back from matching
 * offsets, so the widths in the two members must stay in step. Set builds and returns a new
 * RedeemData instead of filling the current one.
 */
using System;

namespace ZalveTo {
    public class RedeemData : BaseData {
        /// <summary>
        /// 輸出電文
        /// </summary>
        public string Data {
            // Each {0,n} right-aligns the value in at least n characters, padding with spaces, and
            // does not truncate, so each value must fit its width for the offsets in Set to line
            // up. A null enum cast to int? formats as blanks.
            get {
                // Scale factor that pairs with the division by 100 that Set applies to the
                // transaction amount.
                int price = 100;
                return
                    String.Format("{0,2:00}", (int)TransType) +
                    String.Format("{0,2:00}", (int?)HostID) +
                    String.Format("{0,6}", InvoiceNo) +
                    String.Format("{0,19}", CardNo) +
                    String.Format("{0,4:yyMM}", CardExpireDate) +
                    String.Format("{0,12}", TransAmount * price) +
                    String.Format("{0,6:yyMMdd}", TransDateTime) +
                    String.Format("{0,6:HHmmss}", TransDateTime) +
                    String.Format("{0,9}", ApprovalNo) +
                    String.Format("{0,12}", AuthAmount) +
                    String.Format("{0,4:00}", (int?)ECRResponseCode) +
                    String.Format("{0,8}", EDCTerminalID) +
                    String.Format("{0,12}", ReferenceNo) +
                    String.Format("{0,12}", ExpAmount) +
                    String.Format("{0,18}", StoreId) +
                    String.Format("{0,2}", (int?)StartGetPAN) +
                    String.Format("{0,3}", IssuerId) +
                    String.Format("{0,1}", (int?)CardType) +
                    String.Format("{0,6}", Filler) +
                    String.Format("{0,50}", ElectronicInvoice) +
                    String.Format("{0,15}", MerchantID) +
                    String.Format("{0,6}", BatchNo) +
                    String.Format("{0,2}", (int?)EntryMode) +
                    String.Format("{0,16}", TCCode) +
                    String.Format("{0,40}", CardHolderName) +
                    String.Format("{0,127}", Reserve);
            }
        }

        /// <summary>
        /// 設定輸入資料
        /// </summary>
        /// <param name="data">輸入資料</param>
        public override BaseData Set(string data) {
            // The input must be at least 400 characters long, or Substring throws
            // ArgumentOutOfRangeException.
            RedeemData t = new RedeemData();

            t.TransType = ParseEnum<TransTypeEnum>(data.Substring(0, 2));
            t.HostID = ParseEnum<HostIDEnum>(data.Substring(2, 2));
            t.InvoiceNo = ParseString(data.Substring(4, 6));
            t.CardNo = ParseString(data.Substring(10, 19));
            // Expiry arrives as yyMM, and the code adds the century 20 and day 01, so 2512 becomes
            // 2025/12/01 before parsing.
            t.CardExpireDate = ParseDateTime("20" + data.Substring(29, 2) + "/" + data.Substring(31, 2) + "/01");
            // Twelve digits with two implied decimals, so 000000012345 gives 123.45.
            t.TransAmount = ParseDecimal(data.Substring(33, 12)) / 100;
            // Rebuilds the yyMMdd and HHmmss fields into a 20yy/MM/dd HH:mm:ss string for parsing.
            t.TransDateTime = ParseDateTime(
                "20" + data.Substring(45, 2) + "/" +
                data.Substring(47, 2) + "/" +
                data.Substring(49, 2) + " " +
                data.Substring(51, 2) + ":" +
                data.Substring(53, 2) + ":" +
                data.Substring(55, 2));
            t.ApprovalNo = ParseString(data.Substring(57, 9));
            // Unlike TransAmount, AuthAmount and ExpAmount are not divided by 100.
            t.AuthAmount = ParseDecimal(data.Substring(66, 12));
            t.ECRResponseCode = ParseEnum<ResponseCodeEnum>(data.Substring(78, 4));
            t.EDCTerminalID = ParseString(data.Substring(82, 8));
            t.ReferenceNo = ParseString(data.Substring(90, 12));
            t.ExpAmount = ParseDecimal(data.Substring(102, 12));
            t.StoreId = ParseString(data.Substring(114, 18));
            // This two-character field is read with the transaction type codes.
            t.StartGetPAN = ParseEnum<TransTypeEnum>(data.Substring(132, 2));
            t.IssuerId = ParseString(data.Substring(134, 3));
            t.CardType = ParseEnum<CardTypeEnum>(data.Substring(137, 1));
            t.Filler = ParseString(data.Substring(138, 6));
            t.ElectronicInvoice = ParseString(data.Substring(144, 50));
            t.MerchantID = ParseString(data.Substring(194, 15));
            t.BatchNo = ParseString(data.Substring(209, 6));
            t.EntryMode = ParseEnum<EntryModeEnum>(data.Substring(215, 2));
            t.TCCode = ParseString(data.Substring(217, 16));
            t.CardHolderName = ParseString(data.Substring(233, 40));
            // The last field ends at offset 400, the full message length.
            t.Reserve = ParseString(data.Substring(273, 127));
            
            return t;
        }
    }
}
