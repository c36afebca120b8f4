/*
 * Converts between typed card-terminal fields and one fixed-width 400-character text message.
 * BaseData holds every field as a nullable property and supplies parsers that tolerate blank
 * fields. GeneralData and InstallmentData each write their fields through a Data getter and read
 * them back through Set at matching offsets. Both layouts use the same widths outside offsets 134
 * to 143, but offsets 66 and 102 hold different amounts in each. Set never fills the instance it
 * is called on: it returns a new object, so a blank instance can act as the parser for a reply.
 */
using System;
using System.Linq;
using System.Text;
using System.Security.Cryptography;

namespace ZalveTo
{
    /// <summary>
    /// 定義刷卡機電文資料格式
    /// </summary>
    abstract public class BaseData
    {
        /// <summary>
        /// 交易種類，可為 TransTypeEnum.SALE(銷售交易QR)
        /// </summary>
        public TransTypeEnum? TransType { set; get; }

        /// <summary>
        /// EDC 的交易銀行
        /// </summary>
        public HostIDEnum? HostID { get; set; }

        /// <summary>
        /// 調閱碼，銷售交易不須填，重送或退貨交易為原先授權交易之調閱碼
        /// </summary>
        public string InvoiceNo { get; set; }

        /// <summary>
        /// 交易卡號(卡號長度可變動)
        /// </summary>
        public string CardNo { get; set; }

        /// <summary>
        /// 卡有效期限
        /// </summary>
        public DateTime? CardExpireDate { get; set; }

        /// <summary>
        /// 實際交易金額，傳送電文時會自動*100，例如實際交易金額為$25,則電文欄位為2500
        /// </summary>
        public decimal? TransAmount { get; set; }

        /// <summary>
        /// 請將年月日時分秒串接為datetime格式
        /// </summary>
        public DateTime? TransDateTime { set; get; }

        /// <summary>
        /// 刷卡機會帶回，可以不需要輸入
        /// </summary>
        public string ApprovalNo { set; get; }

        /// <summary>
        /// 頭期款
        /// </summary>
        public decimal? DownPayment { set; get; }

        /// <summary>
        /// 授權金額
        /// </summary>
        public decimal? AuthAmount { set; get; }

        /// <summary>
        /// 刷卡機應答碼
        /// </summary>
        public ResponseCodeEnum? ECRResponseCode { set; get; }

        /// <summary>
        /// EDC 機號
        /// </summary>
        public string EDCTerminalID { set; get; }

        /// <summary>
        /// 銀行交易序號
        /// </summary>
        public string ReferenceNo { set; get; }

        /// <summary>
        /// 每期付款金額
        /// </summary>
        public decimal? EachPayment { set; get; }

        /// <summary>
        /// 刷卡之後剩下的金額，若是信用卡付款正常情況為0，餘額支付則為剩餘的金額，例如刷卡金額總和100元，刷卡交易2000 點，剩餘80 元需要以信用卡付款，則expAmount欄位顯示80元(信用卡授權20元)
        /// </summary>
        public decimal? ExpAmount { get; set; }

        /// <summary>
        /// 商店代號
        /// </summary>
        public string StoreId { set; get; }

        /// <summary>
        /// 緊急二段式交易
        /// </summary>
        public TransTypeEnum? StartGetPAN { get; set; }

        /// <summary>
        /// 分期付款期數
        /// </summary>
        public int? Period { set; get; }

        /// <summary>
        /// 發卡銀行
        /// </summary>
        public string IssuerId { get; set; }

        /// <summary>
        /// 卡別
        /// </summary>
        public CardTypeEnum? CardType { set; get; }

        /// <summary>
        /// 保留欄位
        /// </summary>
        public string Filler { set; get; }

        /// <summary>
        /// 每月利息費
        /// </summary>
        public decimal? InsterestAmt { get; set; }

        /// <summary>
        /// 電子發票
        /// </summary>
        public string ElectronicInvoice { set; get; }

