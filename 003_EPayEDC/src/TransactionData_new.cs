/*
 * Converts a payment-terminal transaction record between typed properties and one fixed-width text
 * message. CreateData writes each property into its own column, padded with spaces. When no value
 * is longer than its width, the result is 600 characters. The string constructor reads the same
 * columns back, trims them, and turns blank numeric or enum columns into null. Every decimal
 * column except AuthAmount carries hundredths: writing multiplies by 100 and reading divides by
 * 100. Also provides a general string-to-type converter, a double-hex SHA-1 helper, and enums
 * whose values are the codes carried in the enum columns.
 */
using System;
using System.Linq;
using System.Text;
using System.ComponentModel;

namespace EPayEDC
{
    /// <summary>
    /// Each property maps to one column. The widths and order are set in CreateData and the start
    /// offsets in the string constructor, so adding or resizing a field means changing both
    /// together.
    /// </summary>
    public class TransactionData
    {

        //交易類別
        public TransTypeEnum? TransType { get; set; }

        //授權銀行
        public HostIDEnum? HostID { get; set; }

        //刷卡機交易代號
        public string InvoiceNo { get; set; }

        //卡號
        public string CardNo { get; set; }

        //卡號有效期限
        public string CardExpireDate { get; set; }

        //交易金額
        public decimal? TransAmount { get; set; }

        //交易日期
        public string TransDate { get; set; }

        //交易時間
        public string TransTime { get; set; }

        //授權碼
        public string ApprovalNo { get; set; }

        //授權金額
        public decimal? AuthAmount { get; set; }

        //授權結果
        public ResponseCodeEnum? ECRResponseCode { get; set; }

        //特店代號
        public string EDCTerminalID { get; set; }

        //調單編號
        public string ReferenceNo { get; set; }

        //實付金額
        public decimal? ExpAmount { get; set; }

        /// <summary>
        /// StoreID occupies characters 114 to 131, an 18-character column.
        /// </summary>
        public string StoreID { get; set; }

        //讀卡開始交易類型，請參考附錄5.5讀卡開始交易類型表。
        public StartTransTypeEnum? StartGetPAN { get; set; }

        //發卡銀行
        public string IssuerID { get; set; }

        //卡號類別
        public CardTypeEnum? CardType { get; set; }

        //分期期數
        public decimal? Filler { get; set; }

        //電子發票條碼
        public string ElectronicInvoice { get; set; }

        //平台服務業者代號，快樂的iPass 特約機 ID 即為平台服務業者代號。
        public string MerchantID { get; set; }

        //批次號
        public string BatchNo { get; set; }

        //讀卡方式
        public EntryModeEnum? EntryMode { get; set; }

        //TC Code
        public string TCCode { get; set; }

        //持卡人姓名
        public string CardHolderName { get; set; }

        //票證種類
        public TicketTypeEnum? TicketType { get; set; }

        //票證卡號
        public string TicketCardNumber { get; set; }

        //交易調閱號
        public string TicketReferenceNumber { get; set; }

        //票證批次號碼
        public string TicketBatchNumber { get; set; }

        //交易前餘額
        public decimal? TicketPreBalance { get; set; }

        //交易金額(票證)
        public decimal? TicketAutoloadAmount { get; set; }

        //交易後餘額
        public decimal? TicketBalance { get; set; }

        //票證Sam卡號
        public string TicketSAMID { get; set; }

        //票證Store ID
        public string TicketStoreID { get; set; }

        //票證交易失敗訊息
        public string TicketErrorCode { get; set; }

        //折抵扣點數
        public string RedemptionData { get; set; }

        //掃碼資訊
        public string ScanData { get; set; }

        //掃碼資訊接收端索引
        public ScanDataIndexEnum? ScanDataIndex { get; set; }

        //掃碼資訊接收端訂單編號
        public string ScanDataOrderNo { get; set; }

        //PrinterDisable
        public string PrinterDisable { get; set; }

        // transactionID
        public string TransactionID { get; set; }

        // 保留欄位 
        public string Reserve { get; set; }

