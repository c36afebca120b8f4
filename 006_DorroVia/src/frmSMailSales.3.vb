' Sends SMS and email from the sales form, keeping an SMS credit balance and send logs in database
' tables. subSend checks the credit in MS001 and reads the gateway account from MM001. In one
' transaction it then writes an MS003 header and an MS004 detail row, takes one credit and calls
' sendsm, which makes the HTTP request and parses the reply. The test-send button validates the
' addresses and copies control values into form fields, then calls funStarSMail, subGetTitBody and
' funSMail in that order. funSMail prepares the mail, sends or reports it, and then optionally
' calls subSend. subAddSandMailR writes one email log row under a lock on the shared connection.
Imports System.Data.OleDb
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports EzTooL.EXCEL
Imports EZTDLL.EXCEL
Imports System.Text
Imports System.Data.SqlClient
Imports EzTooL.Fun_Days
Imports EZTSlogic.R
Imports EZTDLL.WebConnStr
Imports System.Management
Imports JalroTor.MomoLib
Imports JalroTor

Partial Public Class frmSMailSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends one SMS to cPhone. Errors are raised with Err.Raise so that the outer Catch copies
    ''' Err.Description into msgx; callers see failure only through msgx, never through an
    ''' exception.
    ''' </summary>
    Private Sub subSend(ByVal cPhone As String, ByVal strMsg As String, _
                        ByRef msgx As String)
        ' Collects the reasons a number was skipped, for the temp log file written at the end.
        Dim BRT As String = ""
        Dim StrNO As String = ""
        ' Starts at 0 and this call handles a single phone, so the detail sequence i_Sub + 1 is
        ' always 1.
        Dim i_Sub As Integer = 0
        Dim strSQL As String
        Dim dt As New DataTable
        Dim ckusemsg As Integer = 0
        Dim sUSN As String = ""
        Dim sUPW As String = ""
        Dim sUUL As String = ""
        Dim iSendRec As Integer = 0
        Try
            If strMsg.Trim = "" Then
                Err.Description = "無資料可供發送簡訊。"
                Err.Raise(1)
            End If
            subCheckMsg(strMsg)

            ' iSendRec becomes 1, the number of credits this call needs.
            iSendRec = iSendRec + 1
            ' isnull makes a company user with no MS001 rows yield 0. For example, a balance of 0
            ' gives 1 > 0 and the send is refused, while a balance of 5 lets it proceed.
            ckusemsg = Fun_Days.Fun_GetData(AdoSER, "select isnull(sum(C02),0) from MS001 where A01=" & SqlInsert(PubMSCompUser, False) & "", False)
            If iSendRec > ckusemsg Then
                Err.Description = "目前簡訊通數餘額不足。" & vbCrLf & _
                                    "簡訊餘額：" & ckusemsg & vbCrLf & _
                                    "本次簡訊數量：" & iSendRec
                Err.Raise(1)
            End If
            '============================================================取出發送者帳號及密碼
            strSQL = " select C03,C04,C07 from MM001"
            ' Gateway user, password and endpoint come from the first MM001 row; any other rows
            ' are ignored.
            AdoSER.objCmd.CommandText = strSQL
            AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
            AdoSER.objAdapt.Fill(dt)
            '============================================================
            If dt.Rows.Count <= 0 Then
                Err.Description = "主機忙碌中，請稍後在發送簡訊。"
                Err.Raise(1)
            Else
                ' Appending "" turns a DBNull column into an empty string.
                sUSN = dt.Rows(0)("C03") & ""
                sUPW = dt.Rows(0)("C04") & ""
                sUUL = dt.Rows(0)("C07") & ""
            End If
            Dim strAXC16_1 As String = ""
            Dim strAXC15_1 As String = ""
            Dim srcmsg As String = ""
            Try
                ' Every insert and update below runs on this transaction, so the header, detail
                ' and credit change are committed or rolled back together.
                AdoSER.objCmd.Transaction = AdoSER.Cn.BeginTransaction
                '檢查門號長度是否為10碼
                If Fun_Days.CLEN(cPhone) <> 10 Then
                    srcmsg = "v"
                    Err.Description = "電話：" & cPhone & "，含全形數字無法發送。" & vbCrLf
                    Err.Raise(1)
                End If

                ' StrNO is empty at the start of every call, so each send creates its own MS003
                ' header, with the message text and a count of 0.
                If StrNO.Trim = "" Then
                    StrNO = Fun_Days.NumberMYDSP(AdoSER, "MS003", "A01", "")
                    strSQL = " Insert MS003 (A01,C01,C02,C03,C04) Values("
                    strSQL = strSQL & Fun_Days.SqlInsert(StrNO, False) & ","
                    strSQL = strSQL & Fun_Days.SqlInsert(PubMSCompUser, False) & ","
                    strSQL = strSQL & "getdate()" & ","
                    strSQL = strSQL & Fun_Days.SqlInsert(strMsg, False) & ","
                    strSQL = strSQL & Fun_Days.SqlInsert(0, True) & ")"
                    AdoSER.objCmd.CommandText = strSQL
                    AdoSER.objCmd.ExecuteNonQuery()
                End If

                ' A phone that already has a detail row under this header is skipped with srcmsg
                ' "v", the same path as an invalid number.
                strSQL = " select C01 from MS004 where A01=" & SqlInsert(StrNO, False) & "" & _
                            " and C01='" & cPhone.Replace("'", "''") & "'"
                If Fun_Days.Fun_GetData(AdoSER, strSQL, False).Trim <> "" Then
                    srcmsg = "v"
                    Err.Description = "電話：" & cPhone & "，已發送過，這筆不發送。" & vbCrLf
                    Err.Raise(1)
                End If

                ' Adds the detail row with status 'N' and empty C04/C05. The status becomes 'Y'
                ' only after the gateway accepts the message.
                strSQL = " insert MS004 (A01,A02,C01,C02,C03,C04,C05) Values("
                strSQL = strSQL & SqlInsert(StrNO, False) & ","
                strSQL = strSQL & SqlInsert(i_Sub + 1, True) & ","
                strSQL = strSQL & SqlInsert(cPhone, False) & ","
                strSQL = strSQL & "getdate()" & ","
                strSQL = strSQL & "'N'" & ","
                strSQL = strSQL & SqlInsert("", False) & ","
                strSQL = strSQL & SqlInsert("", False) & ")"
                AdoSER.objCmd.CommandText = strSQL
                AdoSER.objCmd.ExecuteNonQuery()

                ' Sets the header count to the detail sequence.
                strSQL = " update MS003 Set C04=" & CStr(i_Sub + 1) & " where A01='" & StrNO & "'"
                AdoSER.objCmd.CommandText = strSQL
                AdoSER.objCmd.ExecuteNonQuery()

                ' The credit is taken before the gateway call, and a rollback in the Catch
                ' restores it if sending fails.
                strSQL = " update MS001 set C02=C02-1 where A01='" & PubMSCompUser & "'"

                AdoSER.objCmd.CommandText = strSQL
                AdoSER.objCmd.ExecuteNonQuery()

                strAXC16_1 = ""
                strAXC15_1 = ""
                ' Preset to "xx" so that any failure from here on counts as fatal. sendsm writes
                ' the gateway status code into it by reference, and only "v" or "6" turns the
                ' failure into a skip.
                srcmsg = "xx"
                ' Only the message body is URL-encoded. The credentials, phone and endpoint are
                ' inserted as they are, and the validity parameter is fixed at 300.
                Dim url As String = sUUL & "?encoding=UTF8&username=" & sUSN & _
                                "&password=" & sUPW & "&dstaddr=" & cPhone & "&DestName=idea" & _
                                "&dlvtime=&vldtime=300&smbody=" & System.Web.HttpUtility.UrlEncode(strMsg) & _
                                "&response=http://www.callback.example/portal/login.aspx"
                ' On success the detail row gets status 'Y' and, in C04, the message id that
                ' sendsm returned through strAXC15_1.
                If sendsm(url, strAXC16_1, strAXC15_1, srcmsg) = True Then
                    strSQL = " Update MS004 set C03='Y',C04='" & strAXC15_1.Replace("'", "''") & "' where A01='" & StrNO & "' and A02='" & CStr(i_Sub + 1) & "'"
                    AdoSER.objCmd.CommandText = strSQL
                    AdoSER.objCmd.ExecuteNonQuery()
                Else
                    ' The gateway's error text from strAXC16_1 goes to the inner Catch, where
                    ' srcmsg decides whether to skip or abort.
                    Err.Description = "電話：" & cPhone & "，" & strAXC16_1 & vbCrLf
                    Err.Raise(1)
                End If

                i_Sub = i_Sub + 1

                ' After the commit the UI is pumped and the thread pauses 500 ms before returning.
                AdoSER.objCmd.Transaction.Commit()
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)

                CLle = True

            Catch ex As Exception
                ' Undoes the header, detail row and credit change from this attempt.
                AdoSER.objCmd.Transaction.Rollback()

                BRT = BRT & Err.Description

                ' "v" and "6" leave the reason in BRT and carry on. Anything else, including "xx"
                ' from an exception, raises a busy message with the success count, which the outer
                ' Catch puts into msgx.
                Select Case srcmsg.Trim.ToLower
                    Case "v", "6"
                        '無效的手機號碼。 可繼續執行。
                    Case Else
                        Err.Description = "抱歉，目前系統繁忙中，請稍後再試，已成功發送 " & i_Sub & " 筆"
                        Err.Raise(1)
                End Select
            End Try

            ' With no skipped number there is nothing to log.
            If BRT.Trim = "" Then
                Exit Sub
            End If

            Try
                ' The log file is named from ctime4 under Temp, and any failure to write it is
                ' ignored.
                File.WriteAllText(Application.StartupPath & "\Temp\SM" & Fun_Days.ctime4(0, "") & ".txt", _
                                  BRT, Encoding.Default)
            Catch ex2 As Exception

            End Try

        Catch ex As Exception
            msgx = Err.Description
        Finally
            dt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Calls the gateway URL and reads the reply as key=value lines. It returns True for status
    ''' codes 0 to 4; otherwise it returns False with the reason in BRMsg.
    ''' </summary>
    Public Function sendsm(ByVal url As String, ByRef BRMsg As String, _
                            ByRef BRmsgid As String, ByRef BRstatuscode As String) As Boolean
        '使用 HttpWebRequest 傳送簡訊邏輯
        '輸入：Url 字串 (string), 
        '      BRMsg 字串 (string, byref),
        '      BRmsgid 字串 (string, byref)
        '輸出：成功為 true ；失敗為 false，並傳回錯誤訊息於傳入參數 BRMsg 中

        Try
            Dim httpRequest As Net.HttpWebRequest _
             = Net.WebRequest.Create(url)
            Dim httpResponse As Net.HttpWebResponse = _
            httpRequest.GetResponse()
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            Dim sr As StreamReader = _
            New StreamReader(httpResponse.GetResponseStream(), _
            System.Text.Encoding.Default)
            Dim BRResult As String = sr.ReadToEnd()

            sr.Close()
            httpResponse.Close()

            Dim tmpStrArr, tmpStrArr2 As String()
            ' The reply is split on CRLF and each line is lowercased. For example, "MsgId=AB12"
            ' yields BRmsgid "ab12", the text after the first "=".
            tmpStrArr = Strings.Split(BRResult, vbCrLf)
            For i As Integer = 0 To UBound(tmpStrArr)
                tmpStrArr(i) = tmpStrArr(i).ToString.ToLower
                If tmpStrArr(i).IndexOf("msgid=") >= 0 Then
                    tmpStrArr2 = Strings.Split(tmpStrArr(i).ToString, "=")
                    BRmsgid = tmpStrArr2(1)
                End If

                ' If no line contains statuscode=, BRstatuscode keeps the caller's value. subSend
                ' passes "xx", which falls to Case Else and fails.
                If tmpStrArr(i).IndexOf("statuscode=") >= 0 Then
                    tmpStrArr2 = Strings.Split(tmpStrArr(i).ToString, "=")
                    BRstatuscode = tmpStrArr2(1)
                End If
            Next

            ' For example, "statuscode=1" gives "1" and returns True, while "v" and "6" return
            ' False with a message about the phone number.
            Select Case BRstatuscode.Trim.ToLower
                Case "0"
                Case "1"
                Case "2"
                Case "3"
                Case "4"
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

            Return True

        Catch ex As Exception
            ' A network or parsing exception sets "xx", so subSend treats it as fatal and not as a
            ' skippable number.
            BRstatuscode = "xx"
            BRMsg = Err.Description
            Return False
        End Try

    End Function

    Private Sub btnBC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBC.Click
        ' Hides the mail panel.
        panMail.Visible = False
    End Sub

    ''' <summary>
    ''' Sends a test email to the addresses typed in txtTestMail, and an SMS when ckMsg is checked.
    ''' </summary>
    Private Sub btnSMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMsg.Click
        ' A sender must exist in mail_list, because the test branch of funSMail reads its address
        ' and password from it.
        If Fun_App.mail_list.Rows.Count = 0 Then
            MsgBox_fw("請先設定寄件者。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        lblSend.Visible = True
        lblSend.Refresh()
        If txtTestMail.Text = "" Then
            MsgBox_fw(fw("請輸入要傳送的 E-Mail"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        Else

            If InStr(txtTestMail.Text.Trim, "|&|") <> 0 Then
                Dim strTestMail() As String = Split(txtTestMail.Text.Trim, "|&|")
                For iTestMail As Integer = 0 To UBound(strTestMail)
                    If CheckEmailTXT(strTestMail(iTestMail)) = False Then
                        MsgBox_fw(fw("您的Email格式錯誤"), MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                Next
            Else
                If CheckEmailTXT(txtTestMail.Text.Trim) = False Then
                    MsgBox_fw(fw("您的Email格式錯誤"), MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            End If


            ' After subSaveCard, the user name comes from the first Cdt row, or stays empty if Cdt
            ' has none.
            Call subSaveCard()
            Dim strUName As String = ""
            If Cdt.Rows.Count = 0 Then
                strUName = ""
            Else
                strUName = Cdt.Rows(0).Item("Uname")
            End If
            Dim strMsg As String = ""
            ' These form fields are what funStarSMail later reads for the title and body, so they
            ' must be set before the call.
            ComboT1_x = ComboT1.SelectedValue & ""
            comboT2_x = comboT2.SelectedValue & ""
            txtT1_x = txtT1.Text
            txtT2_x = txtT2.Text
            txtT3_x = txtT3.Text

            Dim strMailTo As String = txtTestMail.Text
            Dim strCell As String = TextBoxCELL.Text
            Dim strcname As String = strUName
            Dim strCNO As String = ""
            Dim strSNO As String = ""
            ' bolTest = True routes funSMail to the direct test-send branch.
            Dim bolTest As Boolean = True
            If funStarSMail(strMailTo, strCell, strcname, strCNO, strSNO, strMsg, bolTest) = True Then
                MsgBox_fw(fw("Email寄送成功"), MsgBoxStyle.OkOnly, "")
                ' Rebinds the grid to mail_list after a successful send.
                DataGridView3.DataSource = Fun_App.mail_list
                DataGridView3.Refresh()
            End If
        End If
        lblSend.Visible = False
        lblSend.Refresh()
    End Sub

    ''' <summary>
    ''' Copies txt1 into the title and txt3 into the body.
    ''' </summary>
    Private Sub subGetTitBody(ByRef strTit As String, ByRef strBody As String, _
                              ByVal CName As String, ByRef txt1 As String, _
                              ByRef txt3 As String)

        strTit = txt1
        strBody = txt3

    End Sub

    ''' <summary>
    ''' Builds the title and body from txtT1_x and txtT3_x, then returns funSMail's result
    ''' unchanged.
    ''' </summary>
    Private Function funStarSMail(ByVal Sendemail As String, ByVal strTel As String, ByVal strCName As String, _
                              ByVal CNo As String, ByVal Sno As String, _
                              ByRef msgx As String, _
                              Optional ByRef bolTest As Boolean = False) As Boolean
        Dim strTit As String = ""
        Dim strBody As String = ""
        subGetTitBody(strTit, strBody, strCName, txtT1_x, txtT3_x)
        If funSMail(Sendemail, strTel, strTit, strBody, CNo, Sno, msgx, _
                    bolTest) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends one email through funReadySendMail, then optionally one SMS. It returns False only
    ''' when an exception reaches the Catch.
    ''' </summary>
    Private Function funSMail(ByVal Sendemail As String, ByVal strTel As String, ByVal strTit As String, ByVal strBody As String, _
                              ByVal CNo As String, ByVal Sno As String, _
                              ByRef msgx As String, _
                              Optional ByRef bolTest As Boolean = False) As Boolean
        Dim strEmail As String = ""
        Dim strUSN As String = ""
        Dim strUPW As String = ""
        Dim strUUL As String = ""
        Dim bolTLS As Boolean = False
        '取出發送者的資料
        getMailSet(PuC211, strEmail, strUSN, strUPW, strUUL, bolTLS)

        ' funReadySendMail reads this array by position: title, body, sender address, password,
        ' endpoint, recipient, two empty values and "N".
        Dim StrUserMail() As String = {strTit, strBody, txtEmail_x, txtUPW_x, strUUL, Sendemail, "", "", "N"}
        '傳入的多媒體
        Dim StrAttach As String = ""
        ' The path is built by concatenation, so it is never empty. The body therefore always ends
        ' with the card path between €card-start and €card-end.
        StrAttach = Apppath & "\Image\" & PB4.Name
        If StrAttach <> "" Then
            StrAttach = strNewLine2 & "€card-start" & StrAttach & "€card-end"
        End If
        Dim strAttachs() As String = {""}
        Dim strBodyS() As String = {strBody & StrAttach}
        Dim StrSignature() As String = {PuStoreName & fw("祝您生意興榮"), fw("鴻圖大展")}
        '傳出的參數
        Dim BRMsgs() As String = {""}

        Dim dtG As New DataTable
        Dim strWhereG As String = ""

        Try
            ' When this returns False, any text it left in strWhereG is raised as the error.
            If funReadySendMail(StrUserMail, strAttachs, strBodyS, _
                                StrSignature, BRMsgs, dtG, _
                                strWhereG, _
                               False, False, False, False, False, bolTest, True) Then
                ' For a normal send, the details are stored in the form-level y_ fields before
                ' progress 0 is reported on the background worker.
                If bolTest = False Then
                    '這裡更新狀態
                    y_Sendemail = Sendemail
                    y_strTit = strTit
                    y_strBody = strBody
                    y_CNo = CNo
                    y_Sno = Sno
                    y_strfrm = strfrm
                    BackgroundWorkerMail_bitch.ReportProgress(0)
                    System.Threading.Thread.Sleep(100)
                Else
                    '寄送測試信件的時候
                    Dim i_M1 As Integer = 0
                    ' Finds the mail_list row whose A01 matches the selected sender and uses its
                    ' A01 and C02. If no row matches, the previous values remain.
                    For i_M1 = 0 To Fun_App.mail_list.Rows.Count - 1
                        If Fun_App.mail_list.Rows(i_M1)("A01").ToString.Trim = ComboBoxEmail_list.SelectedValue.ToString.Trim Then
                            txtEmail_x = Fun_App.mail_list.Rows(i_M1)("A01").ToString.Trim
                            txtUPW_x = Fun_App.mail_list.Rows(i_M1)("C02").ToString.Trim
                            Exit For
                        End If
                    Next

                    BackgroundWorkerMail_bitch.ReportProgress(6)
                    ' The test mail goes out only when both the address and password are
                    ' non-empty, and a failure is raised with msgx.
                    If txtEmail_x <> "" And txtUPW_x <> "" Then
                        If UserSendEMail(strTit, strBodyS(0), txtEmail_x, txtEmail_x, txtUPW_x, txtUSN.Text.Trim, _
                                        Sendemail, "", msgx, False, 0, "", False) = False Then
                            Err.Description = msgx
                            Err.Raise(1)
                        End If
                    End If


                End If

                '這裡簡單傳送
                If ckMsg.Checked = True Then
                    If strTel <> "" Then
                        '簡單取出門號
                        strTel = strTel.Replace("-", "").Replace(" ", "")
                        '取出來的門號為10碼
                        If strTel.Substring(0, 2) = "09" And txtC223.Text.Trim <> "" Then
                            Dim strRec As String = ""
                            '參數 (1.要傳入的門號 2.傳入的簡訊內容 3.傳出的log)
                            subSend(strTel, txtC223.Text, strRec)
                            BackgroundWorkerMail_bitch.ReportProgress(4)

                            If strRec <> "" Then
                                File.WriteAllText(Application.StartupPath & "\Temp\SM" & Fun_Days.ctime4(0, "") & ".txt", _
                                            strRec, Encoding.Default)
                            End If
                        End If
                    End If
                End If
            Else
                If strWhereG <> "" Then
                    Err.Description = strWhereG
                    Err.Raise(1)
                End If
            End If
        Catch ex As Exception

            Dim strTitx As String = ""
            Dim strBodyx As String = ""
            Dim strWherex As String = ""
            ' Errors that ck_gmail_err recognizes are shown to the user, and codes "5.5.1" or
            ' "5.7.0" also open the mail help page. Any other error is written to a Temp\Email
            ' file.
            If ck_gmail_err(Err.Description, strTitx, strBodyx, strWherex) = True Then
                MsgBox_fw(strTitx & strBodyx & strWherex, MsgBoxStyle.OkOnly, "")
                If InStr_fw(Err.Description, "5.5.1") <> 0 Or InStr_fw(Err.Description, "5.7.0") Then
                    '這裡方便寄出去
                    GetWeb(pubhttpMain & "teach/mailteach.htm", False)
                End If
            Else
                File.WriteAllText(Application.StartupPath & "\Temp\Email" & Fun_Days.ctime4(0, "") & ".txt", _
                                  fw("無法傳送Email") & " " & Err.Description, Encoding.Default)
            End If

            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Writes one row to TBBEMAILX. The body is cut to 255 characters and CNo and Sno to 12; for
    ''' example, a 20-character CNo keeps its first 12. The SyncLock keeps the number generation and
    ''' the insert from interleaving with other code that locks AdoConn1.
    ''' </summary>
    Private Sub subAddSandMailR(ByVal StrKind As String, ByVal strSendMail As String, ByVal strTit As String, ByVal strBody As String, _
                                ByVal strCNo As String, ByVal StrSno As String, ByVal strCardKind As String)
        Dim StrSQL As String = ""
        Dim StrNO As String = ""
        If Len(strBody) > 255 Then
            strBody = Strings.Left(strBody, 255)
        End If
        SyncLock AdoConn1
            ' A01 comes from NumberMY. The columns then hold the kind, recipient, ctime5 time,
            ' title, body, CNo, Sno, four empty values, card kind and a final empty value, in that
            ' order.
            StrNO = NumberMY(AdoConn1, "TBBEMAILX", "A01", "", True)
            StrSQL = " Insert into TBBEMAILX (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13) Values("
            StrSQL = StrSQL & SqlInsert(StrNO, False) & ","
            StrSQL = StrSQL & SqlInsert(StrKind, False) & ","
            StrSQL = StrSQL & SqlInsert(strSendMail, False) & ","
            StrSQL = StrSQL & SqlInsert(ctime5(), False) & ","
            StrSQL = StrSQL & SqlInsert(strTit, False) & ","
            StrSQL = StrSQL & SqlInsert(strBody, False) & ","

            '最後決定 壓到12位數即可-11.11+判斷
            If strCNo.Length > 12 Then
                strCNo = strCNo.Substring(0, 12)
            End If
            StrSQL = StrSQL & SqlInsert(strCNo, False) & ","

            If StrSno.Length > 12 Then
                StrSno = StrSno.Substring(0, 12)
            End If

            StrSQL = StrSQL & SqlInsert(StrSno, False) & ","
            StrSQL = StrSQL & SqlInsert("", False) & ","
            StrSQL = StrSQL & SqlInsert("", False) & ","
            StrSQL = StrSQL & SqlInsert("", False) & ","
            StrSQL = StrSQL & SqlInsert("", False) & ","
            StrSQL = StrSQL & SqlInsert(strCardKind, False) & ","
            StrSQL = StrSQL & SqlInsert("", False) & ")"
            AdoConn1.objCmd.CommandText = StrSQL
            AdoConn1.objCmd.ExecuteNonQuery()
        End SyncLock
    End Sub
End Class
