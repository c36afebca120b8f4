/*
 * Drives the invoice SDK's Client against an EInvoicePlatform that xUnit creates fresh for each
 * test, because it builds a new class instance per test and disposes it afterwards. Tests issue an
 * invoice through Issue, then look it up, list, reupload, cancel or print it. Printing goes to a
 * temporary path whose .prn file is read back as Latin-1, so that Big5 text can be matched byte
 * for byte.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using EINV.SDK;
using EINV.SDK.Models;
using LoopbackHosts;
using Xunit;

public class ClientTests : IDisposable
{
    private readonly EInvoicePlatform _platform = new EInvoicePlatform();
    private readonly Client _client;
    /// <summary>
    /// A new GUID file name per test, so output printed by one test is never read by another;
    /// Printed reads this path with .prn added.
    /// </summary>
    private readonly string _printer = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());

    public ClientTests()
    {
        // Settings.Default is shared by the whole process, so this write must happen before the
        // Client is constructed, and each test's constructor points it at that test's own
        // platform.
        EINV.SDK.Properties.Settings.Default["APIURL"] = _platform.Url;
        _client = new Client("12345678", "secret");
    }

    public void Dispose() => _platform.Dispose();

    /// <summary>
    /// The 105 includes tax: the lookup later reports SalesAmount 100, so 5 of the 105 is counted
    /// as tax.
    /// </summary>
    private C0401Invoice Issue() => _client.CreateInvoice(true, 105, new BuyerBase { Identifier = "0000000000", Name = "0000000000" },
        new[] { new C0401ProductItem("Tea", 1, 105, 105, "cup", null, null, TaxTypeEnum.應稅) });

    /// <summary>
    /// Code page 28591 maps every byte to exactly one character, so the raw printer bytes,
    /// including escape codes and Big5 pairs, survive as a searchable string.
    /// </summary>
    private string Printed() => Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(_printer + ".prn"));

    /// <summary>
    /// Encodes the text as Big5 and then reads those bytes as Latin-1, giving the same character
    /// sequence that Printed produces for that text.
    /// </summary>
    private static string Big5(string text) => Encoding.GetEncoding(28591).GetString(Encoding.GetEncoding("big5").GetBytes(text));

    [Fact]
    public void Profile_GivesTheAccountsAesKey()
    {
        string key = _client.Profile().AESKey;
        Assert.Matches("^[0-9A-F]{32}$", key);
        Assert.Equal(key, _client.Profile().AESKey);
    }

    [Fact]
    public void IssuedInvoice_IsLookedUpAndPrintedOnEscPos()
    {
        var issued = Issue();
        var invoice = _client.GetInvoice(issued.InvoiceNumber);
        Assert.Equal(100, invoice.SalesAmount);
        invoice.PrintESCPOSInvoice(_printer, _client.Profile().AESKey, InvoicePrintEnum.電子發票證明聯補印, detail: true);
        string printed = Printed();
        // The printed number has a dash after its two-letter prefix, so "AB12345678" is expected
        // as "AB-12345678".
        Assert.Contains(issued.InvoiceNumber.Insert(2, "-"), printed);
        Assert.Contains(Big5("電子發票證明聯補印"), printed);
        Assert.Contains("Tea", printed);
    }

    [Fact]
    public void Allowance_IsIssuedLookedUpPrintedAndCancelled()
    {
        var invoice = Issue();
        var created = _client.CreateAllowance(invoice.InvoiceNumber, new[] { new D0401ProductItem { OriginalDescription = "Tea", Quantity = 1, UnitPrice = 50, Amount = 50, TaxType = 1 } }, "12345678", "Shop");
        var allowance = _client.GetAllowance(created.AllowanceNumber);
        allowance.PrintESCPOSAllowance(_printer);
        Assert.Contains(invoice.InvoiceNumber, Printed());
        Assert.Contains(Big5("課稅別：TX"), Printed());
        Assert.Equal(created.AllowanceNumber, _client.CancelAllowance(created.AllowanceNumber, "returned").CancelAllowanceNumber);
    }

    [Fact]
    public void AllowanceIssuedByEZInvoice_PrintsItsItemAndTotals()
    {
        var invoice = Issue();
        string number = "", date = "", item = "", error = "";
        // The allowance is issued through EZInvoice's client against the same platform URL and
        // account, which shows that the SDK can read allowances made by the other library.
        Assert.True(new EZInvoice.InvoiceClient().fun_add_Allowance(_platform.Url, "12345678", "secret", invoice.InvoiceNumber, 210, ref number, ref date, ref item, ref error), error);
        _client.GetAllowance(number).PrintESCPOSAllowance(_printer);
        string printed = Printed();
        Assert.Contains(Big5(item), printed);
        // The 210 allowance is expected to print as a 200 item plus 10 of tax, the tax total
        // right-aligned in an 18-character field.
        Assert.Contains("200       * 1       200", printed);
        Assert.Contains(Big5("課稅別：TX"), printed);
        Assert.Contains(Big5("營業稅額合計：") + "10".PadLeft(18), printed);
    }

    [Fact]
    public void Invoices_AreListedReuploadedAndCancelled()
    {
        var invoice = Issue();
        Assert.Contains(_client.QueryInvoices(DateTime.Today, DateTime.Today), i => i.InvoiceNumber == invoice.InvoiceNumber);
        // A range that starts tomorrow must not include today's invoice.
        Assert.Empty(_client.QueryInvoices(DateTime.Today.AddDays(1), DateTime.Today.AddDays(2)));
        _client.ReuploadInvoice(invoice.InvoiceNumber);
        Assert.Equal(invoice.InvoiceNumber, _client.CancelInvoice(invoice.InvoiceNumber, "wrong buyer").CancelInvoiceNumber);
        // Assert.Throws matches the exact type, so the SDK must throw a plain Exception, not a
        // subclass, for an unknown number.
        Assert.Throws<Exception>(() => _client.GetInvoice("ZZ00000000"));
    }

    [Fact]
    public void UploadedAwardList_IsQueriedByPeriod()
    {
        // Each CSV row gives an invoice number, a period field, a letter and a prize amount; both
        // rows must be counted on upload.
        var uploaded = _client.UploadAwardList(Encoding.UTF8.GetBytes("AB10000001,11302,A,200\nAB10000002,11304,B,1000\n"), "award.csv");
        Assert.Equal(2, uploaded.Count);
        // Of the two uploaded rows, only the first may be returned for January through February
        // 2024, with its prize of 200.
        var awards = _client.QueryAwardList(new DateTime(2024, 1, 1), new DateTime(2024, 2, 29));
        Assert.Equal("AB10000001", awards.Single().InvoiceNumber);
        Assert.Equal(200, awards.Single().PrizeAmt);
    }

    [Fact]
    public void DonationCodeAndPhoneBarcode_AreChecked()
    {
        _platform.LoveCodes["8585"] = "Charity";
        Assert.Equal("Y", _client.捐贈碼驗證("8585").isExist);
        Assert.Equal("N", _client.捐贈碼驗證("1234").isExist);
        // Querying by "858" finds the seeded "8585", so the query matches on a partial code.
        Assert.Equal("Charity", _client.捐贈碼查詢("858").details.Single().SocialWelfareName);
        Assert.Equal("Y", _client.手機條碼驗證("/ABC+123").isExist);
        Assert.Equal("N", _client.手機條碼驗證("ABC").isExist);
    }
}
