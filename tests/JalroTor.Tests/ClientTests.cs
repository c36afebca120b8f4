/*
 * Drives every JalroTor Client call against a local JalroTorApiServer that holds orders in named
 * queues and accounting records keyed by request path. Each test seeds the server through Hold or
 * Record, makes one client call and checks the parsed result. Some tests also look at the queues
 * again afterwards, because confirm and finish calls move orders between queues.
 */
using JalroTor;
using JalroTorApi;
using Newtonsoft.Json.Linq;
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Text;
using Xunit;
using O = JalroTor.Models.Order;

public class ClientTests : IDisposable
{
    /// <summary>
    /// The server takes the same four login values as the client below, so only a client built with
    /// matching values logs in.
    /// </summary>
    readonly JalroTorApiServer server = new JalroTorApiServer("id", "code", "pwd123", "otp");
    readonly Client client;
    static readonly DateTime day = new DateTime(2024, 3, 2);

    public ClientTests()
    {
        // The Settings type is looked up by name through reflection and its APIURL is set to the
        // server. This happens before the client is created, so its requests go to the local
        // server.
        var settings = (ApplicationSettingsBase)typeof(Client).Assembly.GetType("JalroTor.Properties.Settings").GetProperty("Default").GetValue(null);
        settings["APIURL"] = server.Url;
        client = new Client("id", "code", "pwd123", "otp");
    }

    /// <summary>
    /// xUnit makes a new instance for each test, so every test gets an empty server, and disposing
    /// it here stops that server.
    /// </summary>
    public void Dispose() => server.Dispose();

    /// <summary>
    /// Adds one row per order number to the named queue, keyed completeOrderNo;
    /// Hold("unsendCompanyQuery", "A1-1", "B2-1") leaves two rows there.
    /// </summary>
    void Hold(string action, params string[] orders)
    {
        foreach (var order in orders) server.Queue(action).Add(new JObject { ["completeOrderNo"] = order });
    }

    /// <summary>
    /// Stores one record with COMPLETE_ORDER_NO "A1" under the path for the kind; "order" gives
    /// "api/v2/accounting/order/C1105.scm".
    /// </summary>
    void Record(string kind) => server.Records["api/v2/accounting/" + kind + "/C1105.scm"] = new List<JObject> { new JObject { ["COMPLETE_ORDER_NO"] = "A1" } };

    [Fact]
    public void WrongLogin_Throws()
    {
        var other = new Client("id", "code", "wrong", "otp");
        // The constructor sits outside Assert.Throws, so the bad password must surface as a plain
        // Exception on the first call, with exactly this message.
        Assert.Equal("登入失敗:帳號、密碼或OTP錯誤", Assert.Throws<Exception>(() => other.UnsendStoresQuery(day, day)).Message);
    }

    [Fact]
    public void AccountingOrder_ListsRecords()
    {
        Record("order");
        Assert.Equal("A1", Assert.Single(client.AccountingOrder(day, day, default)).COMPLETE_ORDER_NO);
    }

    [Fact]
    public void AccountingReturn_ListsRecords()
    {
        Record("return");
        // The filter "A" still returns the A1 record.
        Assert.Equal("A1", Assert.Single(client.AccountingReturn(day, day, default, orderNo: "A")).COMPLETE_ORDER_NO);
    }

    [Fact]
    public void AccountingRetention_ListsRecords()
    {
        Record("retention");
        // The filter "B" drops the only record (A1), so the list is empty.
        Assert.Empty(client.AccountingRetention(day, default, orderNo: "B"));
    }

    [Fact]
    public void UnsendCompanyQuery_DecryptsTheRows()
    {
        Hold("unsendCompanyQuery", "A1-1", "B2-1");
        // Of the two held rows, the filter "A1" keeps only A1-1. The rows are read from
        // decryptedDataList, not dataList.
        Assert.Equal("A1-1", Assert.Single(client.UnsendCompanyQuery(day, day, company_orderNo: "A1").decryptedDataList).completeOrderNo);
    }

    [Fact]
    public void UnsendCompanyConfirm_MovesTheOrderToSending()
    {
        Hold("unsendCompanyQuery", "A1-1");
        // A1-1 is queued and Z9 is not, so one order is confirmed and Z9 comes back in undoList.
        var result = client.UnsendCompanyConfirm(new List<O.UnsendCompanyConfirm.Request.SendInfo> { new O.UnsendCompanyConfirm.Request.SendInfo("A1-1", "ok"), new O.UnsendCompanyConfirm.Request.SendInfo("Z9", "ok") }).resultInfo;
        // The counts come back as strings, so "1" is compared as text.
        Assert.Equal(new[] { "1", "A1-1", "Z9" }, new[] { result.confirmOkCnt, result.confirmOkList[0], result.undoList[0] });
        // A confirmed order leaves the unsend queue and then shows up in the sending query below.
        Assert.Empty(server.Queue("unsendCompanyQuery"));
        Assert.Single(client.SendingCompanyQuery(day, day, default).dataList);
    }

