''' <summary>
''' 簡訊發送: the group list of frmCustMain (gHelp's table, its phone in A01) or the one phone put in TxtC08 (frmCusomer) gets
''' the message of TxtMsg through the SMS host, the way frmSMailCardX sends one (balance MS001, gateway account MM001, log
''' MS003/MS004, the gateway's reply through its sendsm).
''' </summary>
Public Class frmMsgIn
    Public SQLstring_main As String = ""
    Public C01 As String = ""
    Public A01 As String = ""
    Dim AdoSER As ClassMSDB = Nothing

    Private Sub frmMsgIn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("簡訊發送")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>The phones to send to: column A01 of the list shown, else TxtC08; dashes and spaces taken out.</summary>
    Private Function Phones() As List(Of String)
        Dim dt As DataTable = TryCast(DataGridView1.DataSource, DataTable), list As New List(Of String)
        If dt IsNot Nothing AndAlso dt.Columns.Contains("A01") Then
            list.AddRange(dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("A01") & "")))
        Else
            list.Add(TxtC08.Text)
        End If
        Return list.Select(Function(p) p.Replace("-", "").Replace(" ", "").Trim).Where(Function(p) p <> "").Distinct.ToList
    End Function

    Private Sub ButtonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        Dim strMsg As String = TxtMsg.Text, sent As Integer = 0, fails As String = "", e1 As String = ""
        Try
            If strMsg.IndexOf("&") >= 0 OrElse strMsg.IndexOf("'") >= 0 Then Err.Description = "簡訊內容中，不可有這些符號 ',& 符號" : Err.Raise(1)
            If strMsg.Trim = "" Then Err.Description = "請填寫要發送的訊息資料。" : Err.Raise(1)
            If Len(strMsg) > 70 Then Err.Description = "發送內容，最多70個字，" & vbCrLf & "包括標點符號空白，不可超過，請修改簡訊內容。" : Err.Raise(1)
            If Phones.Count = 0 Then Err.Description = "無資料可供發送簡訊。" : Err.Raise(1)
            sub_FormLoadMose(True)
            If Not OpenDB(AdoSER, e1) Then Err.Description = "連線簡訊主機失敗，請檢查是否可上網，或者稍後在試。" : Err.Raise(1)
            For Each p As String In Phones()
                If SendOne(p, strMsg, e1) Then sent += 1 Else fails &= e1 & vbCrLf
            Next
            MsgBox_fw(fw("已成功發送 ") & sent & fw(" 筆") & If(fails = "", "", vbCrLf & fails), MsgBoxStyle.OkOnly, "")
        Catch ex As Exception
            ' the reason is read first: a timer run by DoEvents (sub_FormLoadMose) that passes a Catch clears Err
            Dim why As String = Err.Description
            sub_FormLoadMose(False)
            MsgBox_fw(why, MsgBoxStyle.OkOnly, "")
        Finally
            sub_FormLoadMose(False)
            If AdoSER IsNot Nothing Then AdoSER.Close() : AdoSER = Nothing
        End Try
    End Sub

    ''' <summary>One message to cPhone, charged to the account's balance only when the gateway takes it; False with rErr.</summary>
    Private Function SendOne(ByVal cPhone As String, ByVal strMsg As String, ByRef rErr As String) As Boolean
        Dim P = Sub(sql As String, v() As Object)
                    AdoSER.objCmd.CommandText = sql : AdoSER.objCmd.Parameters.Clear()
                    For i As Integer = 0 To v.Length - 1
                        AdoSER.objCmd.Parameters.AddWithValue("@p" & i, v(i))
                    Next
                End Sub
        rErr = ""
        If CLEN(cPhone) <> 10 Then rErr = "電話：" & cPhone & "，含全形數字無法發送。" : Return False
        Dim gate As New DataTable
        P("select isnull(sum(C02),0) from MS001 where A01=@p0", {PubMSCompUser})
        If CDBL_X(AdoSER.objCmd.ExecuteScalar) < 1 Then rErr = "目前簡訊通數餘額不足。" : Return False
        P("select C03,C04,C07 from MM001", {})
        AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
        AdoSER.objAdapt.Fill(gate)
        If gate.Rows.Count = 0 Then rErr = "主機忙碌中，請稍後在發送簡訊。" : Return False
        Dim no As String = NumberMYDSP(AdoSER, "MS003", "A01", ""), ans As String = "", msgId As String = "", status As String = "xx"
        AdoSER.objCmd.Transaction = AdoSER.Cn.BeginTransaction
        Try
            P("insert MS003 (A01,C01,C02,C03,C04) values (@p0,@p1,getdate(),@p2,1)", {no, PubMSCompUser, strMsg})
            AdoSER.objCmd.ExecuteNonQuery()
            P("insert MS004 (A01,A02,C01,C02,C03,C04,C05) values (@p0,1,@p1,getdate(),'N','','')", {no, cPhone})
            AdoSER.objCmd.ExecuteNonQuery()
            P("update MS001 set C02=C02-1 where A01=@p0", {PubMSCompUser})
            AdoSER.objCmd.ExecuteNonQuery()
            Dim r As DataRow = gate.Rows(0)
            Dim URL As String = r("C07") & "?encoding=UTF8&username=" & r("C03") & "&password=" & r("C04") & "&dstaddr=" & cPhone & "&DestName=idea&dlvtime=&vldtime=300&smbody=" & Web.HttpUtility.UrlEncode(strMsg)
            If Not frmSMailCardX.sendsm(URL, ans, msgId, status) Then Throw New Exception("電話：" & cPhone & "，" & ans)
            P("update MS004 set C03='Y',C04=@p0 where A01=@p1 and A02=1", {msgId, no})
            AdoSER.objCmd.ExecuteNonQuery()
            AdoSER.objCmd.Transaction.Commit()
            Return True
        Catch ex As Exception
            AdoSER.objCmd.Transaction.Rollback()
            rErr = ex.Message
            Return False
        Finally
            AdoSER.objCmd.Parameters.Clear()
        End Try
    End Function
End Class
