Namespace Global.EZRpWork
    ''' <summary>
    ''' Shopee orders into the program. The parameters are "/a"-separated: login ID, then the 0/1
    ''' flags size-colour, XYZ012, XYZ013, XYZ013 message, XYZ012 message. The shop's server is
    ''' reached only with the shop account set (Fun_AppAPI); otherwise False with the reason.
    ''' </summary>
    Public Class frmCustOrderInput_API_V2
        Inherits Form
        Public Para As String()
        ''' <summary>The order queue: one row per item line of each order fetched from the shops.</summary>
        Public ReadOnly dt訂單 As New DataTable

        Public Sub New()
            For Each c As String In {"shop_id", "order_sn", "order_status", "carrier", "buyer", "recipient", "phone", "zipcode", "address", "note", "item_id", "model_id", "sku", "item_name"}
                dt訂單.Columns.Add(c, GetType(String))
            Next
            dt訂單.Columns.Add("qty", GetType(Double))
            dt訂單.Columns.Add("price", GetType(Double))
        End Sub

        ''' <summary>
        ''' The orders of every shop of the program (TBA142 "shopee_API": A02 the shop, C01 its warehouse) that wait to be
        ''' shipped, fetched into the queue; each one the program does not hold yet (TBB009L.C89, the shop's order number)
        ''' becomes an order of the shop's warehouse, its C86 the order number, the shop and the tags the label printing reads.
        ''' </summary>
        Public Overridable Function gHelp_EZ(ByRef DB As EZTSlogic.ClassDB, ByVal para As String, ByRef errMsg As String) As Boolean
            Me.Para = Split(para, "/a")
            If Global.DorroVia.Fun_AppAPI.pub_E蝦皮_EZID_V2 = 0 OrElse Global.DorroVia.Fun_AppAPI.pub_E蝦皮_EZkey_V2 = "" Then
                errMsg = Global.DorroVia.Fun_frmAuto.fw("未設定蝦皮商店帳號")
                Err.Description = errMsg
                Return False
            End If
            Try
                Dim shops As DataTable = Global.DorroVia.Fun_App.SqlP_Table(DB, "select A02,C01 from TBA142 where A01=?", "shopee_API")
                For Each s As DataRow In shops.Rows
                    If Not fun_蝦皮訂單(CLng(Val(s("A02") & "")), errMsg) Then Throw New Exception(errMsg)
                Next
                For Each sn As String In dt訂單.AsEnumerable.Select(Function(r) r("order_sn") & "").Distinct.ToList
                    If Global.DorroVia.Fun_App.SqlP_Get(DB, "select A01 from TBB009L where C89=?", sn) <> "" Then Continue For
                    Dim lines() As DataRow = dt訂單.Select("order_sn='" & sn.Replace("'", "''") & "'"), o As DataRow = lines(0)
                    Dim shop As DataRow = shops.AsEnumerable.First(Function(s) Trim(s("A02") & "") = o("shop_id"))
                    Dim head As DataTable = Global.DorroVia.Fun_App.SqlP_Table(DB, "select * from TBB009L where 1=0"), h As DataRow = head.NewRow
                    h("C37") = o("recipient") : h("C38") = o("zipcode") : h("C39") = o("address") : h("C40") = o("phone")
                    h("C49") = o("buyer") : h("C03") = o("note") : h("C45") = "1" : h("C63") = Trim(shop("C01") & "") : h("C89") = sn
                    h("C86") = sn & "€" & o("shop_id") & "€(shopee_API)" & o("carrier") & "€€"
                    head.Rows.Add(h)
                    Dim svc As New DataTable, items As New DataTable
                    svc.Columns.Add("C01") : svc.Columns.Add("C03", GetType(Double))
                    For Each c As String In {"C01", "C01Name"}
                        items.Columns.Add(c)
                    Next
                    For Each c As String In {"C02", "C03", "C04", "C06"}
                        items.Columns.Add(c, GetType(Double))
                    Next
                    For Each l As DataRow In lines
                        Dim code As String = Global.DorroVia.Fun_App.SqlP_Get(DB, "select C01 from TBA171 where C13='shopee' and C14=? and C02=? and C03=?", o("shop_id"), l("item_id"), l("model_id"))
                        items.Rows.Add(If(code = "", l("sku"), code), l("item_name"), l("qty"), l("price"), l("qty") * l("price"), 100)
                    Next
                    Dim a01 As String = ""
                    If Not Global.DorroVia.Fun_Appdef.fun_save_報價單(DB, Name, 1, head, svc, items, Nothing, a01, errMsg) Then Throw New Exception(sn & " " & errMsg)
                Next
                errMsg = ""
                Return True
            Catch ex As Exception
                errMsg = ex.Message
                Err.Description = errMsg
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The orders of shop shopId created in the last 15 days that wait to be shipped (READY_TO_SHIP), with their
        ''' recipient and item lines, added to the queue (dt訂單); False with the shop's answer.
        ''' </summary>
        Public Function fun_蝦皮訂單(ByVal shopId As Long, ByRef errMsg As String) As Boolean
            Dim client As ShopeeSdkV2.Client = Nothing
            If Not Global.DorroVia.Fun_AppAPI.fun_蝦皮AsscessToken(client, Global.DorroVia.Fun_AppAPI.pub_E蝦皮_EZID_V2, shopId, Global.DorroVia.Fun_AppAPI.pub_E蝦皮_EZkey_V2, errMsg) Then Return False
            Try
                Dim sns As New List(Of String), cursor As String = ""
                Do
                    Dim l = client.GetOrderList(ShopeeSdkV2.Models.Order.GetOrderList.EnumTimeRangeField.create_time, Now.AddDays(-15), Now, 100, cursor,
                                                ShopeeSdkV2.Models.Order.EnumOrderStatus.READY_TO_SHIP)
                    If Not String.IsNullOrEmpty(l.error) Then errMsg = l.error & " " & l.message : Return False
                    sns.AddRange(l.response.order_list.Select(Function(x) x.order_sn))
                    If Not l.response.more Then Exit Do
                    cursor = l.response.next_cursor
                Loop
                For i As Integer = 0 To sns.Count - 1 Step 50
                    Dim d = client.GetOrderDetail(sns.Skip(i).Take(50).ToArray)
                    If Not String.IsNullOrEmpty(d.error) Then errMsg = d.error & " " & d.message : Return False
                    For Each o In d.response.order_list
                        Dim a = If(o.recipient_address, New ShopeeSdkV2.Models.Order.GetOrderDetail.GetOrderDetailResponse._Response.Order.RecipientAddress)
                        For Each it In o.item_list
                            dt訂單.Rows.Add(shopId.ToString, o.order_sn, o.order_status, fun_物流(o.shipping_carrier & ""), o.buyer_username, a.name, a.phone, a.zipcode, a.full_address,
                                           o.message_to_seller, it.item_id.ToString, it.model_id.ToString, If(Trim(it.model_sku & "") = "", it.item_sku, it.model_sku), it.item_name,
                                           it.model_quantity_purchased, it.model_discounted_price)
                        Next
                    Next
                Next
                Return True
            Catch ex As Exception
                errMsg = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>The tag of the label printing for a shipping carrier's name ("" for a carrier it does not print).</summary>
        Private Shared Function fun_物流(ByVal carrier As String) As String
            Dim c As String = carrier.ToUpper
            If c.Contains("7-11") OrElse c.Contains("7-ELEVEN") Then Return "(7-11)"
            If c.Contains("全家") OrElse c.Contains("FAMILY") Then Return "(FamilyMart)"
            If c.Contains("萊爾富") OrElse c.Contains("HI-LIFE") Then Return "(Hi-Life)"
            If c.Contains("OK") Then Return "(OKmart)"
            If c.Contains("店到店") Then Return "(shopeeShopToShop)"
            If c.Contains("店到家") OrElse c.Contains("宅配") Then Return "(shopeeShopToUser)"
            Return ""
        End Function
    End Class
    ''' <summary>Items of the program onto the Shopee shop; same parameters and account rule. The upload is not made here: False with the reason.</summary>
    Public Class frmItemAddshopee2_V2
        Inherits frmCustOrderInput_API_V2
        Public Overrides Function gHelp_EZ(ByRef DB As EZTSlogic.ClassDB, ByVal para As String, ByRef errMsg As String) As Boolean
            Me.Para = Split(para, "/a")
            If Global.DorroVia.Fun_AppAPI.pub_E蝦皮_EZID_V2 = 0 OrElse Global.DorroVia.Fun_AppAPI.pub_E蝦皮_EZkey_V2 = "" Then
                errMsg = Global.DorroVia.Fun_frmAuto.fw("未設定蝦皮商店帳號")
            Else
                errMsg = Global.DorroVia.Fun_frmAuto.fw("蝦皮連線失敗")
            End If
            Err.Description = errMsg
            Return False
        End Function
    End Class
End Namespace