    [Fact]
    public void UnsendStoresQuery_ListsTheRows()
    {
        Hold("unsendStoresQuery", "A1-1");
        Assert.Equal("A1-1", Assert.Single(client.UnsendStoresQuery(day, day).dataList).completeOrderNo);
    }

    [Fact]
    public void UnsendStoresCheckGoods_SavesTheMessage()
    {
        Hold("unsendStoresQuery", "A1-1");
        Assert.Equal("1", client.UnsendStoresCheckGoods(new List<O.UnsendStoresCheckGoods.Request.SendInfo> { new O.UnsendStoresCheckGoods.Request.SendInfo("A1-1", "ok", "note") }).resultInfo.saveMsgOkCnt);
    }

    [Fact]
    public void UnsendStoresCombineBox_Combines()
    {
        Hold("unsendStoresQuery", "A1-1");
        Assert.Equal("1", client.UnsendStoresCombineBox(new List<O.UnsendStoresCombineBox.Request.SendInfo> { new O.UnsendStoresCombineBox.Request.SendInfo("A1-1", "ok", 1) }).resultInfo.combineOkCnt);
    }

    [Fact]
    public void UnsendStoresFinish_MovesTheOrderToSending()
    {
        Hold("unsendStoresQuery", "A1-1");
        Assert.Equal("1", client.UnsendStoresFinish(new List<O.UnsendStoresFinish.Request.SendInfo> { new O.UnsendStoresFinish.Request.SendInfo("A1-1") }).resultInfo.confirmOkCnt);
        // Finishing moves the order into the sendingStoresQuery queue.
        Assert.Single(server.Queue("sendingStoresQuery"));
    }

    [Fact]
    public void UnsendStoresPrintPdf_ReturnsThePdf()
    {
        Hold("unsendStoresQuery", "A1-1");
        var pdf = client.UnsendStoresPrintPdf(new List<O.UnsendStoresPrintPdf.Request.SendInfo> { new O.UnsendStoresPrintPdf.Request.SendInfo("A1-1") }).pdfData;
        // pdfData is Base64; the decoded bytes must start with the PDF header.
        Assert.StartsWith("%PDF", Encoding.ASCII.GetString(Convert.FromBase64String(pdf)));
    }

    [Fact]
    public void UnsendThirdQuery_ListsTheRows()
    {
        Hold("unsendThirdQuery", "A1-1");
        Assert.Equal("A1-1", Assert.Single(client.UnsendThirdQuery(day, day, default, default).dataList).completeOrderNo);
    }

    [Fact]
    public void UnsendThirdCheckGoods_SavesTheMessage()
    {
        Hold("unsendThirdQuery", "A1-1");
        Assert.Equal("1", client.UnsendThirdCheckGoods(new List<O.UnsendThirdCheckGoods.Request.SendInfo> { new O.UnsendThirdCheckGoods.Request.SendInfo("A1-1", "ok", "note") }).resultInfo.saveMsgOkCnt);
    }

    [Fact]
    public void UnsendThirdCombineBox_Combines()
    {
        Hold("unsendThirdQuery", "A1-1");
        Assert.Equal("1", client.UnsendThirdCombineBox(new List<O.UnsendThirdCombineBox.Request.SendInfo> { new O.UnsendThirdCombineBox.Request.SendInfo("A1-1", "1", "ok") }).resultInfo.combineOkCnt);
    }

    [Fact]
    public void UnsendThirdFinish_MovesTheOrderToSending()
    {
        Hold("unsendThirdQuery", "A1-1");
        Assert.Equal("1", client.UnsendThirdFinish(new List<O.UnsendThirdFinish.Request.SendInfo> { new O.UnsendThirdFinish.Request.SendInfo("A1-1", "ok") }).resultInfo.confirmOkCnt);
        Assert.Single(server.Queue("sendingThirdQuery"));
    }

    [Fact]
    public void UnsendThirdPrintPdf_ListsUnknownOrders()
    {
        // Nothing was held, so Z9 is unknown to the server.
        var result = client.UnsendThirdPrintPdf(new List<O.UnsendThirdPrintPdf.Request.SendInfo> { new O.UnsendThirdPrintPdf.Request.SendInfo("Z9") });
        // The unknown order yields undoCnt "1", Z9 in undoList and an empty pdfData string instead
        // of a PDF.
        Assert.Equal(new[] { "1", "Z9", "" }, new[] { result.undoCnt, result.undoList[0], result.pdfData });
    }

