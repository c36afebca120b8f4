/*
 * Tests EZInvoice's InvoiceClient and amegoClass against a local EInvoicePlatform, plus an
 * ExchangeRates host for currency rates. Inputs are DataTables built by Table, and their column
 * names are the ones the library reads. Results come back through ref strings and a bool, and the
 * error text is given to Assert.True as its message so that a failure shows the reason.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using EZInvoice;
using LoopbackHosts;
using Xunit;

public class EZInvoiceTests : IDisposable
{
    private readonly EInvoicePlatform _platform = new EInvoicePlatform();

    public void Dispose() => _platform.Dispose();

    /// <summary>A table with the given comma-separated columns and one row of values.</summary>
    private static DataTable Table(string columns, params object[] values)
    {
        // Columns.Add(name) makes string columns, so every value is stored as text. Giving more
        // values than columns makes Rows.Add throw, and giving none leaves an empty table that
        // serves only as a column shape.
        var table = new DataTable();
        foreach (var column in columns.Split(',')) table.Columns.Add(column);
        if (values.Length > 0) table.Rows.Add(values);
        return table;
    }

    private string Issue(InvoiceClient client)
    {
        string number = "", date = "", time = "", error = "";
        // The seller row declares 200 in sales plus 10 of tax for a total of 210, which matches
        // the single 210 item.
        Assert.True(client.fun_Add_InvoiceB2C_MP(
            Table("Identifier,Name,Address,CarrierID1,CarrierID2,SalesAmount,TaxAmount,TotalAmount,mainremark", "12345678", "Shop", "Taipei", "", "", "200", "10", "210", ""),
            Table("Identifier,Name", "0000000000", "Buyer"), Table("Description,UnitPrice,Quantity,Amount,Unit", "Tea", "210", "1", "210", "cup"),
            _platform.Url, "12345678", "pw", ref number, ref date, ref time, ref error), error);
        return number;
    }

    [Fact]
    public void InvoiceAndAllowance_AreVoided()
    {
        var client = new InvoiceClient();
        string invoice = Issue(client), allowance = "", allowanceDate = "", item = "", error = "", voided = "", day = "";
        // An allowance of 105 is issued against the 210 invoice before the allowance and then the
        // invoice are voided; the voided number is returned through the same ref variable each
        // time.
        Assert.True(client.fun_add_Allowance(_platform.Url, "12345678", "pw", invoice, 105, ref allowance, ref allowanceDate, ref item, ref error), error);
        Assert.True(client.fun_Del_Allowance(Table("id,cancelReason,remark", allowance, "returned", ""), _platform.Url, "12345678", "pw", ref voided, ref day, ref error), error);
        Assert.Equal(allowance, voided);
        Assert.True(client.fun_Del_Invoice(Table("id,cancelReason,returnTaxDocumentNumber,remark", invoice, "wrong", "", ""), _platform.Url, "12345678", "pw", ref voided, ref day, ref error), error);
        Assert.Equal(invoice, voided);
        // Voiding a number the platform never issued must return false and leave "not found" in
        // the error text.
        Assert.False(client.fun_Del_Invoice(Table("id,cancelReason,returnTaxDocumentNumber,remark", "ZZ00000000", "wrong", "", ""), _platform.Url, "12345678", "pw", ref voided, ref day, ref error));
        Assert.Contains("not found", error);
    }

    [Fact]
    public void Invoices_AreBatchPrintedToPdf()
    {
        var client = new InvoiceClient();
        string invoice = Issue(client), path = Path.GetTempFileName(), error = "";
        Assert.True(client.fun_prn_Invoice(Table("InvoiceNumber,Detail,footerText", invoice, "true", "Thanks"), _platform.Url, "12345678", "pw", path, "", ref error), error);
        // Reading the file as text is enough here, because a PDF begins with the ASCII header
        // "%PDF".
        Assert.StartsWith("%PDF", File.ReadAllText(path));
    }

    [Fact]
    public void ExchangeRates_AreReadThroughUsd()
    {
        using (var rates = new ExchangeRates())
        {
            // Rates are units per US dollar, so JPY to TWD is 30 / 150 = 0.2, the value expected
            // in C05.
            rates.UsdRates["TWD"] = 30;
            rates.UsdRates["JPY"] = 150;
            // This is a process-wide setting that points the client at this test's rate host.
            EZInvoice.Properties.Settings.Default["ExchangeRateUrl"] = rates.Url;
            var table = Table("A01,C05,C02", "JPY", "", "");
            // The EUR row already has C05 set to "1", and no EUR rate is seeded; the assertion
            // requires that value to stay "1".
            table.Rows.Add("EUR", "1", "");
            Assert.True(new InvoiceClient().dtExchangeRate(ref table));
            Assert.Equal("0.2", table.Rows[0]["C05"]);
            Assert.Equal("1", table.Rows[1]["C05"]);
        }
    }

    [Fact]
    public void ShopeeShippingList_IsMadeAsPdf()
    {
        string path = Path.GetTempFileName(), error = "";
        var items = Table("Item,Qty", "Tea", "1");
        Assert.True(new InvoiceClient().fun_prn_蝦皮出貨單("Order", "SO1", Table("text", "To: Someone"), items,
            Table("商品小計,訂單總計,備註,QRCODE", "100", "100", "Note", "SO1"), "12", "10", path, true, ref error), error);
        Assert.StartsWith("%PDF", File.ReadAllText(path));
    }

    [Fact]
    public void SecondProvider_IssuesPrintsAllowsAndVoids()
    {
        // Seeds the app ID "A1" with the key "key". The last call uses a different key, and that
        // call must fail.
        _platform.AppKeys["A1"] = "key";
        var amego = new amegoClass();
        // The result table starts with columns and no rows, and fun_jsonc0401 fills it; the
        // invoice number is then read from its first row.
        var result = Table("code,msg,invoice_number,invoice_time,random_number,barcode,qrcode_left,qrcode_right,base64_data");
        // The platform URL is passed without its trailing slash to every amegoClass call.
        string error = "", url = _platform.Url.TrimEnd('/'), file = "", image = "";
        Assert.True(amego.fun_jsonc0401(
            Table("OrderId,BuyerIdentifier,BuyerName,BuyerEmailAddress,mainremark,CarrierType,CarrierID1,CarrierID2,NPOBAN,SalesAmount,FreeTaxSalesAmount,ZeroTaxSalesAmount,TaxAmount,TotalAmount,DetailVat", "O1", "0000000000", "Buyer", "", "", "", "", "", "", "200", "0", "0", "10", "210", "0"),
            Table("Description,Quantity,UnitPrice,Amount,Unit,TaxType", "Tea", "1", "210", "210", "cup", "1"), url, "A1", "key", ref result, ref error), error);
        string invoice = (string)result.Rows[0]["invoice_number"];
        Assert.True(amego.fun_jsoninvoice_file(url, "A1", "key", invoice, 1, ref file, ref error), error);
        Assert.EndsWith(invoice + ".pdf", file);
        Assert.True(amego.fun_jsoninvoice_print(url, "A1", "key", invoice, 1, 1, 0, ref image, ref error), error);
        Assert.NotEmpty(Convert.FromBase64String(image));
        Assert.True(amego.fun_jsond0401(url, "A1", "key", "AL1", invoice, 105, ref error), error);
        Assert.True(amego.fun_jsonallowance_file(url, "A1", "key", "AL1", 1, ref file, ref error), error);
        Assert.True(amego.fun_jsonallowance_status(url, "A1", "key", "AL1", ref error), error);
        Assert.True(amego.fun_jsond0501(url, "A1", "key", Table("CancelAllowanceNumber", "AL1"), ref error), error);
        Assert.True(amego.fun_jsonc0501(url, "A1", "key", Table("CancelInvoiceNumber", invoice), ref error), error);
        // After allowance AL1 and the invoice itself are cancelled, a new allowance AL2 against
        // that invoice must be refused.
        Assert.False(amego.fun_jsond0401(url, "A1", "key", "AL2", invoice, 105, ref error));
        Assert.True(amego.fun_jsonbarcode(url, "A1", "key", "/ABC+123", ref error), error);
        Assert.False(amego.fun_jsonbarcode(url, "A1", "wrong key", "/ABC+123", ref error));
    }
}
