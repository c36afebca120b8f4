Imports System.Text
''' <summary>The online shops' side of orders: the shop account of the program and its reports.</summary>
Partial Module Fun_AppAPI
    Public pub_E蝦皮_EZID_V2 As Long = 0        'partner id of the program's shop app
    Public pub_E蝦皮_EZkey_V2 As String = ""    'partner key
    Public pub_E蝦皮_EZ帳號狀態 As Boolean = False  'the shop account of the program is active (afrmTest5 sets it)

    ''' <summary>The shop app's partner id and key from the program's ini ([SHOPEE_API] PartnerId, PartnerKey); unset, they stay 0 and "".</summary>
    Public Sub pub_蝦皮帳號讀取()
        Dim id As Object = "", key As Object = ""
        ini_rw("SHOPEE_API", "PartnerId", id)
        ini_rw("SHOPEE_API", "PartnerKey", key)
        pub_E蝦皮_EZID_V2 = CLng(Val(id & ""))
        pub_E蝦皮_EZkey_V2 = Trim(key & "")
    End Sub

    ''' <summary>Writes title and the lines of sb to a text file of the Temp folder and opens it.</summary>
    Public Function fun_sbTxtopen(ByVal title As String, ByVal sb As StringBuilder) As Boolean
        Dim f As String = IO.Path.Combine(Apppath, "Temp", "Msg" & ctime4(0, "") & ".txt")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(f))
        IO.File.WriteAllText(f, title & vbCrLf & vbCrLf & sb.ToString, Encoding.Default)
        Try
            Process.Start(f)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Cancels order orderNo (outA01) at its online shop: an order taken from Shopee (C86 "(shopee_API)", its order number and
    ''' shop in the first two "€" fields) is cancelled there (bolDone); other orders have nothing to cancel. The shop's server
    ''' is reached only with the shop account set (pub_E蝦皮_EZID_V2); otherwise False with the reason.
    ''' </summary>
    Public Function fun_訂單刪除(ByRef DB As EZTSlogic.ClassDB, ByVal orderNo As String, ByVal outA01 As String, ByRef bolDone As Boolean, ByRef errMsg As String) As Boolean
        bolDone = False
        If pub_E蝦皮_EZID_V2 = 0 OrElse pub_E蝦皮_EZkey_V2 = "" Then
            errMsg = fw("未設定網路商店帳號，無法取消網路訂單:") & " " & outA01
            Return False
        End If
        Try
            Dim f() As String = SqlP_Get(DB, "select C86 from TBB009L where A01=?", outA01).Split("€"c)
            If f.Length < 2 OrElse String.Join("", f).IndexOf("(shopee_API)") < 0 Then Return True
            Dim client As ShopeeSdkV2.Client = Nothing
            If Not fun_蝦皮AsscessToken(client, pub_E蝦皮_EZID_V2, CLng(Val(f(1))), pub_E蝦皮_EZkey_V2, errMsg) Then Return False
            Dim r = client.CancelOrder(Trim(f(0)), ShopeeSdkV2.Models.Order.EnumOrderCancelReason.OUT_OF_STOCK)
            If Not String.IsNullOrEmpty(r.error) Then errMsg = fw("網路商店取消訂單失敗:") & " " & outA01 & " " & r.error & " " & r.message : Return False
            bolDone = True
            Return True
        Catch ex As Exception
            errMsg = fw("網路商店連線失敗:") & " " & outA01 & " " & ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The tracking number the shop's carrier gave Shopee order orderSn of shop shopId (rNo); False with the shop's answer.
    ''' </summary>
    Public Function fun_蝦皮物流單號(ByVal shopId As Long, ByVal orderSn As String, ByRef rNo As String, ByRef errMsg As String) As Boolean
        rNo = ""
        Dim client As ShopeeSdkV2.Client = Nothing
        If Not fun_蝦皮AsscessToken(client, pub_E蝦皮_EZID_V2, shopId, pub_E蝦皮_EZkey_V2, errMsg) Then Return False
        Try
            Dim r = client.GetTrackingNumber(Trim(orderSn))
            If Not String.IsNullOrEmpty(r.error) Then errMsg = r.error & " " & r.message : Return False
            rNo = Trim(r.response.tracking_number & "")
            Return True
        Catch ex As Exception
            errMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The shop's authorisation (授權設定, 蝦皮帳號變更): the shop id and the code Shopee's authorisation page gives become the
    ''' refresh token that fun_蝦皮AsscessToken reads from the ini (SHOPEE_REFRESH_shopId).</summary>
    Public Sub pub_蝦皮授權設定(ByVal title As String)
        If pub_E蝦皮_EZID_V2 = 0 OrElse pub_E蝦皮_EZkey_V2 = "" Then MsgBox_fw("未設定網路商店帳號") : Exit Sub
        Dim shop As Long = CLng(Val(InputBox(fw("蝦皮商店代號(shop_id)"), title)))
        Dim code As String = If(shop = 0, "", InputBox(fw("蝦皮授權碼(code)"), title).Trim)
        If code = "" Then Exit Sub
        Try
            Dim r = New ShopeeSdkV2.Client(pub_E蝦皮_EZID_V2, pub_E蝦皮_EZkey_V2, shop).GetAccessToken(code)
            If Not String.IsNullOrEmpty(r.error) Then MsgBox_fw(r.error & " " & r.message) : Exit Sub
            ini_write("SHOPEE_REFRESH_" & shop, r.refresh_token)
            MsgBox_fw("設定成功")
        Catch ex As Exception
            MsgBox_fw(ex.Message)
        End Try
    End Sub
End Module