        /// <summary>
        /// 特約商店號
        /// </summary>
        public string MerchantID { get; set; }

        /// <summary>
        /// 批次編號
        /// </summary>
        public string BatchNo { get; set; }

        /// <summary>
        /// 刷卡機傳送欄位，1：IC卡界接觸為：02、2：非IC卡：01
        /// </summary>
        public EntryModeEnum? EntryMode { set; get; }

        /// <summary>
        /// EMV 交易資料
        /// </summary>
        public string TCCode { set; get; }

        /// <summary>
        /// 卡友姓名
        /// </summary>
        public string CardHolderName { get; set; }

        /// <summary>
        /// 保留欄位
        /// </summary>
        public string Reserve { get; set; }

        /// <summary>
        /// Implementations read a received message at fixed offsets and return a new object of
        /// their own type. EDC.Receive calls this on a blank prototype, passing the 400 characters
        /// that follow the first received character.
        /// </summary>
        abstract public BaseData Set(string data);

        /// <summary>
        /// SHA1 加密碼
        /// </summary>
        /// <param name="text">原始字串</param>
        /// <returns>加密後字串</returns>
        public string SHA1(string text)
        {
            // The digest is hex-encoded twice. The 20-byte hash becomes 40 uppercase hex
            // characters, and the ASCII codes of those characters are hex-encoded again, so the
            // result is always 80 characters long.
            SHA1CryptoServiceProvider sh1 = new SHA1CryptoServiceProvider();
            // Encoding.ASCII replaces any non-ASCII character with '?' before hashing.
            Byte[] dataByteArray = Encoding.ASCII.GetBytes(text);
            string result = BitConverter.ToString(sh1.ComputeHash(dataByteArray)).Replace("-", "");
            return BitConverter.ToString(Encoding.ASCII.GetBytes(result)).Replace("-", "");
        }


        /// <summary>
        /// Turns an all-blank field into null and otherwise returns the field untouched, so
        /// right-aligned padding spaces stay in the value. data must not be null, because Trim is
        /// called on it.
        /// </summary>
        public string ParseString(string data)
        {
            if (!string.IsNullOrEmpty(data.Trim()))
                return data;
            else
                return null;
        }

        /// <summary>
        /// 將刷卡機帶回來的string，轉換成decimal?
        /// </summary>
        /// <param name="data">刷卡機帶回來的string</param>
        /// <returns>轉換後的decimal?</returns>
        public decimal? ParseDecimal(string data)
        {
            // A blank field gives null. Otherwise decimal.Parse reads the field with the current
            // culture. It accepts surrounding padding spaces but throws FormatException on any
            // other text, so one bad numeric field aborts the whole Set call.
            if (!string.IsNullOrEmpty(data.Trim()))
                return decimal.Parse(data);
            else
                return null;
        }

        /// <summary>
        /// 將刷卡機帶回來的string，轉換成int?
        /// </summary>
        /// <param name="data">刷卡機帶回來的string</param>
        /// <returns>轉換後的int?</returns>
        public int? ParseInt(string data)
        {
            // Follows the same rule as ParseDecimal: blank gives null, padded digits parse, and
            // anything else throws. For example, " 6" becomes 6.
            if (!string.IsNullOrEmpty(data.Trim()))
                return int.Parse(data);
            else
                return null;
        }


        /// <summary>
        /// 將刷卡機帶回來的string，轉換成Date?
        /// </summary>
        /// <param name="data">刷卡機帶回來的string</param>
        /// <returns>轉換後的Date?</returns>
        public DateTime? ParseDateTime(string data)
        {
            // Unlike the numeric parsers, this swallows every failure, so an unreadable or
            // all-blank date simply leaves the property null. Parsing uses the current culture.
            try
            {
                return DateTime.Parse(data);
            }
            catch
            {
                return null;
            }
        }



