/*
 * Converts payment-terminal transaction records between a typed object and a fixed-width text
 * line. TransactionData holds each field as a property, many of them nullable so that a blank
 * column can be told apart from a zero. The enums supply the numeric codes written into the one-,
 * two- and four-digit columns. CreateData pads every property to its column width and joins them,
 * and the string constructor slices a received line at fixed offsets and parses each slice back.
 * The class also offers an invariant-culture type converter and a double hex-encoded SHA-1 helper.
 */
using System;
using System.ComponentModel;
using System.Text;
using System.Security;
using System.Security.Cryptography;

namespace AlvoRa
{
    /// <summary>
    /// Only the integer values matter on the wire. CreateData writes them as two zero-padded
    /// digits, and the parsing constructor reads two digits back with Enum.Parse, which accepts
    /// numeric text such as "62" even for values no member defines.
    /// </summary>
    public enum TransTypeEnum
    {
        SALE = 1,
        REFUND = 2,
        Offline = 3,



        VOID = 30,
        Settlement = 31,

        EasyCardSale = 41,
        EasyCardRefund = 42,
        EasyCardInquiry = 44,
        EasyCardCash = 45,

        IPASSSale = 51,
        IPASSRefund = 52,
        IPASSInquiry = 54,
        IPASSCash = 55,

        StartCardNoInquiry = 60,
        Sale=62,
        EndCardNoInquiry = 70,


        iCashSale = 71,
        iCashRefund = 72,
        iCashInquiry = 74,
        iCashCash = 75,

        Echo_Test = 80,



    }

    /// <summary>
    /// Written as two digits by CreateData. No member has the value 2, so parsing "02" yields an
    /// unnamed enum value rather than failing.
    /// </summary>
    public enum HostIDEnum
    {
        DINE大來=0,
        AE美國運通=1,
        Cathy國泰世華=3,
        紅利=4,
        分期=5,
        悠遊卡=6,
        一卡通=7,
        愛金卡=8
    }

    public enum CUPFlagEnum
    {
        一般交易=0,
        銀聯交易=1
    }
    public enum StartTransTypeEnum
    {
        銷售=1,
        退貨=2,
        紅利銷售 =3,
        紅利退貨=4,
        分期銷售=5,
        分期退貨=6
    }
    public enum CardTypeEnum
    {
        VISA=1,
        MASTERCARD=2,
        JCB=3,
        UCARD=4,
        DINERS=5,
        AMEX=6,
        CUP=7
    }
    /// <summary>
    /// Written as four zero-padded digits, so TimeOut goes out as "0003".
    /// </summary>
    public enum ResponseCodeEnum
    {
        Approved=0,
        Error=1,
        CallBankReferral=2,
        TimeOut=3
    }


    /// <summary>
    /// Occupies a single column, so its values must stay one digit.
    /// </summary>
    public enum TicketTypeEnum
    {
        ECC悠遊卡=1,
        IPASS一卡通=2
    }

    /// <summary>
    /// Mutable record of one transaction. A null property is written as spaces, and a blank column
    /// read back gives null for nullable properties.
    /// </summary>
    public class TransactionData
    {
        public TransTypeEnum TransType { get; set; }
        public HostIDEnum? HostID { get; set; }
        public String ReceiptNo { get; set; }
        public String CardNumber { get; set; }
        public int? InstallmentPeriod { get; set; }
        public CUPFlagEnum? CUPFlag { get; set; }
        /// <summary>
        /// Held in whole currency units. CreateData multiplies it by 100 and the parsing
        /// constructor divides by 100, so 150 travels as "15000".
        /// </summary>
        public decimal? TransAmount { get; set; }
        public String TransDate { get; set; }
        public String TransTime { get; set; }
        public String ApprovalNo { get; set; }
        /// <summary>
        /// Unlike TransAmount, this is written and read without any scaling.
        /// </summary>
        public decimal? AuthAmount { get; set; }
        public ResponseCodeEnum? ECRResponseCode { get; set; }
        public String TerminalID { get; set; }
        public String ReferenceNo { get; set; }
        public String ReserveBatchNo { get; set; }
        public String StoreID { get; set; }
        public StartTransTypeEnum?  StartTransType { get; set; }
        public String Reserve { get; set; }
        public CardTypeEnum? CardType { get; set; }
        public decimal? RedeemAmt { get; set; }
        public decimal? RedeemPoint { get; set; }
        public decimal? RedeemBalance { get; set; }
        public decimal? DownPayment { get; set; }
        public decimal? InstallmentPayment { get; set; }
        public String EncryptedCardNo { get; set; }
        public TicketTypeEnum? TicketType { get; set; }
        public String TicketCardNo { get; set; }
        public String TicketReferenceNo { get; set; }
        public decimal? TicketBonusAdd { get; set; }
        public decimal? TicketBonusDeduct { get; set; }
        public decimal? TicketBonusAccumulation { get; set; }
        public decimal? TicketBalance { get; set; }
        public String POSRequestTime { get; set; }
        public String RequestHashValue { get; set; }
        public String EDCResponseTime { get; set; }
        public String ResponseHashValue { get; set; }
        public String MerchantID { get; set; }