        /// <summary>
        /// A positive alignment right-aligns the value and pads it on the left with spaces; only
        /// ScanData uses a negative width, which left-aligns it. Alignment pads but never
        /// truncates, so a value longer than its width pushes every later column out of position. A
        /// null becomes spaces of the full width. Example: TransAmount 123.45 is cast to double and
        /// multiplied by 100, giving 12345, which is written as "       12345".
        /// </summary>
        public string CreateData()
        {
            // 42 entries whose widths add up to 600. Enum fields are cast to int? so their numeric
            // code is written, and the "00" or "0000" format adds leading zeros: HostID 信用卡
            // becomes "02" and ECRResponseCode TimeOut becomes "0003". ScanDataIndex has no cast,
            // so its member name is written instead.
            string[] functionStrAry = new string[42]
            {
                string.Format("{0,2:00}",(int?)TransType)
                , string.Format("{0,2:00}",(int?)HostID)
                , string.Format("{0,6}",InvoiceNo)
                , string.Format("{0,19}",CardNo)
                , string.Format("{0,4}",CardExpireDate)
                , string.Format("{0,12}",(double?)TransAmount *100)
                , string.Format("{0,6}",TransDate)
                , string.Format("{0,6}",TransTime)
                , string.Format("{0,9}",ApprovalNo)
                , string.Format("{0,12}",AuthAmount)
                , string.Format("{0,4:0000}",(int?)ECRResponseCode)
                , string.Format("{0,8}",EDCTerminalID)
                , string.Format("{0,12}",ReferenceNo)
                , string.Format("{0,12}",(double?)ExpAmount *100)
                , string.Format("{0,18}",StoreID)
                , string.Format("{0,2:00}",(int?)StartGetPAN)
                , string.Format("{0,3}",IssuerID)
                , string.Format("{0,1}",(int?)CardType)
                , string.Format("{0,6}",(double?)Filler*100)
                , string.Format("{0,50}",ElectronicInvoice)
                , string.Format("{0,15}",MerchantID)
                , string.Format("{0,6}",BatchNo)
                , string.Format("{0,2:00}",(int?)EntryMode)
                , string.Format("{0,16}",TCCode)
                , string.Format("{0,40}",CardHolderName)
                , string.Format("{0,1}",(int?)TicketType)
                , string.Format("{0,19}",TicketCardNumber)
                , string.Format("{0,10}",TicketReferenceNumber)
                , string.Format("{0,10}",TicketBatchNumber)
                , string.Format("{0,10}",(double?)TicketPreBalance *100)
                , string.Format("{0,10}",(double?)TicketAutoloadAmount *100)
                , string.Format("{0,10}",(double?)TicketBalance *100)
                , string.Format("{0,16}",TicketSAMID)
                , string.Format("{0,10}",TicketStoreID)
                , string.Format("{0,20}",TicketErrorCode)
                , string.Format("{0,10}",RedemptionData)
                , string.Format("{0,-150}",ScanData)
                , string.Format("{0,2}",ScanDataIndex)
                , string.Format("{0,20}",ScanDataOrderNo)
                , string.Format("{0,1}",PrinterDisable)
                , string.Format("{0,15}",TransactionID)
                , string.Format("{0,13}",Reserve)
            };
            // The parts are joined with no separator, so fields are recognized only by position,
            // as the string constructor shows.
            return string.Join("", functionStrAry);

        }

        /// <summary>
        /// Every property starts null, so CreateData on an untouched instance returns 600 spaces.
        /// </summary>
        public TransactionData()
        {
        }

