' Sends greeting-card e-mails and, optionally, one text message per send from this form. The send
' button checks the test address, saves the card and calls funStarSMail, which uses subGetTitBody
' to take the title and body from the controls of the selected tab and passes them to funSMail.
' funSMail adds a card-image marker chosen by tab and radio button, sends through funReadySendMail
' and, in test mode, again through a user or service account; when the message box is ticked it
' calls subSend. subSend checks the balance in MS001, logs the send in MS003/MS004 inside one
' AdoSER transaction and calls sendsm for the HTTP request and the reply parsing. Failures are
' raised through Err and reach the caller as text in ByRef message parameters or message boxes.
Imports System.IO
Imports System.Web
Partial Public Class frmSMailCard
    Inherits System.Windows.Forms.Form

#Region "簡訊"
    ''' <summary>
    ''' Sends one text message to one phone and never throws to the caller: every failure ends in
    ''' the outer Catch, which copies Err.Description into msgx. The balance check and the gateway
    ''' settings come first; the database writes and the HTTP call then run inside one transaction.
    ''' </summary>
    Private Sub subSend(ByVal cPhone As String, ByVal strMsg As String, ByRef msgx As String)
        Dim sSQL As String
        Dim strLog As String = ""
        Dim strBaseSMSNo As String = ""
        Dim intBaseSMSNo As Integer = 0
        Dim dtBase As New DataTable
        Dim strSMSNo As String = ""
        Dim intBalance, intLen As Integer
        Dim strUserNm, strPass, strUrl As String
        strUserNm = ""
        strPass = ""
        strUrl = ""
        intLen = 0
        Try
            ' An empty or whitespace-only message is rejected before any database work.
            If strMsg.Trim = "" Then
                Err.Description = "無資料可供發送簡訊。"
                Err.Raise(1)
            End If
            subCheckMsg(strMsg)
            ' The count is fixed at one message per call, so the check below fails only when the
            ' summed balance is 0 or less; for example, a balance of 0 gives 1 > 0 and an error
            ' showing balance 0 and count 1.
            intLen += 1 '視為發送一通
            ' isnull(...,0) makes the sum 0 when PubMSCompUser has no MS001 rows.
            intBalance = Fun_GetData(AdoSER, "select isnull(sum(C02),0) from MS001 where A01=" & SqlInsert(PubMSCompUser, False) & "", False)
            If intLen > intBalance Then
                Err.Description = "目前簡訊通數餘額不足。" & vbCrLf & _
                "簡訊餘額：" & intBalance & vbCrLf & _
                "本次簡訊數量：" & intLen
                Err.Raise(1)
            End If

            '抓取簡訊基抬資料
            sSQL = " select C03,C04,C07 from MM001"
            AdoSER.objCmd.CommandText = sSQL
            AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
            AdoSER.objAdapt.Fill(dtBase)
            ' Only the first MM001 row is read; an empty table is reported as a busy host.
            If dtBase.Rows.Count <= 0 Then
                Err.Description = "主機忙碌中，請稍後在發送簡訊。"
                Err.Raise(1)
            Else
                ' Appending "" turns a DBNull field into an empty string.
                strUserNm = dtBase.Rows(0).Item("C03") & "" 'SMSC 帳號
                strPass = dtBase.Rows(0).Item("C04") & "" 'SMSC 密碼
                strUrl = dtBase.Rows(0).Item("C07") & "" 'SMSC url
            End If

            '開始發送簡訊
            Dim strC04 As String = ""
            Dim strFail As String = ""
            Dim strGetUrl As String
            Dim strstatuscode As String = ""
            Try
                ' Everything from here to Commit belongs to this transaction, so the inner Catch
                ' can undo the header, the detail row and the balance debit together.
                AdoSER.objCmd.Transaction = AdoSER.Cn.BeginTransaction '宣告交易

                ' Status "v" marks the phone as skipped, so the inner Catch only logs it and does
                ' not raise the busy message.
                If clen(cPhone) <> 10 Then
                    strstatuscode = "v"
                    Err.Description = "電話：" & cPhone & "，" & _
                    "含全形數字無法發送。" & vbCrLf
                    Err.Raise(1)
                End If

                ' strSMSNo is still "" at this point, so each call gets a new batch number from
                ' NumberMYDSP and writes a new MS003 header with sent count C04 = 0.
                If strSMSNo.Trim = "" Then
                    strSMSNo = NumberMYDSP(AdoSER, "MS003", "A01", "")
                    sSQL = " Insert MS003 (A01,C01,C02,C03,C04) Values("
                    sSQL = sSQL & SqlInsert(strSMSNo, False) & ","
                    sSQL = sSQL & SqlInsert(PubMSCompUser, False) & ","
                    sSQL = sSQL + "getdate(),"
                    sSQL = sSQL & SqlInsert(strMsg, False) & ","
                    sSQL = sSQL & SqlInsert(0, True) & ")"
                    AdoSER.objCmd.CommandText = sSQL
                    AdoSER.objCmd.ExecuteNonQuery()
                End If
                ' Looks for a detail row with the same batch number and phone; a match is logged
                ' as already sent under status "v" and skipped.
                sSQL = " select C01 from MS004 where A01=" & SqlInsert(strSMSNo, False) & "" & " and C01=" & SqlInsert(cPhone, False)
                '檢查是否已發送
                If Fun_GetData(AdoSER, sSQL, False).Trim <> "" Then
                    strstatuscode = "v"
                    Err.Description = "電話：" & cPhone & "，" & _
                    "已發送過，這筆不發送。" & vbCrLf
                    Err.Raise(1)
                End If

                ' The detail row takes A02 = intBaseSMSNo + 1, which is 1 here because the counter
                ' starts at 0, and C03 = 'N' until the gateway accepts the message.
                sSQL = " insert MS004 (A01,A02,C01,C02,C03,C04,C05) Values("
                sSQL = sSQL & SqlInsert(strSMSNo, False) & ","
                sSQL = sSQL & SqlInsert(intBaseSMSNo + 1, True) & ","
                sSQL = sSQL & SqlInsert(cPhone, False) & "," 'C01 手機
                sSQL = sSQL + "getdate(),"
                sSQL = sSQL + "'N',"
                sSQL = sSQL & SqlInsert("", False) & ","   'C04 傳送結果
                sSQL = sSQL & SqlInsert("", False) & ")"   'C05 傳送結果備註
                AdoSER.objCmd.CommandText = sSQL
                AdoSER.objCmd.ExecuteNonQuery()

                ' The header's sent count and the one-message debit of MS001.C02 are written in
                ' the same transaction, so a rollback restores the balance.
                sSQL = " update MS003 Set C04=" & intBaseSMSNo + 1 & " where A01='" & strSMSNo & "'"
                AdoSER.objCmd.CommandText = sSQL
                AdoSER.objCmd.ExecuteNonQuery()
                sSQL = " update MS001 set C02=C02-1 where A01='" & PubMSCompUser & "'"
                AdoSER.objCmd.CommandText = sSQL
                AdoSER.objCmd.ExecuteNonQuery()

                strC04 = ""
                strFail = ""
                ' "xx" is preset so that a reply with no statuscode line, or an exception in
                ' sendsm, leads to the busy-message path in the Catch.
                strstatuscode = "xx"
                ' GET query with the account, destination, a validity of 300 and the message text
                ' passed through UrlDecode.
                strGetUrl = strUrl & _
                "?encoding=UTF8" & _
                "&username=" & strUserNm & _
                "&password=" & strPass & _
                "&dstaddr=" & cPhone & _
                "&DestName=idea" & _
                "&dlvtime=" & _
                "&vldtime=300" & _
                "&smbody=" & HttpUtility.UrlDecode(strMsg) & _
                "&response=http://www.smsreply.example/portal/login.aspx"
                ' When the gateway accepts, the detail row is marked 'Y' and C04 stores the msgid
                ' it returned; otherwise the failure text from sendsm is raised.
                If sendsm(strGetUrl, strFail, strC04, strstatuscode) Then
                    sSQL = " Update MS004 set C03='Y',C04=" & SqlInsert(strC04, False) & " where A01='" & strSMSNo & "' and A02='" & (intBaseSMSNo + 1) & "'"
                    AdoSER.objCmd.CommandText = sSQL
                    AdoSER.objCmd.ExecuteNonQuery()
                Else
                    Err.Description = "電話：" & cPhone & "，" & strFail & vbCrLf
                    Err.Raise(1)
                End If

                ' This counter is the figure shown as already sent in the busy message.
                intBaseSMSNo = intBaseSMSNo + 1
                AdoSER.objCmd.Transaction.Commit()
                ' DoEvents keeps the form responsive, then the thread pauses 500 ms after the
                ' commit.
                Application.DoEvents()
                Threading.Thread.Sleep(500)
                CLle = True
            Catch ex As Exception
                ' After the rollback, statuses "v" and "6" only add the error to strLog and return
                ' with msgx unchanged; any other status raises the busy message, which the outer
                ' Catch puts in msgx.
                AdoSER.objCmd.Transaction.Rollback()
                strLog = strLog & Err.Description
                Select Case strstatuscode.Trim.ToLower
                    Case "v", "6"
                    Case Else
                        Err.Description = "抱歉，目前系統繁忙中，請稍後再試，已成功發送 " & intBaseSMSNo & " 筆"
                        Err.Raise(1)
                End Select
            End Try
            ' The log goes to Temp\SM<ctime4>.txt under the startup path in the default encoding;
            ' a failed write is ignored.
            If strLog.Trim <> "" Then
                Try
                    System.IO.File.WriteAllText(Application.StartupPath + "\Temp\" & "SM" & ctime4(0, "") & ".txt", strLog, System.Text.Encoding.Default)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            msgx = Err.Description
            Exit Sub
        Finally
            dtBase.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Makes an HTTP GET through WebRequest, reads the whole reply in the default encoding and gets
    ''' the message id and status from it.
    ''' </summary>
    Function sendsm(ByVal url As String, ByRef BRMsg As String, ByRef BRmsgid As String, ByRef BRstatuscode As String) As Boolean
        '函數說明：傳簡訊 url發送網址 BRmsgid傳回簡訊編號 BRstatuscode傳回發送狀態 BRMsg傳回錯誤訊息
        '回傳值：傳送失敗傳回False ; 傳送成功傳回True
        Try
            Dim buweb As System.Net.WebResponse

            buweb = System.Net.WebRequest.Create(url).GetResponse '連上伺服器
            Application.DoEvents()
            Threading.Thread.Sleep(500)
            Dim MyRes As String
            Dim myReader As StreamReader '等於Import System.IO
            myReader = New StreamReader(buweb.GetResponseStream(), System.Text.Encoding.Default)
            MyRes = myReader.ReadToEnd()
            myReader.Close()
            buweb.Close()

            ' The reply is split on CRLF and each line is lowercased; for a line containing msgid=
            ' or statuscode=, the text between the first and second "=" is kept, so "StatusCode=1"
            ' gives "1".
            Dim MyList() As String = Split(MyRes, vbCrLf)  '回傳為多行，用Vb一行行讀取
            Dim MtArray() As String
            For I As Integer = 0 To UBound(MyList)
                MyList(I) = MyList(I).ToString.ToLower
                If MyList(I).IndexOf("msgid=") >= 0 Then 'MsgID所在行
                    MtArray = Split(MyList(I).ToString, "=")
                    BRmsgid = MtArray(1) 'uint
                End If
                If MyList(I).IndexOf("statuscode=") >= 0 Then  'StatusCode所在行
                    MtArray = Split(MyList(I).ToString, "=")
                    BRstatuscode = MtArray(1) 'uint
                End If
            Next

            ' Codes 0 to 4 count as accepted; "v" and "6" get their own messages, and any other
            ' code, including an empty one, fails generically.
            Select Case BRstatuscode.Trim.ToLower
                Case "0", "1", "2", "3", "4"
                    '0:Delivered Successfully 抵達手機端
                    '1:Forward to SMSC successfully 達到 SMS 中繼站
                    '2:Replaced successfully
                    '3:Queued at SMSC 已發送給手機端 
                    '4:Message is accepted by SMSC
                    '＊有些手機狀況會傳回 2
                    Return True

                Case "v"
                    BRMsg = "無效的手機號碼。"
                    Return False
                Case "6"
                    BRMsg = "門號有錯誤。"
                    Return False
                Case Else
                    BRMsg = "傳送失敗。"
                    Return False
            End Select

        Catch ex As Exception
            ' On any exception the status becomes "xx", so subSend treats it as a busy failure
            ' rather than a skipped phone.
            BRstatuscode = "xx"
            BRMsg = Err.Description
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Hides the mail panel.
    ''' </summary>
    Private Sub btnBC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBC.Click
        panMail.Visible = False
    End Sub

    ''' <summary>
    ''' Test send: the address must be non-empty and pass CheckEmailTXT; the card is saved before
    ''' sending, and the first Cdt row's Uname, if there is one, is the recipient name.
    ''' </summary>
    Private Sub btnSMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMsg.Click
        lblSend.Visible = True
        lblSend.Refresh()
        Dim strID As String
        Dim strfrmEmail, strSendEmail, strTitle, strCon, strTestMail, strCName As String
        Dim bolx As Boolean


        If txtTestMail.Text = "" Then
            MsgBox_fw(fw("請輸入要傳送的 E-Mail"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        If Not CheckEmailTXT(txtTestMail.Text.Trim) Then
            MsgBox_fw(fw("您的Email格式錯誤"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        subSaveCard()

        If Cdt.Rows.Count = 0 Then
            strCName = ""
        Else
            strCName = Cdt.Rows(0).Item("Uname")
        End If

        strID = ""
        strTestMail = txtTestMail.Text
        strfrmEmail = TextBoxCELL.Text
        strSendEmail = strCName
        strTitle = ""
        strCon = ""
        bolx = True
        ' Arguments map by position: the test address as recipient, TextBoxCELL as the phone, the
        ' name as strCName, "" for CNo and Sno, strID as the message output and bolx = True for
        ' test mode.
        If funStarSMail(strTestMail, strfrmEmail, strSendEmail, strTitle, strCon, strID, bolx) Then
            MsgBox_fw(fw("Email寄送成功"), MsgBoxStyle.OkOnly, "")
        End If
        lblSend.Visible = False
        lblSend.Refresh()

    End Sub

    ''' <summary>
    ''' The title is built as (CName if combo1 is "A") + trimmed txt1 + (PuStoreName if combo2 is
    ''' "A") + trimmed txt2; for example, combo1 "A" and combo2 not "A" give CName &amp; txt1 &amp;
    ''' txt2. The body is txt3 untrimmed.
    ''' </summary>
    Private Sub subGetTitBody(ByRef strTit As String, ByRef strBody As String, ByVal CName As String, ByRef combo1 As ComboBox, ByRef combo2 As ComboBox, ByRef txt1 As TextBox, ByRef txt2 As TextBox, ByRef txt3 As TextBox)
        If combo1.SelectedValue = "A" Then
            strTit = CName
        Else
            strTit = ""
        End If
        strTit = strTit + txt1.Text.Trim
        If combo2.SelectedValue = "A" Then
            strTit = strTit + PuStoreName
        Else
            strTit = strTit + ""
        End If
        strTit = strTit + txt2.Text.Trim
        strBody = txt3.Text
    End Sub

    Private Function funStarSMail(ByVal Sendemail As String, ByVal strTel As String, ByVal strCName As String, ByVal CNo As String, ByVal Sno As String, ByRef msgx As String, Optional ByRef bolTest As Boolean = False) As Boolean
        Dim strTit As String = ""
        Dim strBody As String = ""
        Dim str1 As String = "1"

        ' The selected tab chooses the control set and the mail kind "1" to "6"; any other index
        ' leaves the title and body empty and the kind "1".
        Select Case TabControl1.SelectedIndex
            Case 0 '一般
                'ComboT1,txtT1,txtT2,txtT3,comboT2
                subGetTitBody(strTit, strBody, strCName, ComboT1, comboT2, txtT1, txtT2, txtT3)
                str1 = "1" '一般
            Case 1 '廠商
                'ComboT21,txtT21,txtT22,txtT23,ComboT22
                subGetTitBody(strTit, strBody, strCName, ComboT21, ComboT22, txtT21, txtT22, txtT23)
                str1 = "2" '廠商
            Case 2 '進貨
                'ComboT31,txtT31,txtT32,txtT33,ComboT32
                subGetTitBody(strTit, strBody, strCName, ComboT31, ComboT32, txtT31, txtT32, txtT33)
                str1 = "3" '進貨
            Case 3 '修繕
                'ComboT41,txtT41,txtT42,txtT43,ComboT42
                subGetTitBody(strTit, strBody, strCName, ComboT41, ComboT42, txtT41, txtT42, txtT43)
                str1 = "4" '修繕
            Case 4 '新品
                'ComboT51,txtT51,txtT52,txtT53,ComboT52
                subGetTitBody(strTit, strBody, strCName, ComboT51, ComboT52, txtT51, txtT52, txtT53)
                str1 = "5" '新品
            Case 5 '贈品
                'ComboT61,txtT61,txtT62,txtT63,ComboT62
                subGetTitBody(strTit, strBody, strCName, ComboT61, ComboT62, txtT61, txtT62, txtT63)
                str1 = "6" '贈品
        End Select

        If funSMail(Sendemail, strTel, strTit, strBody, CNo, Sno, msgx, bolTest, str1) Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Builds the mail settings, appends the card marker and sends; it returns True on success and
    ''' False after showing an error box.
    ''' </summary>
    Private Function funSMail(ByVal Sendemail As String, ByVal strTel As String, ByVal strTit As String, ByVal strBody As String, ByVal CNo As String, ByVal Sno As String, ByRef msgx As String, Optional ByRef bolTest As Boolean = False, Optional ByVal mail_kind As String = "1") As Boolean
        Dim SMTPserver, ePort, eName, ePW, eMailID As String
        SMTPserver = ""
        ePort = ""
        eName = ""
        eMailID = ""
        Dim bolSys As Boolean = False
        ' getMailSet fills the server, port, name and mail ID; when bolSys is set, the server and
        ' name are left blank in strx.
        getMailSet(PuC211, SMTPserver, ePort, eName, eMailID, bolSys)
        Dim strx() As String
        If bolSys Then
            strx = {strTit, strBody, "", "", eMailID, Sendemail, "", "", "N"}
        Else
            strx = {strTit, strBody, SMTPserver, eName, eMailID, Sendemail, "", "", "N"}
        End If

        '為節省空間 請在來讀去   +
        Dim Ppath As String = ""
        ' On each tab, the first radio button points to a .jpg under \htm\, and the other points
        ' to \Image\PB<tab+1>4 with no extension.
        Select Case TabControl1.SelectedIndex '0~5
            Case 0
                If RB1.Checked Then
                    Ppath = Apppath & "\htm\" & "ImageBd1.jpg"
                Else
                    Ppath = Apppath & "\Image\" & "PB1" & "4"
                End If
            Case 1
                If RB21.Checked Then
                    Ppath = Apppath & "\htm\" & "Image5" & "1.jpg"
                Else
                    Ppath = Apppath & "\Image\" & "PB2" & "4"
                End If
            Case 2
                If RB31.Checked Then
                    Ppath = Apppath & "\htm\" & "ImageM" & "1.jpg"
                Else
                    Ppath = Apppath & "\Image\" & "PB3" & "4"
                End If
            Case 3
                If RB41.Checked Then
                    Ppath = Apppath & "\htm\" & "ImageX" & "1.jpg"
                Else
                    Ppath = Apppath & "\Image\" & "PB4" & "4"
                End If
            Case 4
                If RB51.Checked Then
                    Ppath = Apppath & "\htm\" & "ImageN" & "1.jpg"
                Else
                    Ppath = Apppath & "\Image\" & "PB5" & "4"
                End If
            Case 5
                If RB61.Checked Then
                    Ppath = Apppath & "\htm\" & "ImageS" & "1.jpg"
                Else
                    Ppath = Apppath & "\Image\" & "PB6" & "4"
                End If
        End Select
        ' The path is wrapped between card-start and card-end marker text after strNewLine2, then
        ' appended to the body.
        If Ppath <> "" Then
            Ppath = strNewLine2 & "€" & "card-" & "start" & Ppath & _
                    "€card-end"
        End If
        Dim strfile2() As String = {""}
        Dim strBody1() As String = {strBody & Ppath}

        Dim strTXT As Object
        ' Kind "1" uses a store-name greeting pair; all other kinds use a fixed greeting pair.
        If mail_kind = "1" Then
            strTXT = New String() {PuStoreName & " " & fw("由衷的祝福您"), fw("佳節愉快")}
        Else
            strTXT = New String() {"DorroVia ERP " & fw("由衷的祝福您"), fw("鴻圖大展")}
        End If
        Dim strAcc() As String = {""}
        Dim dt1 As New DataTable
        Dim strx1 As String = ""
        Try
            ' Outside test mode, a successful send is recorded by subAddSandMailR and the function
            ' returns at once, so no text message is sent. In test mode the mail goes again
            ' through the user's own account when txtEmail and txtUPW are filled, or otherwise
            ' through the fixed service account.
            If funReadySendMail(strx, strfile2, strBody1, strTXT, strAcc, dt1, strx1, False, True, False, False, False, bolTest, False) Then
                If Not bolTest Then
                    subAddSandMailR("C", Sendemail, strTit, strBody, CNo, Sno, strfrm) '寄件備份(連結)
                    Return True
                Else
                    If txtEmail.Text <> "" And txtUPW.Text <> "" Then
                        If Not UserSendEMail(strTit, strBody1(0), txtEmail.Text.Trim, txtEmail.Text.Trim, txtUPW.Text.Trim, txtUSN.Text.Trim, Sendemail, "", msgx, False, 0, "", False) Then
                            Err.Description = msgx
                            Err.Raise(1)
                        End If
                    Else
                        If Not UserSendEMail_Loop(strTit, strBody1(0), "service@mail-sender.example", "service@mail-sender.example", "YOUR_MAIL_PASSWORD", txtUSN.Text.Trim, Sendemail, "", msgx, "", False) Then
                            Err.Description = msgx
                            Err.Raise(1)
                        End If
                    End If
                End If
                ' The text message uses the mail title as its text; the subSend result is written
                ' to a Temp log file, and lkbuy is refreshed from get_sm_count.
                If ckMsg.Checked Then
                    If strTel <> "" Then
                        Dim strLog As String = ""
                        subSend(strTel, strTit, strLog) '簡訊
                        lkbuy.Text = get_sm_count.ToString
                        If strLog <> "" Then
                            System.IO.File.WriteAllText(Application.StartupPath + "\Temp\" & "SM" & ctime4(0, "") & ".txt", strLog, System.Text.Encoding.Default)
                        End If
                    End If
                End If
            Else
                ' When funReadySendMail returns False, an error is raised only if strx1 holds
                ' text; with an empty strx1 the function still reaches Return True.
                If strx1 <> "" Then
                    Err.Description = strx1
                    Err.Raise(1)
                End If
            End If
        Catch ex As Exception
            ' ck_gmail_err splits known mail errors into three texts to display, and a "5.5.1"
            ' error also opens the help page; other errors show a generic message with the
            ' description.
            Dim strTXT1, strTXT2, strTXT3 As String
            strTXT1 = "" : strTXT2 = "" : strTXT3 = ""
            If ck_gmail_err(Err.Description, strTXT1, strTXT2, strTXT3) Then
                MsgBox_fw(strTXT1 + strTXT2 + strTXT3, MsgBoxStyle.OkOnly, "")
                If InStr_fw(Err.Description, "5.5.1") <> 0 Then
                    GetWeb(pubhttpMain & "teach/mailteach.htm", False)
                End If
            Else
                MsgBox_fw(fw("無法傳送Email") + strNewLine2 + Err.Description, MsgBoxStyle.OkOnly, "")
            End If
            Return False
        End Try
        Return True
    End Function
End Class