        public String ECCTag0211 { get; set; }
        public String ECCTag0411 { get; set; }
        public String ECCTag4803 { get; set; }
        public String ECCTag5501 { get; set; }
        public String ECCTag3912 { get; set; }
        public String 電票交易狀態 { get; set; }

        public String EncryptedCardNoNew { get; set; }
        
        /// <summary>
        /// Builds the outbound line by joining fixed-width columns, right-aligned unless the width
        /// is negative. Widths are minimums: a value longer than its column is not cut, and every
        /// later column shifts right. When nothing overflows, the columns sum to 568 characters,
        /// plus 32 trailing spaces for 600 in all.
        /// </summary>
        public String CreateData()
        {
            // A null nullable formats as an empty string and so becomes all spaces: a null HostID
            // gives two spaces, while a set one gives "06". TransAmount is converted to double
            // before scaling, so 150 prints as "15000" using double's default formatting.
            return String.Format("{0,2:00}", (int)TransType) +
                    String.Format("{0,2:00}", (int?)HostID) +
                    String.Format("{0,6}", ReceiptNo) +
                    String.Format("{0,-19}", CardNumber) +
                    String.Format("{0,2}", InstallmentPeriod) +
                    String.Format("{0,2:00}", (int?)CUPFlag) +
                    String.Format("{0,12}", (double?)TransAmount * 100) +
                    String.Format("{0,6}", TransDate) +
                    String.Format("{0,6}", TransTime) +
                    String.Format("{0,9}", ApprovalNo) +
                    String.Format("{0,12}", AuthAmount) +
                    String.Format("{0,4:0000}", (int?)ECRResponseCode) +
                    String.Format("{0,8}", TerminalID) +
                    String.Format("{0,12}", ReferenceNo) +
                    String.Format("{0,12}", ReserveBatchNo) +
                    String.Format("{0,18}", StoreID) +
                    String.Format("{0,2:00}", (int?)StartTransType) +
                    String.Format("{0,10}", Reserve) +
                    String.Format("{0,2:00}", (int?)CardType) +
                    String.Format("{0,12}", RedeemAmt) +
                    String.Format("{0,10}", RedeemPoint) +
                    String.Format("{0,10}", RedeemBalance) +
                    String.Format("{0,12}", DownPayment) +
                    String.Format("{0,12}", InstallmentPayment) +
                    String.Format("{0,60}", EncryptedCardNo) +
                    String.Format("{0,1}", (int?)TicketType) +
                    String.Format("{0,19}", TicketCardNo) +
                    String.Format("{0,12}", TicketReferenceNo) +
                    String.Format("{0,10}", TicketBonusAdd) +
                    String.Format("{0,10}", TicketBonusDeduct) +
                    String.Format("{0,10}", TicketBonusAccumulation) +
                    String.Format("{0,10}", TicketBalance) +
                    String.Format("{0,14}", POSRequestTime) +
                    String.Format("{0,40}", RequestHashValue) +
                    String.Format("{0,14}", EDCResponseTime) +
                    String.Format("{0,40}", ResponseHashValue) +
                    String.Format("{0,15}", MerchantID) +
                    String.Format("{0,16}", ECCTag0211) +
                    String.Format("{0,16}", ECCTag0411) +
                    String.Format("{0,2}", ECCTag4803) +
                    String.Format("{0,8}", ECCTag5501) +
                    String.Format("{0,1}", ECCTag3912) +
                    String.Format("{0,18}", 電票交易狀態) +
                    String.Format("{0,50}", EncryptedCardNoNew) +
                    String.Format("{0,32}", ""); 
        }