        /// <summary>
        /// Parses a record in the CreateData layout. data must be at least 587 characters long, or
        /// Substring throws ArgumentOutOfRangeException. The last 13 columns are not read, so
        /// Reserve stays null. decimal.Parse throws on non-numeric text. Enum.Parse throws on text
        /// that is neither a member name nor a number, but it accepts a number with no matching
        /// member.
        /// </summary>
        public TransactionData(string data)
        {
           
            // Divisor that turns the hundredths in amount columns back into units. Example: "
            // 12345" parses to 12345, and 12345 / 100 = 123.45.
            byte travel = 100;
            // TransType is the only enum column not checked for blanks, so two blank leading
            // characters make Enum.Parse throw here.
            TransType = (TransTypeEnum)Enum.Parse(typeof(TransTypeEnum), data.Substring(0, 2));
            // The blank test uses the trimmed slice, while Enum.Parse receives the untrimmed one.
            HostID = string.IsNullOrEmpty(data.Substring(2, 2).Trim())? (HostIDEnum?)null : (HostIDEnum?)Enum.Parse(typeof(HostIDEnum), data.Substring(2, 2));

            // String columns are trimmed and kept even when empty, so a blank column becomes ""
            // rather than null.
            InvoiceNo = data.Substring(4, 6).Trim();
            CardNo = data.Substring(10, 19).Trim();
            CardExpireDate = data.Substring(29, 4).Trim();

            TransAmount = string.IsNullOrEmpty(data.Substring(33, 12).Trim()) ? (decimal?)null : decimal.Parse(data.Substring(33, 12)) / travel;
            // Unlike the other string columns, a blank date or time becomes null instead of "".
            TransDate = string.IsNullOrEmpty(data.Substring(45, 6).Trim()) ? null : data.Substring(45, 6).Trim();
            TransTime = string.IsNullOrEmpty(data.Substring(51, 6).Trim()) ? null : data.Substring(51, 6).Trim();
            ApprovalNo = data.Substring(57, 9).Trim();
            // AuthAmount is not divided by travel, matching CreateData, which writes it without
            // multiplying by 100.
            AuthAmount = string.IsNullOrEmpty(data.Substring(66, 12).Trim()) ? (decimal?)null : decimal.Parse(data.Substring(66, 12));
            // Four-digit column; "0003" parses to TimeOut.
            ECRResponseCode = string.IsNullOrEmpty(data.Substring(78, 4).Trim()) ? (ResponseCodeEnum?)null : (ResponseCodeEnum)Enum.Parse(typeof(ResponseCodeEnum), data.Substring(78, 4));
          
            EDCTerminalID = data.Substring(82, 8).Trim();
            ReferenceNo = data.Substring(90, 12).Trim();
            ExpAmount = string.IsNullOrEmpty(data.Substring(102, 12).Trim()) ? (decimal?)null : decimal.Parse(data.Substring(102, 12)) / travel;
            
            StoreID = data.Substring(114, 18).Trim();
            StartGetPAN = string.IsNullOrEmpty(data.Substring(132, 2).Trim()) ? (StartTransTypeEnum?)null : (StartTransTypeEnum)Enum.Parse(typeof(StartTransTypeEnum), data.Substring(132, 2));
        
            IssuerID = data.Substring(134, 3).Trim();
            // Single-character column, for example "1" becomes VISA.
            CardType = string.IsNullOrEmpty(data.Substring(137, 1).Trim()) ? (CardTypeEnum?)null : (CardTypeEnum?)Enum.Parse(typeof(CardTypeEnum), data.Substring(137, 1));
            // Uses the same hundredths scaling as the amounts: 3 is written as "   300" and read
            // back as 300 / 100 = 3.
            Filler = string.IsNullOrEmpty(data.Substring(138, 6).Trim()) ? (decimal?)null : decimal.Parse(data.Substring(138, 6)) / travel;
            ElectronicInvoice = data.Substring(144, 50).Trim();
            MerchantID = data.Substring(194, 15).Trim();
            BatchNo = data.Substring(209, 6).Trim();
            EntryMode = string.IsNullOrEmpty(data.Substring(215, 2).Trim()) ? (EntryModeEnum?)null : (EntryModeEnum?)Enum.Parse(typeof(EntryModeEnum), data.Substring(215, 2));

            TCCode = data.Substring(217, 16).Trim();
            CardHolderName = data.Substring(233, 40).Trim();
            TicketType = string.IsNullOrEmpty(data.Substring(273, 1).Trim()) ? (TicketTypeEnum?)null : (TicketTypeEnum?)Enum.Parse(typeof(TicketTypeEnum), data.Substring(273, 1));
            TicketCardNumber = data.Substring(274, 19).Trim();
            TicketReferenceNumber = data.Substring(293, 10).Trim();
            TicketBatchNumber = data.Substring(303, 10).Trim();
            TicketPreBalance = string.IsNullOrEmpty(data.Substring(313, 10).Trim()) ? (decimal?)null : decimal.Parse(data.Substring(313, 10)) / travel;
            TicketAutoloadAmount = string.IsNullOrEmpty(data.Substring(323, 10).Trim()) ? (decimal?)null : decimal.Parse(data.Substring(323, 10)) / travel;
            TicketBalance = string.IsNullOrEmpty(data.Substring(333, 10).Trim()) ? (decimal?)null : decimal.Parse(data.Substring(333, 10)) / travel;
            TicketSAMID = data.Substring(343, 16).Trim();
            TicketStoreID = data.Substring(359, 10).Trim();
            TicketErrorCode = data.Substring(369, 20).Trim();
            RedemptionData = data.Substring(389, 10).Trim();
            // ScanData is the one left-aligned column. Trim removes its trailing padding along
            // with any leading spaces.
            ScanData = data.Substring(399, 150).Trim();
            // Holds the member name that CreateData writes for this field. Enum.Parse accepts a
            // name as well as a number, so either form parses.
            ScanDataIndex = string.IsNullOrEmpty(data.Substring(549, 2).Trim()) ? (ScanDataIndexEnum?)null : (ScanDataIndexEnum?)Enum.Parse(typeof(ScanDataIndexEnum), data.Substring(549, 2));
            ScanDataOrderNo = data.Substring(551, 20).Trim();
            PrinterDisable = data.Substring(571, 1).Trim();
            // TransactionID ends at character 587, the last position read. The Reserve column
            // after it is ignored.
            TransactionID = data.Substring(572, 15).Trim();

        }

