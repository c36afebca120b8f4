Partial Public Class frmSMailMsg
    ''' <summary>Shows or hides the phone box for the messages; it always holds the store's phone.</summary>
    Private Sub SHOW_CELL(ByVal SHOW1 As Boolean)
        LabelCELL.Visible = SHOW1
        TextBoxCELL.Visible = SHOW1
        TextBoxCELL.Text = PuStorePhone
    End Sub

    ''' <summary>The SMS notice of frmDSSendMsgX: msg to each of phones through subSend, on the SMS host's connection; True when
    ''' one was sent.</summary>
    Friend Function SendSms(ByVal phones As List(Of String), ByVal msg As String) As Boolean
        Dim strERR As String = ""
        If Not OpenDB(AdoSER, strERR) Then MsgBox_fw("連線簡訊主機失敗，請檢查是否可上網，或者稍後在試。", MsgBoxStyle.OkOnly, "") : Return False
        For Each p As String In phones
            subSend(p, msg)
        Next
        Return CLle
    End Function

    ''' <summary>Refuses a message with ' or &amp;, a blank one and one over 70 characters.</summary>
    Private Sub subCheckMsg(ByVal strMsg As String)
        If strMsg.IndexOf("&") >= 0 OrElse strMsg.IndexOf("'") >= 0 Then Err.Description = "簡訊內容中，不可有這些符號 ',& 符號" : Err.Raise(1)
        If strMsg.Trim = "" Then Err.Description = "請填寫要發送的訊息資料。" : Err.Raise(1)
        If Len(strMsg) > 70 Then Err.Description = "發送內容，最多70個字，" & vbCrLf & "包括標點符號空白，不可超過，請修改簡訊內容。" : Err.Raise(1)
    End Sub

    ''' <summary>
    ''' Saves the logo size (C174 at most 185, C175 at most 60 pixels) and the chosen logo image as
    ''' the store logo; no chosen image deletes it.
    ''' </summary>
    Private Sub subSaveLogo()
        If IsNumeric(txtC174.Text) AndAlso CDbl(txtC174.Text) > 185 Then MsgBox_fw("LOGO 長(X) 不得大於 185 像素", MsgBoxStyle.OkOnly, "") : Exit Sub
        If IsNumeric(txtC175.Text) AndAlso CDbl(txtC175.Text) > 60 Then MsgBox_fw("LOGO 高(Y) 不得大於 60 像素", MsgBoxStyle.OkOnly, "") : Exit Sub
        UpTBA001WH("C174", txtC174.Text.Trim, False, "", False) : PuC174 = txtC174.Text.Trim
        UpTBA001WH("C175", txtC175.Text.Trim, False, "", False) : PuC175 = txtC175.Text.Trim
        Dim fn As String = Apppath & "\Image\" & PuIMGLOG_004
        If prtxtPhoto.Trim = "" Then
            If My.Computer.FileSystem.FileExists(fn) Then My.Computer.FileSystem.DeleteFile(fn)
        ElseIf My.Computer.FileSystem.FileExists(prtxtPhoto) AndAlso Not fun_ImgCh(prtxtPhoto, fn) Then
            If fun_ImageZip(prtxtPhoto, fn & "Temp", True) Then
                If PubDBType = "MSSQL" Then fun_fileUp("A", PuIMGLOG_004, fn & "Temp", fn)
                My.Computer.FileSystem.CopyFile(fn & "Temp", fn, True)
                My.Computer.FileSystem.DeleteFile(fn & "Temp")
            End If
        End If
    End Sub
End Class