        /// <summary>
        /// Leaves every property at its default, so a request can be filled in field by field
        /// before CreateData.
        /// </summary>
        public TransactionData()
        {
           
        }

        /// <summary>
        /// Parses a received line by taking Substring at fixed offsets. The input must be at least
        /// 568 characters or Substring throws ArgumentOutOfRangeException. Numeric and enum columns
        /// made only of spaces become null, while other string columns are trimmed and stay empty
        /// strings. Malformed digits make int.Parse, decimal.Parse or Enum.Parse throw out of the
        /// constructor.
        /// </summary>
        public TransactionData(String data)
        {
            // Divisor for the amount column: "000000015000" parses to 15000 and is stored as 150.
            int TECBase=100;
            TransType = (TransTypeEnum)Enum.Parse(typeof(TransTypeEnum),data.Substring(0,2));
            // Blank-check pattern repeated below: a whitespace-only slice gives null, otherwise
            // the untrimmed slice is parsed, so "06" becomes value 6.
            HostID = (string.IsNullOrEmpty(data.Substring(2, 2).Trim())) ? null : (HostIDEnum?)Enum.Parse(typeof(HostIDEnum), data.Substring(2, 2));
            ReceiptNo = data.Substring(4, 6).Trim();
            CardNumber = data.Substring(10, 19).Trim();
            // int.Parse accepts the leading space that CreateData's width-2 padding leaves, so "
            // 6" reads as 6.
            InstallmentPeriod = (string.IsNullOrEmpty(data.Substring(29, 2).Trim())) ? null : (int?)int.Parse(data.Substring(29, 2));
            CUPFlag = (string.IsNullOrEmpty(data.Substring(31, 2).Trim())) ? null : (CUPFlagEnum?)Enum.Parse(typeof(CUPFlagEnum), data.Substring(31, 2));
            TransAmount = (string.IsNullOrEmpty(data.Substring(33, 12).Trim())) ? null : (decimal?)((decimal.Parse(data.Substring(33, 12)) / TECBase));
            // Unlike most string columns, the date and time become null rather than empty when
            // blank.
            TransDate = (string.IsNullOrEmpty(data.Substring(45, 6).Trim())) ? null : data.Substring(45, 6).Trim();
            TransTime = (string.IsNullOrEmpty(data.Substring(51, 6).Trim())) ? null : data.Substring(51, 6).Trim();
            ApprovalNo = data.Substring(57, 9).Trim();
            // decimal.Parse here uses the current culture, unlike the invariant Parse helper
            // below.
            AuthAmount = (string.IsNullOrEmpty(data.Substring(66, 12).Trim())) ? null : (decimal?)decimal.Parse(data.Substring(66, 12));
            ECRResponseCode = (string.IsNullOrEmpty(data.Substring(78, 4).Trim())) ? null : (ResponseCodeEnum?)Enum.Parse(typeof(ResponseCodeEnum), data.Substring(78, 4));
            TerminalID = data.Substring(82, 8).Trim();
            ReferenceNo = data.Substring(90, 12).Trim();
            Reserve = data.Substring(102, 12).Trim();
            StoreID = data.Substring(114, 18).Trim();
            StartTransType = (string.IsNullOrEmpty(data.Substring(132, 2).Trim())) ? null : (StartTransTypeEnum?)Enum.Parse(typeof(StartTransTypeEnum), data.Substring(132, 2));
            CardType = (string.IsNullOrEmpty(data.Substring(144, 2).Trim())) ? null : (CardTypeEnum?)Enum.Parse(typeof(CardTypeEnum), data.Substring(144, 2));
            RedeemAmt = (string.IsNullOrEmpty(data.Substring(146, 12).Trim())) ? null : (decimal?)decimal.Parse(data.Substring(146, 12));
            RedeemPoint = (string.IsNullOrEmpty(data.Substring(158, 10).Trim())) ? null : (decimal?)decimal.Parse(data.Substring(158, 10));
            RedeemBalance = (string.IsNullOrEmpty(data.Substring(168, 10).Trim())) ? null : (decimal?)decimal.Parse(data.Substring(168, 10));
            DownPayment = (string.IsNullOrEmpty(data.Substring(178, 12).Trim())) ? null : (decimal?)decimal.Parse(data.Substring(178, 12));
            InstallmentPayment = (string.IsNullOrEmpty(data.Substring(190, 12).Trim())) ? null : (decimal?)decimal.Parse(data.Substring(190, 12));
            EncryptedCardNo = data.Substring(202, 60).Trim();
            // Read as a single character, matching the one-column width.
            TicketType = (string.IsNullOrEmpty(data.Substring(262, 1).Trim())) ? null : (TicketTypeEnum?)Enum.Parse(typeof(TicketTypeEnum), data.Substring(262, 1));
            TicketCardNo = data.Substring(263, 19).Trim();
            TicketReferenceNo = data.Substring(282, 12).Trim();
            TicketBonusAdd = (string.IsNullOrEmpty(data.Substring(294, 10).Trim())) ? null : (decimal?)decimal.Parse(data.Substring(294, 10));
            TicketBonusDeduct = (string.IsNullOrEmpty(data.Substring(304, 10).Trim())) ? null : (decimal?)decimal.Parse(data.Substring(304, 10));
            TicketBonusAccumulation = (string.IsNullOrEmpty(data.Substring(314, 10).Trim())) ? null : (decimal?)decimal.Parse(data.Substring(314, 10));
            TicketBalance = (string.IsNullOrEmpty(data.Substring(324, 10).Trim())) ? null : (decimal?)decimal.Parse(data.Substring(324, 10));
            POSRequestTime = data.Substring(334, 14).Trim();
            RequestHashValue = data.Substring(348, 40).Trim();
            EDCResponseTime = data.Substring(388, 14).Trim();
            ResponseHashValue = data.Substring(402, 40).Trim();
            MerchantID = data.Substring(442, 15).Trim();

            //電票資訊
            ECCTag0211 = data.Substring(457, 16).Trim();
            ECCTag0411 = data.Substring(473, 16).Trim();
            ECCTag4803 = data.Substring(489, 2).Trim();
            ECCTag5501 = data.Substring(491, 8).Trim();
            ECCTag3912 = data.Substring(499, 1).Trim();
            電票交易狀態 = data.Substring(500, 18).Trim();
            // The last parsed column ends at offset 568; the 32 trailing spaces that CreateData
            // appends are not read.
            EncryptedCardNoNew = data.Substring(518, 50).Trim();

        }