        /// <summary>
        /// Converts text through the TypeDescriptor converter for the given type, using the
        /// invariant culture. For example, "1.5" to decimal always uses the period as the decimal
        /// separator, whatever the machine's locale.
        /// </summary>
        public object Parse(string text, Type type)
        {
            //Use type converter
            return TypeDescriptor.GetConverter(type).ConvertFromString(null, System.Globalization.CultureInfo.InvariantCulture, text);
        }

        /// <summary>
        /// Hashes the UTF-8 bytes of text with SHA-1 and hex-encodes twice. The 20-byte digest
        /// first becomes 40 uppercase hex characters. The UTF-8 bytes of those characters are then
        /// hex-encoded again, giving 80 characters.
        /// </summary>
        public string SHA1(string text)
        {
            System.Security.Cryptography.SHA1CryptoServiceProvider sha1 = new System.Security.Cryptography.SHA1CryptoServiceProvider();
            byte[] OriginalCode = System.Text.Encoding.UTF8.GetBytes(text);
            // BitConverter.ToString yields pairs joined by dashes; removing the dashes leaves the
            // 40-character uppercase hex string.
            string SHAText = BitConverter.ToString(sha1.ComputeHash(OriginalCode)).Replace("-", "");

            // Each hex character is ASCII and so one byte, which becomes two hex digits. For
            // example, a digest hex beginning "A0" turns into "4130".
            byte[] chars = Encoding.UTF8.GetBytes(SHAText);
            return BitConverter.ToString(chars).Replace("-", "");
        }
    }

    //交易類別
    public enum TransTypeEnum
    {
        /// <summary>
        /// These values are the two-digit codes written for TransType. A leading zero in a C#
        /// literal does not change the value, so 01 is 1 and is written as "01".
        /// </summary>
        Sale信用卡銷售 = 01,
        Sale自助機的信用卡銷售 = 21,
        BarCodeSale掃碼銷售 = 22,

        Refund信用卡退貨 = 02,
        BarCodeRefund掃碼退貨 = 23,
        InstSale分期 = 03,
        InstRefund分期退貨 = 04,
        Redeem紅利 = 05,
        RedeemRefund紅利退貨 = 06,

