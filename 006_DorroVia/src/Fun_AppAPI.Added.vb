' The Shopee shop's access token.
Partial Module Fun_AppAPI
    ''' <summary>
    ''' A client of shop shopId with a fresh access token, got with the refresh token the shop's authorisation left in the ini
    ''' (SHOPEE_REFRESH_shopId), which the new one then replaces; False with the reason.
    ''' </summary>
    Public Function fun_蝦皮AsscessToken(ByRef client As ShopeeSdkV2.Client, ByVal partnerId As Long, ByVal shopId As Long, ByVal partnerKey As String, ByRef errMsg As String) As Boolean
        If partnerId = 0 OrElse partnerKey = "" Then errMsg = fw("未設定網路商店帳號") : Return False
        Dim key As String = "SHOPEE_REFRESH_" & shopId, rt As Object = ""
        ini_read(key, rt)
        If Trim(rt & "") = "" Then errMsg = fw("蝦皮商店未授權:") & " " & shopId : Return False
        Try
            client = New ShopeeSdkV2.Client(partnerId, partnerKey, shopId)
            Dim r = client.RefreshAccessToken(Trim(rt & ""))
            If Not String.IsNullOrEmpty(r.error) Then errMsg = r.error & " " & r.message : Return False
            If Trim(r.refresh_token & "") <> "" Then ini_write(key, r.refresh_token)
            Return True
        Catch ex As Exception
            errMsg = ex.Message
            Return False
        End Try
    End Function
End Module