        /// <summary>
        /// 將刷卡機帶回來的string，轉換成enum?
        /// </summary>
        /// <typeparam name="T">where T is enum</typeparam>
        /// <param name="data">刷卡機帶回來的string</param>
        /// <returns>轉換後的enum?</returns>
        public T? ParseEnum<T>(string data) where T : struct
        {
            // Enum.Parse accepts either a member name or a digit string, so "01" maps to the
            // member whose value is 1. A number with no named member still produces that value.
            // Blank or unknown text is caught and returns null.
            try
            {
                return (T)Enum.Parse(typeof(T), data);
            }
            catch
            {
                return null;
            }
        }

    }

    /// <summary>
    /// Layout for ordinary sale, refund, void and settlement messages. Here offset 66 carries the
    /// authorised amount and offset 102 the remaining amount.
    /// </summary>
    public class GeneralData : BaseData
    {

        public GeneralData()
        {
        }

        /// <summary>
        /// data must be at least 400 characters long, or Substring throws
        /// ArgumentOutOfRangeException. Each slice passes through a parser that tolerates blanks,
        /// so fields the terminal left empty come back as null.
        /// </summary>
        public override BaseData Set(string data)
        {
            GeneralData result = new GeneralData();
            result.TransType = ParseEnum<TransTypeEnum>(data.Substring(0, 2));
            result.HostID = ParseEnum<HostIDEnum>(data.Substring(2, 2));
            result.InvoiceNo = ParseString(data.Substring(4, 6));
            result.CardNo = ParseString(data.Substring(10, 19));
            // The four expiry characters are read as a two-digit year followed by a month. They
            // become the first day of that month in the 2000s: YYMM turns into 20YY/MM/01.
            result.CardExpireDate = ParseDateTime("20" + data.Substring(29, 2) + "/" + data.Substring(31, 2) + "/01");
            // Amounts travel as hundredths with no decimal point, so a twelve-character field
            // reading 2500 becomes 25. A blank field stays null, because null divided by 100 is
            // null.
            result.TransAmount = ParseDecimal(data.Substring(33, 12)) / 100;
            // The date and time pieces starting at offset 45 are joined with slashes, a space and
            // colons into text for ParseDateTime. If the joined text does not parse, the property
            // is left null.
            result.TransDateTime = ParseDateTime(data.Substring(45, 4) + "/" + data.Substring(49, 2) + "/" + data.Substring(51, 2)
                                                                         + " " + data.Substring(53, 2) + ":" + data.Substring(55, 2) + ":" + data.Substring(57, 2));
            result.ApprovalNo = ParseString(data.Substring(57, 9));
            result.AuthAmount = ParseDecimal(data.Substring(66, 12)) / 100;
            result.ECRResponseCode = ParseEnum<ResponseCodeEnum>(data.Substring(78, 4));
            result.EDCTerminalID = ParseString(data.Substring(82, 8));
            result.ReferenceNo = ParseString(data.Substring(90, 12));
            result.ExpAmount = ParseDecimal(data.Substring(102, 12));
            result.StoreId = ParseString(data.Substring(114, 18));
            result.StartGetPAN = ParseEnum<TransTypeEnum>(data.Substring(132, 2));
            result.IssuerId = ParseString(data.Substring(134, 3));
            result.CardType = ParseEnum<CardTypeEnum>(data.Substring(137, 1));
            result.Filler = ParseString(data.Substring(138, 6));
            result.ElectronicInvoice = ParseString(data.Substring(144, 50));
            result.MerchantID = ParseString(data.Substring(194, 15));
            result.BatchNo = ParseString(data.Substring(209, 6));
            result.EntryMode = ParseEnum<EntryModeEnum>(data.Substring(215, 2));
            result.TCCode = ParseString(data.Substring(217, 16));
            result.CardHolderName = ParseString(data.Substring(233, 40));

            // The final 127-character reserve field ends at offset 400, the full message length.
            result.Reserve = ParseString(data.Substring(273, 127));
            return result;
        }