        Offline = 18,
        PreAuth = 19,
        PreAuthComleteUPI = 20,

        Void取消 = 30,
        Settle結帳 = 50,
        GetPAN從刷卡機取得金融卡或信用卡卡號 = 60,
        Sale銷售兩段式交易 = 62,

        GetPAN自助機從刷卡機取得金融卡或信用卡卡號 = 63,
        Sale自助機的信用卡銷售兩段式交易 = 64,

        終止交易 = 70,
        EchoTest = 80,
        Reboot = 81,
        Terminate = 82,
        GetLastSuccessTransData = 83,

        EasyCard銷售 = 31,
        EasyCard退貨 = 32,
        EasyCard查詢 = 33,
        EasyCard現金加值 = 34,
        iPass銷售 = 41,
        iPass退貨 = 42,
        iPass查詢 = 43,
        iPass現金加值 = 44,
        iCash銷售 = 51,
        iCash退貨 = 52,
        iCash查詢 = 53,
        iCash現金加值 = 54,
    }

    //授權銀行
    public enum HostIDEnum
    {
        /// <summary>
        /// Two-digit HostID codes. A column holding "00" parses to 大來卡, while a blank column gives
        /// null.
        /// </summary>
        大來卡 = 00,
        美國運通 = 01,
        信用卡 = 02,
        財金SmartPay = 03,
        分期付款 = 04,
        紅利扣抵 = 05,
        銀聯卡 = 06,
        EasyCard = 11,
        iPass = 12,
        iCash = 13,
        掃碼支付 = 15,
    }

    //授權結果
    public enum ResponseCodeEnum
    {
        /// <summary>
        /// Written as four digits, so Approved is sent as "0000".
        /// </summary>
        Approved = 0,
        Error = 1,
        CallBankReferral = 2,
        TimeOut = 3,
        Fallback請改刷卡 = 11,
        插卡失敗 = 12,
        刷卡失敗 = 13,
        感應失敗 = 14,
        手機信用卡TwoTap交易 = 15,
        請改插晶片卡 = 16,
        晶片卡還在刷卡機晶片卡槽 = 17,
        線路不良 = 18,
        讀晶片卡失敗 = 19,
    }

    //讀卡開始交易類型
    public enum StartTransTypeEnum
    {
        /// <summary>
        /// Two-digit StartGetPAN codes, so 信用卡Sale is written as "01".
        /// </summary>
        信用卡Sale = 1,
        信用卡Refund = 2,
        分期Sale = 3,
        分期Refund = 4,
        紅利Sale = 5,
        紅利Refund = 6,
    }

    /// <summary>
    /// One-character CardType codes. No member has the value 0, though Enum.Parse still accepts "0"
    /// as a number.
    /// </summary>
    public enum CardTypeEnum
    {
        VISA = 1,
        MASTERCARD = 2,
        JCB = 3,
        UCARD = 4,
        DINERS = 5,
        AE = 6,
        SmartPay晶片金融卡 = 7,
        CUP銀聯卡 = 8,

    }
    /// <summary>
    /// Two-digit EntryMode codes. 03, 04 and 06 have no member, but Enum.Parse still accepts them
    /// as numbers.
    /// </summary>
    public enum EntryModeEnum
    {
        手輸卡號Manual = 01,
        刷卡Swipe = 02,

        插卡Insert = 05,
        感應Wave = 07,

        行動支付 = 08,

    }
    /// <summary>
    /// One-character TicketType codes; the value 2 has no member.
    /// </summary>
    public enum TicketTypeEnum
    {
        ECC悠遊卡 = 1,
        iPass = 3,
        iCash = 4,

    }

    /// <summary>
    /// Written and read by member name, so these numeric values come into play only when the column
    /// holds digits.
    /// </summary>
    public enum ScanDataIndexEnum
    {
        CH = 00,
        LI = 01,
        JK = 02,
        We = 03,
        Al = 04,
        Pi = 05,
        fr = 06,
        EW = 07,
        GM = 08,
        TP = 09,
        PX = 10,
        OP = 11,
        ES = 12,


    }
}