    [Fact]
    public void StopSendingQuery_DecryptsTheRows()
    {
        Hold("stopSendingQuery", "A1-1");
        Assert.Equal("A1-1", Assert.Single(client.StopSendingQuery(default).decryptedDataList).completeOrderNo);
    }

    [Fact]
    public void StopSendingConfirm_Confirms()
    {
        Hold("stopSendingQuery", "A1-1");
        Assert.Equal("1", client.StopSendingConfirm(new List<O.StopSendingConfirm.Request.SendInfo> { new O.StopSendingConfirm.Request.SendInfo("A1-1", default) }).resultInfo.okCnt);
    }

    [Fact]
    public void RecoverCompanyQuery_DecryptsTheRows()
    {
        Hold("recoverCompanyQuery", "A1-1");
        Assert.Equal("A1-1", Assert.Single(client.RecoverCompanyQuery(day, day).decryptedDataList).completeOrderNo);
    }

    [Fact]
    public void RecoverCompanyConfirm_Confirms()
    {
        Hold("recoverCompanyQuery", "A1-1");
        Assert.Equal("1", client.RecoverCompanyConfirm(new List<O.RecoverCompanyConfirm.Request.SendInfo> { new O.RecoverCompanyConfirm.Request.SendInfo("A1-1", "ok", "note", "1", "S1") }).resultInfo.confirmOkCnt);
    }

    [Fact]
    public void RecoverStoresQuery_ListsTheRows()
    {
        Hold("recoverStoresQuery", "A1-1");
        Assert.Single(client.RecoverStoresQuery(day, day, "", default).dataList);
    }

    [Fact]
    public void RecoverThirdQuery_ListsTheRows()
    {
        Hold("recoverThirdQuery", "A1-1");
        Assert.Single(client.RecoverThirdQuery(day, day, "", default, default).dataList);
    }

    [Fact]
    public void SendingStoresQuery_ListsTheRows()
    {
        Hold("sendingStoresQuery", "A1-1");
        Assert.Single(client.SendingStoresQuery(day, day, default, default).dataList);
    }

    [Fact]
    public void SendingThirdQuery_ListsTheRows()
    {
        Hold("sendingThirdQuery", "A1-1");
        Assert.Single(client.SendingThirdQuery(day, day, default, default).dataList);
    }

    [Fact]
    public void OrderBackQuery_FindsTheOrder()
    {
        Hold("orderBackQuery", "A1-1", "B2-1");
        // "B2" picks B2-1 from the two held rows.
        Assert.Equal("B2-1", Assert.Single(client.OrderBackQuery("B2", "S1").dataList).completeOrderNo);
    }

    [Fact]
    public void OrderGoodsStatisticsQuery_ListsTheGoods()
    {
        // This queue's rows are keyed by goodsCode, so Hold, which writes completeOrderNo, is not
        // used here.
        server.Queue("orderGoodsQuery").Add(new JObject { ["goodsCode"] = "G1" });
        Assert.Equal("G1", Assert.Single(client.OrderGoodsStatisticsQuery(day, day).dataList).goodsCode);
    }

    [Fact]
    public void RecoverStoresConfirm_Confirms()
    {
        Hold("recoverStoresQuery", "A1-1");
        Assert.Equal("1", client.RecoverStoresConfirm(new List<O.RecoverStoresConfirm.Request.SendInfo> { new O.RecoverStoresConfirm.Request.SendInfo("A1-1", "ok", "note", "1", "S1") }).resultInfo.confirmOkCnt);
    }

    [Fact]
    public void RecoverThirdSaveMsg_SavesTheMessage()
    {
        Hold("recoverThirdQuery", "A1-1");
        Assert.Equal("1", client.RecoverThirdSaveMsg(new List<O.RecoverThirdSaveMsg.Request.SendInfo> { new O.RecoverThirdSaveMsg.Request.SendInfo("A1-1", "ok", "note") }).resultInfo.saveMsgOkCnt);
    }

    [Fact]
    public void RecoverThirdConfirm_Confirms()
    {
        Hold("recoverThirdQuery", "A1-1");
        Assert.Equal("1", client.RecoverThirdConfirm(new List<O.RecoverThirdConfirm.Request.SendInfo> { new O.RecoverThirdConfirm.Request.SendInfo("A1-1") }).resultInfo.confirmOkCnt);
    }
}
