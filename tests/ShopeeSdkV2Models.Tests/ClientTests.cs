/*
 * Runs the ShopeeSdkV2 Client against a local ShopeeApiServer seeded with auth codes, items,
 * models and orders. Connect points the client's APIURL at the server and registers "code-1". It
 * then trades that code for a token, so every test starts from a client that is already
 * authorized. The tests cover one-time auth codes, token refresh, signature checks, and item,
 * order and shipping-document lookups.
 */
using Newtonsoft.Json.Linq;
using ShopeeApi;
using ShopeeSdkV2;
using ShopeeSdkV2.Models;
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Text;
using Xunit;

public class ClientTests : IDisposable
{
    /// <summary>
    /// The server is built with the same id, key and shop values as the client; a different key
    /// fails the signature check.
    /// </summary>
    readonly ShopeeApiServer server = new ShopeeApiServer(2001, "partner-key", 3001);

    public void Dispose() => server.Dispose();

    /// <summary>
    /// Uses "code-1" up, so a later call with it is rejected.
    /// </summary>
    Client Connect(string key = "partner-key")
    {
        var settings = (ApplicationSettingsBase)typeof(Client).Assembly.GetType("ShopeeSdkV2.Properties.Settings").GetProperty("Default").GetValue(null);
        settings["APIURL"] = server.Url;
        server.Codes.Add("code-1");
        var client = new Client(2001, key, 3001);
        client.GetAccessToken("code-1");
        return client;
    }

    void AddOrder()
    {
        server.Orders["ORD1"] = JObject.Parse("{order_sn:'ORD1',order_status:'READY_TO_SHIP',package_list:[{package_number:'PKG1'}]}");
    }

    [Fact]
    public void GetAccessToken_TakesTheCodeOnce()
    {
        var client = Connect();
        Assert.NotNull(client.access_token);
        // Reusing the spent code returns error_auth rather than throwing.
        Assert.Equal("error_auth", client.GetAccessToken("code-1").error);
    }

    [Fact]
    public void RefreshAccessToken_GivesANewToken()
    {
        // "code-2" is registered before Connect so it is still unused when traded below.
        server.Codes.Add("code-2");
        var client = Connect();
        var first = client.GetAccessToken("code-2");
        var refreshed = client.RefreshAccessToken(first.refresh_token);
        Assert.Equal("", refreshed.error);
        // Refreshing stores the new token on the client, replacing the one GetAccessToken set.
        Assert.NotEqual(first.access_token, client.access_token);
    }

    [Fact]
    public void WrongPartnerKey_IsRefused()
    {
        // With the wrong key Connect's own token call fails too, and the repeat call reports
        // error_sign.
        Assert.Equal("error_sign", Connect("other-key").GetAccessToken("code-1").error);
    }

    [Fact]
    public void GetItemBaseInfo_ReturnsTheStock()
    {
        server.Items[11] = JObject.Parse("{item_id:11,item_sku:'A1',item_status:'NORMAL',has_model:false,stock_info_v2:{summary_info:{total_available_stock:7}}}");
        // Only item 11 exists on the server, so id 12 is left out of the list.
        var items = Connect().GetItemBaseInfo(new List<long> { 11, 12 }, null, null).response.item_list;
        Assert.Equal("A1", Assert.Single(items).item_sku);
        Assert.Equal(7, items[0].stock_info_v2.summary_info.total_available_stock);
    }

    [Fact]
    public void GetModelList_ReturnsTheModels()
    {
        server.Models[11] = JArray.Parse("[{model_id:5,model_sku:'A1-red',stock_info_v2:{summary_info:{total_available_stock:3}}}]");
        var model = Assert.Single(Connect().GetModelList(11).response.model);
        Assert.Equal("A1-red", model.model_sku);
    }

    [Fact]
    public void GetOrderDetail_ReturnsStatusAndPackage()
    {
        AddOrder();
        var order = Assert.Single(Connect().GetOrderDetail(new[] { "ORD1" }).response.order_list);
        Assert.Equal("READY_TO_SHIP", order.order_status);
        Assert.Equal("PKG1", order.package_list[0].package_number);
    }

    [Fact]
    public void CreateShippingDocument_ThenItsResultIsReady()
    {
        AddOrder();
        var client = Connect();
        var wanted = new List<Logistics.GetShippingDocumentResult.GetShippingDocumentResultRequest.Order> { new Logistics.GetShippingDocumentResult.GetShippingDocumentResultRequest.Order("ORD1", "PKG1") };
        // Before a document is created, the result call reports a non-empty error.
        Assert.NotEqual("", client.GetShippingDocumentResult(wanted).error);
        var created = client.CreateShippingDocument(new List<Logistics.CreateShippingDocument.CreateShippingDocumentRequest.Order> { new Logistics.CreateShippingDocument.CreateShippingDocumentRequest.Order("ORD1", "PKG1", "T123") });
        Assert.Null(Assert.Single(created.response.result_list).fail_error);
        Assert.Equal("READY", Assert.Single(client.GetShippingDocumentResult(wanted).response.result_list).status);
    }

    [Fact]
    public void ShippingDocumentPdf_ByOrderOrTrackingNumber()
    {
        AddOrder();
        var client = Connect();
        // Before any document exists, this call returns an empty byte array.
        Assert.Empty(client.產生蝦皮店到店出貨單PDF("ORD1"));
        client.CreateShippingDocument(new List<Logistics.CreateShippingDocument.CreateShippingDocumentRequest.Order> { new Logistics.CreateShippingDocument.CreateShippingDocumentRequest.Order("ORD1", "PKG1", "T123") });
        Assert.StartsWith("%PDF", Encoding.ASCII.GetString(client.產生蝦皮大宗物流出貨單PDF("ORD1")));
        // The 711 PDF is looked up by tracking number, and its text carries order, package and
        // tracking number.
        Assert.Contains("ORD1/PKG1 T123", Encoding.ASCII.GetString(client.產生711出貨單PDF("T123")));
    }
}