        /// <summary>
        /// 要傳輸給刷卡機的電文字串
        /// </summary>
        public string Data
        {
            get
            {
                // Twenty-six fields, each right-aligned and space-padded to its width, concatenate
                // to 400 characters when every value fits. Composite formatting never truncates,
                // so an over-long value shifts every field after it.
                string[] data = new string[26];

                // TransType is required: casting a null TransType to int throws
                // InvalidOperationException. The other enums are cast to int?, so a null one
                // prints as spaces. The 00 format writes a value of 1 as "01".
                data[0] = string.Format("{0,2:00}", (int)TransType);
                data[1] = string.Format("{0,2:00}", (int?)HostID);
                data[2] = string.Format("{0,6}", InvoiceNo);
                data[3] = string.Format("{0,19}", CardNo);
                // A null date formats as empty text and is padded to spaces. Otherwise the expiry
                // prints as four digits, year then month.
                data[4] = string.Format("{0,4:yyMM}", CardExpireDate);
                // The multiplication keeps the decimal's scale, so 25m prints as 2500 but 25.50m
                // prints as 2550.00 inside the 12-character field.
                data[5] = string.Format("{0,12}", TransAmount * 100);
                // The transaction moment is split into a six-digit date field and a six-digit time
                // field, twelve characters in all.
                data[6] = string.Format("{0,6:yyMMdd}", TransDateTime);
                data[7] = string.Format("{0,6:HHmmss}", TransDateTime);
                data[8] = string.Format("{0,9}", ApprovalNo);
                data[9] = string.Format("{0,12}", AuthAmount);
                data[10] = string.Format("{0,4:00}", (int?)ECRResponseCode);
                data[11] = string.Format("{0,8}", EDCTerminalID);
                data[12] = string.Format("{0,12}", ReferenceNo);
                data[13] = string.Format("{0,12}", ExpAmount);
                data[14] = string.Format("{0,18}", StoreId);
                // These enum fields have no 00 format, so a single-digit value is padded with a
                // leading space rather than a zero.
                data[15] = string.Format("{0,2}", (int?)StartGetPAN);
                data[16] = string.Format("{0,3}", IssuerId);
                data[17] = string.Format("{0,1}", (int?)CardType);
                data[18] = string.Format("{0,6}", Filler);
                data[19] = string.Format("{0,50}", ElectronicInvoice);
                data[20] = string.Format("{0,15}", MerchantID);
                data[21] = string.Format("{0,6}", BatchNo);
                data[22] = string.Format("{0,2}", (int?)EntryMode);
                data[23] = string.Format("{0,16}", TCCode);
                data[24] = string.Format("{0,40}", CardHolderName);
                data[25] = string.Format("{0,127}", Reserve);

                return string.Concat(data);
            }
        }
    }