        /// <summary>
        /// Converts text to the requested type through its TypeDescriptor converter with the
        /// invariant culture. For example, Parse("12.5", typeof(decimal)) returns 12.5m whatever
        /// the machine settings are. The result is boxed and must be cast by the caller.
        /// </summary>
        public Object Parse(String text,Type type)
        {
            return TypeDescriptor.GetConverter(type).ConvertFromString(null, System.Globalization.CultureInfo.InvariantCulture, text);
        }
        /// <summary>
        /// Computes the SHA-1 of the text as hex and then hex-encodes that hex again, so the result
        /// is 80 characters, not 40.
        /// </summary>
        public String SHA1(String text)
        {
            var cryptoTransformSHA1 = new SHA1CryptoServiceProvider();
            // Characters outside ASCII become '?' before hashing, so different non-ASCII inputs
            // can produce the same hash.
            byte[] data = Encoding.ASCII.GetBytes(text);
            // BitConverter gives uppercase pairs joined by dashes; removing the dashes leaves the
            // 40-character digest.
            String result = BitConverter.ToString(cryptoTransformSHA1.ComputeHash(data)).Replace("-", "");
            // Each hex character is replaced by its ASCII code in hex, so 'A' becomes "41" and '0'
            // becomes "30".
            return BitConverter.ToString(ASCIIEncoding.ASCII.GetBytes(result)).Replace("-","");
        }

   
    }
}
