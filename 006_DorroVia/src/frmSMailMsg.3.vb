' Fills this form's email and SMS settings from saved strings and sends single SMS messages and
' test emails. SubShowData uses strfrm to pick one group of pipe-delimited setting strings, then
' splits each string into positional fields, or uses defaults when a string is empty. subSend
' writes the outgoing SMS to MS003 and MS004 and takes one unit off the balance in MS001, all in
' one transaction. It then calls sendsm, which sends an HTTP request to the gateway stored in
' MM001 and reads msgid and statuscode from the reply. Two buttons show and hide the test-mail
' panel, and the test email goes through funSendEmail.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Text
Imports System.Net
Imports System.Drawing.Drawing2D

Partial Public Class frmSMailMsg
    Inherits System.Windows.Forms.Form

    Private Sub SubShowData()
        Dim C1 As String = ""
        Dim D1 As String = ""
        Dim M1 As String = ""
        Dim E1 As String = ""
        Dim Msg1 As String = ""
        Dim C18191 As Boolean = False

        ' strfrm chooses which five saved strings and which three message texts are used. If
        ' strfrm matches no case, all five strings stay empty, so every section below falls back
        ' to its defaults, and the strfrm_txt values keep whatever they held before.
        Select Case strfrm
            Case "1", "1.1"
                C1 = PuC181
                D1 = PuC182
                M1 = PuC183
                E1 = PuC184
                Msg1 = PuC185
                ' C18191 can only become True in this case and the next one, and only when the
                ' flag equals "A". Cases "3", "9", "10.x", "4" and "5" leave it False.
                C18191 = IIf(PuC196 = "A", True, False)

                strfrm_txt = "報價"
                strfrm_txt2 = "您好，請參閱附件報價單"
                strfrm_txt3 = "您好，您的報價單號："

            Case "2", "2.1"
                C1 = PuC186
                D1 = PuC187
                M1 = PuC188
                E1 = PuC189
                Msg1 = PuC190
                C18191 = IIf(PuC197 = "A", True, False)

                strfrm_txt = "採購"
                strfrm_txt2 = "您好，請參閱附件採購單"
                strfrm_txt3 = "您好，您的採購單號："

            Case "3"
                C1 = PuC191
                D1 = PuC192
                M1 = PuC193
                E1 = PuC194
                Msg1 = PuC195

                strfrm_txt = "出貨"
                strfrm_txt2 = "您好，您所訂購的商品已出貨"
                strfrm_txt3 = "您好，您的訂單單號："

            Case "9"   '電子發票
                C1 = PuC286
                D1 = PuC287
                M1 = PuC288
                E1 = PuC289
                Msg1 = PuC290

                strfrm_txt = "電子發票"
                strfrm_txt2 = "您好，電子發票開立通知"
                strfrm_txt3 = "您好，您的銷售單號："

            Case "10.1", "10.2"  '顧客簡訊默認
                C1 = PuC406
                D1 = PuC407
                M1 = PuC408
                E1 = PuC409
                Msg1 = ""

                strfrm_txt = "顧客"
                strfrm_txt2 = "您好，有訊息通知您"
                strfrm_txt3 = ""


            ' Cases "4" and "5" never set Msg1, so the SMS section below always gets its defaults
            ' for these types.
            Case "4" '顧客簡訊默認
                C1 = PuC211
                D1 = PuC212
                M1 = PuC213
                E1 = PuC214

                strfrm_txt = "顧客"
                strfrm_txt2 = "您好，有訊息通知您"
                strfrm_txt3 = ""

            Case "5" '廠商簡訊默認
                C1 = PuC220
                D1 = PuC217
                M1 = PuC218
                E1 = PuC219

                strfrm_txt = "廠商"
                strfrm_txt2 = "您好，有訊息通知您"
                strfrm_txt3 = ""
        End Select

        ' This runs after the selection, so the empty strfrm_txt3 of the customer and vendor cases
        ' is passed through fw as well.
        strfrm_txt = fw(strfrm_txt)
        strfrm_txt2 = fw(strfrm_txt2)
        strfrm_txt3 = fw(strfrm_txt3)

        ' C1 holds, by position, the email address, the user ID, the password and the sender name.
        ' For example, "a@b|id|pw|" has an empty fourth field, so txtUSN falls back to
        ' PubMSCompName. Fields after the fourth are ignored. When a string has fewer fields, the
        ' later textboxes keep their earlier values.
        If C1 = "" Then
            txtEmail.Text = ""
            txtUID.Text = ""
            txtUPW.Text = ""
            txtUSN.Text = PubMSCompName
        Else
            Dim ArrayData As String()
            ArrayData = Split(C1, "|")
            For j As Integer = 0 To UBound(ArrayData)
                ' Each integer index is matched against its position label, so the field order in
                ' the string decides which control gets each value.
                Select Case j
                    Case "0"
                        txtEmail.Text = ArrayData(j)
                    Case "1"
                        txtUID.Text = ArrayData(j)
                    Case "2"
                        txtUPW.Text = ArrayData(j)
                    Case "3"
                        If ArrayData(j) = "" Then txtUSN.Text = PubMSCompName Else txtUSN.Text = ArrayData(j)
                End Select
            Next j
        End If

        ' The default title is the store name, then the document-type word, then the suffix text.
        ' The combo defaults to "A".
        If D1 = "" Then
            txtT1.Text = PuStoreName & strfrm_txt & fw("通知：")
            ComboT1.SelectedValue = "A"
            txtT2.Text = strfrm_txt2
        Else
            Dim ArrayData As String()
            ArrayData = Split(D1, "|")
            For j As Integer = 0 To UBound(ArrayData)
                Select Case j
                    Case "0" : txtT1.Text = ArrayData(j)
                    Case "1" : ComboT1.SelectedValue = ArrayData(j)
                    Case "2" : txtT2.Text = ArrayData(j)
                End Select
            Next
        End If

        ' M1 has seven positions. Positions 0, 2 and 4 are texts, and the others are combo values.
        If M1 = "" Then
            txtM1.Text = ""
            ComboM1.SelectedValue = "A"
            txtM2.Text = strfrm_txt3 : ComboM2.SelectedValue = "A"
            txtM3.Text = ""
            ComboM5.SelectedValue = "A"
            ComboM6.SelectedValue = "A"
        Else
            Dim ArrayData As String()
            ArrayData = Split(M1, "|")
            For j As Integer = 0 To UBound(ArrayData)
                Select Case j
                    Case "0" : txtM1.Text = ArrayData(j)
                    Case "1" : ComboM1.SelectedValue = ArrayData(j)
                    Case "2" : txtM2.Text = ArrayData(j)
                    Case "3" : ComboM2.SelectedValue = ArrayData(j)
                    Case "4" : txtM3.Text = ArrayData(j)
                    Case "5" : ComboM5.SelectedValue = ArrayData(j)
                    Case "6" : ComboM6.SelectedValue = ArrayData(j)
                End Select
            Next
        End If

        If E1 = "" Then
            txtE1.Text = ""
            txtFname.Text = ""
            ckFDate.Checked = False
        Else
            Dim ArrayData As String()
            ArrayData = Split(E1, "|")
            For j As Integer = 0 To UBound(ArrayData)
                Select Case j
                    Case "0" : txtE1.Text = ArrayData(j)
                    ' An empty file-name field leaves the current txtFname text as it is instead
                    ' of clearing it.
                    Case "1" : If ArrayData(j) <> "" Then txtFname.Text = ArrayData(j)
                    ' ckFDate is checked only when the third field equals "A". An empty field or
                    ' any other value unchecks it.
                    Case "2" : If ArrayData(j) <> "" Then If ArrayData(j) = "A" Then ckFDate.Checked = True Else ckFDate.Checked = False Else ckFDate.Checked = False
                End Select
            Next
        End If

        If Msg1 = "" Then
            txtMsg1.Text = ""
            ComboMsg.SelectedValue = "A"
            ComboMsg1.SelectedValue = "A"
            txtMsg2.Text = ""
        Else
            Dim ArrayData As String()
            ArrayData = Split(Msg1, "|")
            For j As Integer = 0 To UBound(ArrayData)
                Select Case j
                    ' Position 1 sets ComboMsg and position 3 sets ComboMsg1. The two combos are
                    ' not in the same order as their numbering.
                    Case "0" : txtMsg1.Text = ArrayData(j)
                    Case "1" : ComboMsg.SelectedValue = ArrayData(j)
                    Case "2" : txtMsg2.Text = ArrayData(j)
                    Case "3" : ComboMsg1.SelectedValue = ArrayData(j)
                End Select
            Next
        End If

        ckMsg.Checked = C18191
        ' ckRemail is checked only when PuC200 is "A" and at least one of the email or password
        ' boxes has text.
        If PuC200 = "A" Then
            If txtEmail.Text = "" And txtUPW.Text = "" Then ckRemail.Checked = False Else ckRemail.Checked = True
        Else
            ckRemail.Checked = False
        End If
        txtC215.Text = PuC215
        txtC174.Text = PuC174
        txtC175.Text = PuC175
    End Sub

    ''' <summary>
    ''' Saving is blocked when the attachment name contains Chinese characters and its trimmed
    ''' length is more than 9. leave_x runs only after this check passes, and the form closes only
    ''' after leave_x.
    ''' </summary>
    Private Sub btnCLS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCLS.Click

        If ContainsChtString(txtFname.Text) = True Then
            If Len(txtFname.Text.Trim) > 9 Then
                MsgBox_fw("附件檔名含有中文，不能超過9個中文字" & strNewLine2 & "無法存檔", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
        End If

        Call leave_x(True, False)
        Me.Close()

    End Sub

    ''' <summary>
    ''' The test-mail panel is placed over ComboT1's position so it covers that part of the form.
    ''' </summary>
    Private Sub btnSendTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendTest.Click
        panMail.Visible = True
        panMail.Location = ComboT1.Location
    End Sub

    ''' <summary>
    ''' Sends one SMS to cPhone. Validation errors and a low balance go to the outer Catch and
    ''' ShowMsg. Errors tied to one phone number are collected in strErrText and written to a text
    ''' file.
    ''' </summary>
    Private Sub subSend(ByVal cPhone As String, ByVal strMsg As String)
        Dim strErrText As String = ""
        Dim cMYDSP As String = ""
        Dim cMYN As Integer = 0
        Dim StrSql As String
        Dim pdt As New DataTable
        Dim SM001D As Integer = 0
        Dim strURL As String
        Dim cuntno As Integer = 0
        Try
            Dim BRUserName_OLD As String = ""
            Dim BRUserPassword_OLD As String = ""
            Dim BRSnd_gateway_OLD As String = ""

            If strMsg.Trim = "" Then
                Err.Description = "無資料可供發送簡訊。"
                Err.Raise(1)
            End If
            Call subCheckMsg(strMsg)
            ' cuntno is always 1 here, so the balance check below needs a balance of at least 1.
            cuntno = cuntno + 1

            SM001D = CInt(Fun_Days.Fun_GetData(AdoSER, "select isnull(sum(C02),0) from MS001 where A01=" & SqlInsert(PubMSCompUser, False) & "", False))

            ' Example: if the summed C02 is 0, then 1 > 0, so the error is raised before any row
            ' is written.
            If cuntno > SM001D Then
                Err.Description = "目前簡訊通數餘額不足。" & vbCrLf & "簡訊餘額：" & SM001D & vbCrLf & "本次簡訊數量：" & cuntno
                Err.Raise(1)
            End If

            ' Only the first MM001 row is used. It supplies the gateway user name, password and
            ' base URL.
            StrSql = " select C03,C04,C07 from MM001"
            AdoSER.objCmd.CommandText = StrSql
            AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
            AdoSER.objAdapt.Fill(pdt)
            If pdt.Rows.Count <= 0 Then
                Err.Description = "主機忙碌中，請稍後在發送簡訊。"
                Err.Raise(1)
            End If

            BRUserName_OLD = pdt.Rows(0)("C03") & ""
            BRUserPassword_OLD = pdt.Rows(0)("C04") & ""

            BRSnd_gateway_OLD = pdt.Rows(0)("C07") & ""


            Dim BRMsgStr As String = ""
            Dim BRmsgid As String = ""
            Dim BRstatuscode As String = ""
            Try
                ' The header insert, detail insert, count update and balance debit all belong to
                ' this transaction, so a failure undoes all of them together.
                AdoSER.objCmd.Transaction = AdoSER.Cn.BeginTransaction

                ' A number whose CLEN is not 10 gets status "v". The Catch treats that as a
                ' per-number error: it logs the error and does not raise it again.
                If CLEN(cPhone) <> 10 Then
                    BRstatuscode = "v"
                    Err.Description = "電話：" & cPhone & "，含全形數字無法發送。" & vbCrLf
                    Err.Raise(1)
                End If

                ' cMYDSP is always empty at this point, so each call creates a new MS003 header
                ' with a count of 0.
                If cMYDSP.Trim = "" Then
                    cMYDSP = NumberMYDSP(AdoSER, "MS003", "A01", "")
                    StrSql = " Insert MS003 (A01,C01,C02,C03,C04) Values("
                    StrSql = StrSql & SqlInsert(cMYDSP, False) & "," ' A01
                    StrSql = StrSql & SqlInsert(PubMSCompUser, False) & "," 'C01
                    StrSql = StrSql & "getdate()" & ","    'C02
                    StrSql = StrSql & SqlInsert(strMsg, False) & "," 'C03
                    StrSql = StrSql & SqlInsert(0, True) & ")"  'C04
                    AdoSER.objCmd.CommandText = StrSql
                    AdoSER.objCmd.ExecuteNonQuery()
                End If

                ' If this phone already has a detail row under the same header, it gets status "v"
                ' and is skipped.
                StrSql = " select C01 from MS004 where A01=" & SqlInsert(cMYDSP, False) & "" & " and C01='" & Replace(cPhone, "'", "''") & "'"
                If Fun_Days.Fun_GetData(AdoSER, StrSql, False).Trim <> "" Then
                    BRstatuscode = "v"
                    Err.Description = "電話：" & cPhone & "，已發送過，這筆不發送。" & vbCrLf
                    Err.Raise(1)
                End If

                ' The detail row starts with status 'N'. It changes to 'Y' only after the gateway
                ' reports success.
                StrSql = " insert MS004 (A01,A02,C01,C02,C03,C04,C05) Values("
                StrSql = StrSql & SqlInsert(cMYDSP, False) & "," '主檔單號 A01
                StrSql = StrSql & SqlInsert(cMYN + 1, True) & "," '明細項次 A02
                StrSql = StrSql & SqlInsert(cPhone, False) & "," ' 序號 C01 
                StrSql = StrSql & "getdate()" & "," ' 日期  C02
                StrSql = StrSql & "'N'" & "," ' C03  費用狀態
                StrSql = StrSql & SqlInsert("", False) & "," ' 費用  C04
                StrSql = StrSql & SqlInsert("", False) & ")" ' 傳送編號  C05
                AdoSER.objCmd.CommandText = StrSql
                AdoSER.objCmd.ExecuteNonQuery()

                ' cMYN is 0 here, so the header count is set to 1. This matches the A02 item
                ' number inserted above.
                StrSql = " update MS003 Set C04=" & cMYN + 1 & " where A01='" & cMYDSP & "'"
                AdoSER.objCmd.CommandText = StrSql
                AdoSER.objCmd.ExecuteNonQuery()

                ' One unit is taken off the balance now. Because this is inside the transaction, a
                ' later rollback restores it.
                StrSql = " update MS001 set C02=C02-1 where A01='" & PubMSCompUser & "'"
                AdoSER.objCmd.CommandText = StrSql
                AdoSER.objCmd.ExecuteNonQuery()

                BRMsgStr = ""
                BRmsgid = ""
                ' The status is reset to "xx" so that a gateway failure without a status code
                ' makes the Catch raise a system-busy error.
                BRstatuscode = "xx"

                ' The credentials, destination and message body are sent as query parameters.
                ' vldtime=300 is passed with the request.
                strURL = BRSnd_gateway_OLD & "?encoding=UTF8&username=" & BRUserName_OLD & "&password=" & BRUserPassword_OLD & "&dstaddr=" & cPhone & "&DestName=idea&dlvtime=&vldtime=300&smbody=" & System.Web.HttpUtility.UrlDecode(strMsg) & "&response=http://www.smsreply.example/reply/login.aspx"

                ' On success, the detail row is marked 'Y' and the gateway's msgid is stored in
                ' C04. On failure, sendsm's message is raised with the phone number.
                If sendsm(strURL, BRMsgStr, BRmsgid, BRstatuscode) = True Then
                    StrSql = " Update MS004 set C03='Y',C04='" & Replace(BRmsgid, "'", "''") & "' where A01='" & cMYDSP & "' and A02='" & cMYN + 1 & "'"
                    AdoSER.objCmd.CommandText = StrSql
                    AdoSER.objCmd.ExecuteNonQuery()
                Else
                    Err.Description = "電話：" & cPhone & "，" & BRMsgStr & vbCrLf
                    Err.Raise(1)
                End If

                cMYN = cMYN + 1

                ' The commit happens before the 500 ms pause, and CLle is set only after the
                ' commit succeeds.
                AdoSER.objCmd.Transaction.Commit()
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
                CLle = True

            Catch ex As Exception

                ' For status "v" or "6", the error is kept for the log file. Any other status
                ' raises a new error to the outer Catch, which reports how many messages cMYN
                ' counted as sent.
                AdoSER.objCmd.Transaction.Rollback()
                strErrText = strErrText & Err.Description

                Select Case BRstatuscode.Trim.ToLower
                    Case "v", "6"
                    Case Else
                        Err.Description = "抱歉，目前系統繁忙中，請稍後再試，已成功發送 " & (cMYN) & " 筆"
                        Err.Raise(1)
                End Select
            End Try
            If strErrText.Trim <> "" Then
                Try
                    ' The file name comes from DateAndTime.Timer, the seconds since midnight. If
                    ' writing the file or starting Notepad fails, the error is ignored.
                    Dim savePath As String = Application.StartupPath & "\Temp\" & DateAndTime.Timer & ".txt"
                    File.WriteAllText(savePath, strErrText, Encoding.Default)
                    System.Diagnostics.Process.Start("Notepad.exe", savePath)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        Finally
            pdt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the gateway reports status 0 to 4. The ByRef values return the message
    ''' text, the msgid and the raw status.
    ''' </summary>
    Function sendsm(ByVal url As String, ByRef BRMsg As String, ByRef BRmsgid As String, ByRef BRstatuscode As String) As Boolean
        Dim WebResp As Net.WebResponse
        Dim resp As String
        Dim ArrayLine() As String
        Dim ArrayID() As String

        Dim iaa As Integer
        Try
            WebResp = Net.WebRequest.Create(url).GetResponse

            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            Dim sr As StreamReader
            sr = New System.IO.StreamReader(WebResp.GetResponseStream(), System.Text.Encoding.Default)
            resp = sr.ReadToEnd
            sr.Close()
            WebResp.Close()

            ' The reply is read as lowercased key=value lines, and the value is the text after the
            ' first "=". For example, "statuscode=1" gives "1". If a key appears more than once,
            ' the last line wins.
            ArrayLine = Split(resp, vbCrLf)

            For iaa = 0 To UBound(ArrayLine)

                ArrayLine(iaa) = ArrayLine(iaa).ToString.ToLower

                If ArrayLine(iaa).IndexOf("msgid=") >= 0 Then
                    ArrayID = Split(ArrayLine(iaa).ToString, "=")
                    BRmsgid = ArrayID(1)
                End If

                If ArrayLine(iaa).IndexOf("statuscode=") >= 0 Then
                    ArrayID = Split(ArrayLine(iaa).ToString, "=")
                    BRstatuscode = ArrayID(1)
                End If

            Next

            ' If the reply has no statuscode line, the caller's value is kept. subSend passes
            ' "xx", which goes to the failure branch.
            Select Case BRstatuscode.Trim.ToLower
                Case "0", "1", "2", "3", "4"
                    Return True
                Case "v"
                    BRMsg = "無效的手機號碼。"
                    Return False
                Case "6"
                    BRMsg = "門號有錯誤。"
                    Return False
                Case Else '失敗
                    BRMsg = "傳送失敗。"
                    Return False
            End Select

        Catch ex As Exception
            ' Any exception while connecting or reading sets status "xx", so subSend treats it as
            ' a system-wide failure and not a per-number one.
            BRstatuscode = "xx"
            BRMsg = Err.Description
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Only hides the test-mail panel. Its fields keep their contents.
    ''' </summary>
    Private Sub btnBC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBC.Click
        panMail.Visible = False
    End Sub



    ''' <summary>
    ''' The "sending" label is shown first and hidden again on both exit paths. A success message
    ''' appears only when funSendEmail(True) returns True.
    ''' </summary>
    Private Sub btnSMsg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSMsg.Click
        lblSend.Visible = True
        lblSend.Refresh()

        If Fun_Days.CheckEmailTXT(txtTestMail.Text.Trim) = False Then
            MsgBox_fw("您的Email格式錯誤", MsgBoxStyle.OkOnly, "")
            lblSend.Visible = False
            lblSend.Refresh()
            Exit Sub
        End If

        If funSendEmail(True) = True Then
            MsgBox_fw("Email寄送成功", MsgBoxStyle.OkOnly, "")
        End If

        lblSend.Visible = False
        lblSend.Refresh()
    End Sub

End Class
