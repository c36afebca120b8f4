using System.Collections.Generic;
using Newtonsoft.Json;

namespace EINV.SDK.Models
{
    /// <summary>What the platform's API sends and returns; Client's calls take and give these.</summary>
    public class Base { }

    public enum TaxTypeEnum { 應稅 = 1, 零稅率 = 2, 免稅 = 3, 特種稅率 = 4, 混合稅率 = 9 }

    /// <summary>The heading of a printed invoice: 1 a print, 2 a reprint, 3 a test print.</summary>
    public enum InvoicePrintEnum { 電子發票證明聯 = 1, 電子發票證明聯補印 = 2, 電子發票證明聯測試 = 3 }

    public class SellerBase
    {
        public string Identifier { get; set; }
        public string Name { get; set; }
        public string Address { get; set; }
        public string TelephoneNumber { get; set; }
    }

    public class BuyerBase
    {
        public string Identifier { get; set; }
        public string Name { get; set; }
    }

    public class User : Base
    {
        public string AESKey { get; set; }
    }

    public class C0401ProductItem
    {
        public string Description { get; set; }
        public decimal Quantity { get; set; }
        public decimal UnitPrice { get; set; }
        public decimal Amount { get; set; }
        public string Unit { get; set; }
        public string Remark { get; set; }
        public string RelateNumber { get; set; }
        public TaxTypeEnum TaxType { get; set; }

        public C0401ProductItem() { }

        public C0401ProductItem(string Description, decimal Quantity, decimal UnitPrice, decimal Amount, string Unit, string Remark, string RelateNumber, TaxTypeEnum TaxType)
        {
            this.Description = Description;
            this.Quantity = Quantity;
            this.UnitPrice = UnitPrice;
            this.Amount = Amount;
            this.Unit = Unit;
            this.Remark = Remark;
            this.RelateNumber = RelateNumber;
            this.TaxType = TaxType;
        }
    }

    public class C0401Invoice : Base
    {
        public string InvoiceNumber { get; set; }
        public string InvoiceDate { get; set; }
        public string InvoiceTime { get; set; }
        public string InvoiceType { get; set; }
        public string RandomNumber { get; set; }
        public SellerBase Seller { get; set; }
        public BuyerBase Buyer { get; set; }
        public string PrintMark { get; set; }
        public int DonateMark { get; set; }
        public string NPOBAN { get; set; }
        public string CarrierType { get; set; }
        public string CarrierId1 { get; set; }
        public string CarrierId2 { get; set; }
        public string MainRemark { get; set; }
        public int TaxType { get; set; }
        public decimal TaxRate { get; set; }
        public long SalesAmount { get; set; }
        public long ZeroTaxSalesAmount { get; set; }
        public long FreeTaxSalesAmount { get; set; }
        public long TaxAmount { get; set; }
        public long DiscountAmount { get; set; }
        public long TotalAmount { get; set; }
        public ICollection<C0401ProductItem> ProductItem { get; set; }
        /// <summary>The same items under the name CreateInvoice sets.</summary>
        [JsonIgnore]
        public ICollection<C0401ProductItem> C0401ProductItem { get => ProductItem; set => ProductItem = value; }
    }

    public class D0401ProductItem
    {
        public string OriginalInvoiceNumber { get; set; }
        public string OriginalInvoiceDate { get; set; }
        public string OriginalDescription { get; set; }
        public decimal Quantity { get; set; }
        public decimal UnitPrice { get; set; }
        public decimal Amount { get; set; }
        public int TaxType { get; set; }
    }

    public class D0401Allowance : Base
    {
        public string AllowanceNumber { get; set; }
        public string AllowanceDate { get; set; }
        public int AllowanceType { get; set; }
        public string SellerId { get; set; }
        public string BuyerId { get; set; }
        public SellerBase Seller { get; set; }
        public BuyerBase Buyer { get; set; }
        public long TaxAmount { get; set; }
        public long TotalAmount { get; set; }
        public ICollection<D0401ProductItem> ProductItem { get; set; }
        /// <summary>The same items under the name CreateAllowance sets.</summary>
        [JsonIgnore]
        public ICollection<D0401ProductItem> D0401ProductItem { get => ProductItem; set => ProductItem = value; }
    }

    public class C0501CancelInvoice : Base
    {
        public string CancelInvoiceNumber { get; set; }
        public string InvoiceDate { get; set; }
        public string CancelDate { get; set; }
        public string CancelReason { get; set; }
    }

    public class D0501CancelAllowance : Base
    {
        public string CancelAllowanceNumber { get; set; }
        public string AllowanceDate { get; set; }
        public string CancelDate { get; set; }
        public string CancelReason { get; set; }
    }

    public class AwardData
    {
        public string InvoiceNumber { get; set; }
        public string InvoiceYYYMM { get; set; }
        public string DataType { get; set; }
        public decimal PrizeAmt { get; set; }
    }
}

namespace EINV.SDK.Models.APIData
{
    public class 捐贈碼查詢Response
    {
        public string code { get; set; }
        public string msg { get; set; }
        public List<Detail> details { get; set; }

        public class Detail
        {
            public string LoveCode { get; set; }
            public string SocialWelfareName { get; set; }
        }
    }
}

namespace EINV.SDK.Models.APIBusinessData
{
    public class 手機條碼驗證Response
    {
        public string code { get; set; }
        public string msg { get; set; }
        public string isExist { get; set; }
    }

    public class 捐贈碼驗證Response
    {
        public string code { get; set; }
        public string msg { get; set; }
        public string isExist { get; set; }
    }
}
