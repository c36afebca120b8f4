' Runs the program's marketplace calls against a local API server built with the same partner id,
' key and shop as the client. Each test instance gets its own server and temporary app folder. The
' constructor writes the account to that folder's ini, loads it, points the SDK's API address at
' the server, and stores a refresh token from a first authorisation. Dispose undoes this in
' reverse, so later tests read the real ini again.
Imports System.Configuration
Imports Newtonsoft.Json.Linq
Imports Xunit
Imports DorroVia

' The program's Shopee jobs against the marketplace stand-in: the shop app's account read from the ini, the shop's
' token, its orders into the order queue and its label, each through the program's own code behind the licence check.
Public Class ShopeeOrderTests
    Implements IDisposable
    Private Const Partner As Long = 2024117, Key As String = "partner-key-7", Shop As Long = 880031
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts with a fresh server and
    ''' folder.
    ''' </summary>
    Private ReadOnly server As New ShopeeApi.ShopeeApiServer(Partner, Key, Shop)
    Private ReadOnly keepPath As String = Fun_Days.Apppath
    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "ShopeeOrderTests" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "TEMP"))
        Fun_Days.Apppath = dir
        Fun_Days.ini_rw("SHOPEE_API", "PartnerId", Partner, True)
        Fun_Days.ini_rw("SHOPEE_API", "PartnerKey", Key, True)
        Fun_AppAPI.pub_蝦皮帳號讀取()
        ' Reflection reaches the SDK's settings. APIURL must be set before the first Client below
        ' is made, so that every call goes to the local server.
        Dim settings = CType(GetType(ShopeeSdkV2.Client).Assembly.GetType("ShopeeSdkV2.Properties.Settings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        settings("APIURL") = server.Url
        ' The shop's authorisation (FrmOption's 授權設定) leaves its refresh token in the ini.
        server.Codes.Add("AUTH-7Q2")
        ' The refresh token is kept under the shop's key; the token call reads it from there and
        ' later writes its replacement there.
        fun_Module1.ini_write("SHOPEE_REFRESH_" & Shop, New ShopeeSdkV2.Client(Partner, Key, Shop).GetAccessToken("AUTH-7Q2").refresh_token)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Dispose()
        Fun_Days.Apppath = keepPath
        IO.Directory.Delete(dir, True)
        ' Read again after Apppath is restored, so the shared account values come from the real
        ' ini.
        Fun_AppAPI.pub_蝦皮帳號讀取()
    End Sub

    <Fact>
    Public Sub Shop_token_is_got_with_the_account_of_the_ini_and_its_refresh_token_kept()
        Dim client As ShopeeSdkV2.Client = Nothing, err As String = "", first As Object = ""
        fun_Module1.ini_read("SHOPEE_REFRESH_" & Shop, first)
        Assert.True(Fun_AppAPI.fun_蝦皮AsscessToken(client, Fun_AppAPI.pub_E蝦皮_EZID_V2, Shop, Fun_AppAPI.pub_E蝦皮_EZkey_V2, err), err)
        Assert.NotEmpty(client.access_token)
        Dim kept As Object = ""
        fun_Module1.ini_read("SHOPEE_REFRESH_" & Shop, kept)
        ' Getting a token replaces the kept refresh token, and the second call shows that the
        ' replacement works.
        Assert.NotEqual(first, kept)
        Assert.True(Fun_AppAPI.fun_蝦皮AsscessToken(client, Fun_AppAPI.pub_E蝦皮_EZID_V2, Shop, Fun_AppAPI.pub_E蝦皮_EZkey_V2, err), err)
    End Sub

    <Fact>
    Public Sub Orders_waiting_to_ship_come_into_the_order_queue_with_their_lines()
        Dim made As Long = DateTimeOffset.UtcNow.ToUnixTimeSeconds() - 3600
        server.Orders("240301K8ZQ") = JObject.Parse("{order_sn:'240301K8ZQ',order_status:'READY_TO_SHIP',create_time:" & made & ",shipping_carrier:'7-ELEVEN',buyer_username:'mei'," &
            "recipient_address:{name:'陳美玲',phone:'0912345678',zipcode:'100',full_address:'台北市中正區'}," &
            "item_list:[{item_id:4101,model_id:0,item_sku:'TEA-GRN-500',item_name:'Tea',model_quantity_purchased:2,model_discounted_price:150}," &
            "{item_id:4102,model_id:95002,item_sku:'MUG-01',model_sku:'MUG-01-BLU',item_name:'Mug',model_quantity_purchased:1,model_discounted_price:300}]}")
        ' This order is already shipped: the queue below holds only the two lines of the order
        ' waiting to ship.
        server.Orders("240302P3WX") = JObject.Parse("{order_sn:'240302P3WX',order_status:'SHIPPED',create_time:" & made & ",item_list:[{item_id:4101,model_quantity_purchased:1}]}")
        Using f As New EZRpWork.frmCustOrderInput_API_V2
            Dim err As String = ""
            Assert.True(f.fun_蝦皮訂單(Shop, err), err)
            ' A line's sku is its model_sku when it has one (MUG-01-BLU over MUG-01); otherwise it
            ' is its item_sku.
            Assert.Equal({"TEA-GRN-500", "MUG-01-BLU"}, f.dt訂單.Rows.Cast(Of DataRow).Select(Function(r) r("sku") & "").ToArray)
            Dim o As DataRow = f.dt訂單.Rows(1)
            Assert.Equal({"240301K8ZQ", "(7-11)", "陳美玲", "台北市中正區"}, {o("order_sn"), o("carrier"), o("recipient"), o("address")})
            ' The price comes from the line's model_discounted_price.
            Assert.Equal(300.0, o("price"))
        End Using
    End Sub

    <Fact>
    Public Sub Tracking_number_of_a_shop_order_is_got_for_its_shipping_number()
        server.Orders("240301K8ZQ") = JObject.Parse("{order_sn:'240301K8ZQ',order_status:'PROCESSED',package_list:[{package_number:'OFG-77',tracking_number:'TW5512340001'}]}")
        Dim no As String = "", err As String = ""
        Assert.True(Fun_AppAPI.fun_蝦皮物流單號(Shop, "240301K8ZQ", no, err), err)
        Assert.Equal("TW5512340001", no)
    End Sub

    <Fact>
    Public Sub Shopee_label_of_the_first_API_is_saved_as_pdf()
        server.Orders("240301K8ZQ") = JObject.Parse("{order_sn:'240301K8ZQ',order_status:'READY_TO_SHIP',package_list:[{package_number:'OFG-77'}]}")
        Dim args As Object() = {0L, Shop, "", "(shopeeShopToShop)", "240301K8ZQ", "TW5512340001", "", "", ""}
        Dim label = GetType(Fun_Appdef).GetMethod("prigetPDF_蝦皮貨運", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        ' The private method is called by reflection. Invoke writes its ByRef results back into
        ' args: item 7 is the saved file's path and item 8 any error, which serves as the failure
        ' message.
        Assert.True(CBool(label.Invoke(Nothing, args)), CStr(args(8)))
        Assert.Contains("240301K8ZQ/OFG-77 TW5512340001", IO.File.ReadAllText(CStr(args(7))))
    End Sub
End Class