    /// <summary>
    /// Layout for instalment messages. It has the same total length as GeneralData, but offset 66
    /// holds the down payment and offset 102 the payment per period. Offsets 134 to 143 hold
    /// period, filler, card type and monthly interest.
    /// </summary>
    public class InstallmentData : BaseData
    {
        /// <summary>
        /// Reads the same 400-character frame as GeneralData.Set but fills the instalment fields.
        /// DownPayment, EachPayment and InsterestAmt are taken as written, with no division by 100.
        /// </summary>
        public override BaseData Set(string data)
        {
            InstallmentData result = new InstallmentData();
            result.TransType = ParseEnum<TransTypeEnum>(data.Substring(0, 2));
            result.HostID = ParseEnum<HostIDEnum>(data.Substring(2, 2));
            result.InvoiceNo = ParseString(data.Substring(4, 6));
            result.CardNo = ParseString(data.Substring(10, 19));
            result.CardExpireDate = ParseDateTime("20" + data.Substring(29, 2) + "/" + data.Substring(31, 2) + "/01");
            result.TransAmount = ParseDecimal(data.Substring(33, 12)) / 100;
            result.TransDateTime = ParseDateTime(data.Substring(45, 4) + "/" + data.Substring(49, 2) + "/" + data.Substring(51, 2)
                                                                         + " " + data.Substring(53, 2) + ":" + data.Substring(55, 2) + ":" + data.Substring(57, 2));

            result.ApprovalNo = ParseString(data.Substring(57, 9));
            result.DownPayment = ParseDecimal(data.Substring(66, 12));
            result.ECRResponseCode = ParseEnum<ResponseCodeEnum>(data.Substring(78, 4));
            result.EDCTerminalID = ParseString(data.Substring(82, 8));
            result.ReferenceNo = ParseString(data.Substring(90, 12));
            result.EachPayment = ParseDecimal(data.Substring(102, 12));
            result.StoreId = ParseString(data.Substring(114, 18));
            result.StartGetPAN = ParseEnum<TransTypeEnum>(data.Substring(132, 2));
            // The two-character period is parsed as an int, so " 6" and "06" both give 6, and a
            // blank gives null.
            result.Period = ParseInt(data.Substring(134, 2));
            result.Filler = ParseString(data.Substring(136, 1));
            result.CardType = ParseEnum<CardTypeEnum>(data.Substring(137, 1));
            result.InsterestAmt = ParseDecimal(data.Substring(138, 6));
            result.ElectronicInvoice = ParseString(data.Substring(144, 50));
            result.MerchantID = ParseString(data.Substring(194, 15));
            result.BatchNo = ParseString(data.Substring(209, 6));
            result.EntryMode = ParseEnum<EntryModeEnum>(data.Substring(215, 2));
            result.TCCode = ParseString(data.Substring(217, 16));
            result.CardHolderName = ParseString(data.Substring(233, 40));

            result.Reserve = ParseString(data.Substring(273, 127));
            return result;
        }

        /// <summary>
        /// 要傳輸給刷卡機的電文字串
        /// </summary>
        public string Data
        {
            get
            {
                // Uses twenty-seven fields, one more than GeneralData, because the 10-character
                // block at offset 134 is split four ways (2, 1, 1 and 6). The message still totals
                // 400 characters.
                string[] data = new string[27];

                data[0] = string.Format("{0,2:00}", (int)TransType);
                data[1] = string.Format("{0,2:00}", (int?)HostID);
                data[2] = string.Format("{0,6}", InvoiceNo);
                data[3] = string.Format("{0,19}", CardNo);
                data[4] = string.Format("{0,4:yyMM}", CardExpireDate);
                data[5] = string.Format("{0,12}", TransAmount * 100);
                data[6] = string.Format("{0,6:yyMMdd}", TransDateTime);
                data[7] = string.Format("{0,6:HHmmss}", TransDateTime);
                data[8] = string.Format("{0,9}", ApprovalNo);
                data[9] = string.Format("{0,12}", DownPayment);
                data[10] = string.Format("{0,4:00}", (int?)ECRResponseCode);
                data[11] = string.Format("{0,8}", EDCTerminalID);
                data[12] = string.Format("{0,12}", ReferenceNo);
                data[13] = string.Format("{0,12}", EachPayment);
                data[14] = string.Format("{0,18}", StoreId);
                data[15] = string.Format("{0,2}", (int?)StartGetPAN);
                // Period and Filler are right-aligned without zero padding, so a period of 6 is
                // sent as a space followed by 6.
                data[16] = string.Format("{0,2}", Period);
                data[17] = string.Format("{0,1}", Filler);
                data[18] = string.Format("{0,1}", (int?)CardType);
                data[19] = string.Format("{0,6}", InsterestAmt);
                data[20] = string.Format("{0,50}", ElectronicInvoice);
                data[21] = string.Format("{0,15}", MerchantID);
                data[22] = string.Format("{0,6}", BatchNo);
                data[23] = string.Format("{0,2}", (int?)EntryMode);
                data[24] = string.Format("{0,16}", TCCode);
                data[25] = string.Format("{0,40}", CardHolderName);
                data[26] = string.Format("{0,127}", Reserve);


                return string.Concat(data);
            }
        }
    }

}
