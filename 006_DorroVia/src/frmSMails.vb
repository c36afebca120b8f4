' Sends expiry reminder e-mails, and optionally a text message, for shopping credit (form code
' "1") or points (form code "X"), and lets the user edit and test the reminder template. gHelp is
' the entry point. It fills the shared table Cdt with recipients, loads the saved template and
' sender settings into the controls, and opens the text-message server connection AdoSER. It then
' either shows the form for editing or loops over Cdt and sends mail without showing the form.
' Each mail goes from funStarSMail to subGetTitBody to funSMail, which may call subSend for the
' text message. Templates and sender settings are stored as pipe-joined strings in the Pu* globals
' and written back through the UpTBA001WH* calls.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web
Public Class frmSMails
    ''' <summary>
    ''' Value returned by gHelp. gHelp resets it, and only subSend sets it True, after a
    ''' text-message transaction commits.
    ''' </summary>
    Dim CLle As Boolean = False
    Dim mydt As New DataTable
    ''' <summary>
    ''' Connection to the text-message server database. gHelp opens it and closes it in its Finally,
    ''' so subSend can work only while gHelp is running.
    ''' </summary>
    Private AdoSER As ClassMSDB = Nothing
    Dim prtxtPhoto() As String
    Dim ofd As OpenFileDialog

    Private Sub frmSMailCard_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call SetFontSize(Me)

        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & strFrmTit
        Me.Icon = MBastIn.AppFromIcon()

        ' The store name is appended to every subject whose second combo is "A", so an empty name
        ' leaves that part blank.
        If PuStoreName = "" Then
            MsgBox_fw("請先至【設定】填寫您的公司名稱", vbOKOnly, "")
        End If

        ' The test address starts as the store's own mail address.
        txtTestMail.Text = PuStoreMail

        Call subSetBackColor()

        ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtEmail,txtUID,txtUPW,txtTestMail,txtC90,txtC91,TextBoxCELL,txtC215", ImeMode.Disable)
    End Sub

    ''' <summary>
    ''' Fills both combos with "A" (show) and "B" (hide) before any SelectedValue is assigned, then
    ''' loads the sender settings and the template for the current form code.
    ''' </summary>
    Private Sub subsetData()
        ReDim prtxtPhoto(6)


        Dim kk(1) As String
        Dim vv(1) As String
        kk(0) = "A"
        vv(0) = "顧客姓名"
        kk(1) = "B"
        vv(1) = "不顯示"

        ComboListsNotDB(Me.ComboT1, kk, vv)


        kk(0) = "A"
        vv(0) = "公司名稱"
        kk(1) = "B"
        vv(1) = "不顯示"

        ComboListsNotDB(Me.comboT2, kk, vv)

        SubShowSetData()

        ' PuC413 holds the template for form code "1" and PuC414 the one for "X". Any other code
        ' leaves the template controls as designed.
        If strfrm = "1" Then
            Call ShowData(PuC413, Me.txtT1, Me.txtT2, Me.txtT3, Me.ComboT1, Me.comboT2)
        ElseIf strfrm = "X" Then
            Call ShowData(PuC414, Me.txtT1, Me.txtT2, Me.txtT3, Me.ComboT1, Me.comboT2)
        End If

    End Sub

    ''' <summary>
    ''' Form code set by gHelp. It picks the template key, the reminder wording, the label text and
    ''' the help topic.
    ''' </summary>
    Dim strfrm As String
    Dim strfrm_txt As String
    Dim strfrm_txt2 As String
    Dim strfrm_txt3 As String
    Dim strMailAdd As String

    Dim strFrmTit As String

    ''' <summary>
    ''' Remaining text-message count, shown on lkbuy.
    ''' </summary>
    Dim intQty As Integer = 0
    ''' <summary>
    ''' Recipient table shared by gHelp and btnSMsg. Its columns come from the schema of the TBA037
    ''' queries in gHelp: id, name, mail, phone, kind, expiry date and amount.
    ''' </summary>
    Dim Cdt As New DataTable
    Dim bolAutoSend As Boolean
    ''' <summary>
    ''' Passed unchanged to the list functions that choose which customers are due a reminder.
    ''' </summary>
    Dim my_int判斷數值 As Int16 = 0

    Public Function gHelp(ByRef byFrm As String, byTit As String, byShow As Boolean, Optional clear_acc As Boolean = False, Optional by_int判斷數值 As Int16 = 0) As Boolean
        Call sub_FormLoadMose(True)
        Try

            ' Starts each call at False, so the return value reflects only this run's text
            ' messages.
            CLle = False

            strfrm = byFrm
            strFrmTit = byTit
            my_int判斷數值 = by_int判斷數值

            Dim strSql As String = ""

            ' Removes rows from an earlier call. The columns stay, and Fill below adds any that
            ' are missing.
            Cdt.Rows.Clear()

            ' Preview mode loads one sample customer, so a test send has a name. The expiry and
            ' amount for that row are literal constants in the query.
            If byShow Then
                strSql = " select top 1 A01,C02 as Uname,C14 as UMail,C08 as UTel,'D' as kind,'2017/04/20' as 到期日期,'150' as 到期金額  from TBA037 "
                AdoConn1.objCmd.CommandText = strSql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(Cdt)

            ElseIf byFrm = "1" Then

                ' The condition 1=0 returns no rows. It only builds Cdt's columns, so list rows
                ' can be added under the same names.
                strSql = " select A01,C02 as Uname,C14 as UMail,C08 as UTel,'D' as kind,'2017/04/20' as 到期日期,'150' as 到期金額 from TBA037 where 1=0"
                AdoConn1.objCmd.CommandText = strSql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(Cdt)

                Dim tmpTable152 As New DataTable
                Dim msgstr As String = ""
                ' List columns A01, A02, A03, A06, A07 and A04 become id, name, mail, phone,
                ' expiry and amount, and every row gets kind "D". If the list function returns
                ' False, Cdt stays empty and the send loop does nothing.
                If fun_AD_TBB150_ListOut_One(AdoConn1, my_int判斷數值, tmpTable152, msgstr) Then
                    For I As Integer = 0 To tmpTable152.Rows.Count - 1

                        Dim tmpchk As DataRow
                        tmpchk = Cdt.NewRow
                        tmpchk("A01") = tmpTable152.Rows(I)("A01").ToString.Trim
                        tmpchk("Uname") = tmpTable152.Rows(I)("A02").ToString.Trim
                        tmpchk("UMail") = tmpTable152.Rows(I)("A03").ToString.Trim
                        tmpchk("UTel") = tmpTable152.Rows(I)("A06").ToString.Trim
                        tmpchk("kind") = "D"
                        tmpchk("到期日期") = tmpTable152.Rows(I)("A07").ToString.Trim
                        tmpchk("到期金額") = tmpTable152.Rows(I)("A04").ToString.Trim
                        Cdt.Rows.Add(tmpchk)
                    Next
                End If
            ElseIf byFrm = "X" Then
                strSql = " select A01,C02 as Uname,C14 as UMail,C08 as UTel,'D' as kind,'2017/04/20' as 到期日期,'150' as 到期金額 from TBA037 where 1=0"
                AdoConn1.objCmd.CommandText = strSql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(Cdt)

                Dim tmpTable152 As New DataTable
                Dim msgstr As String = ""
                ' Same mapping as the "1" branch, but the rows come from the points list function.
                If fun_AD_TBB152_ListOut_One(AdoConn1, my_int判斷數值, tmpTable152, msgstr) Then
                    For I As Integer = 0 To tmpTable152.Rows.Count - 1

                        Dim tmpchk As DataRow
                        tmpchk = Cdt.NewRow
                        tmpchk("A01") = tmpTable152.Rows(I)("A01").ToString.Trim
                        tmpchk("Uname") = tmpTable152.Rows(I)("A02").ToString.Trim
                        tmpchk("UMail") = tmpTable152.Rows(I)("A03").ToString.Trim
                        tmpchk("UTel") = tmpTable152.Rows(I)("A06").ToString.Trim
                        tmpchk("kind") = "D"
                        tmpchk("到期日期") = tmpTable152.Rows(I)("A07").ToString.Trim
                        tmpchk("到期金額") = tmpTable152.Rows(I)("A04").ToString.Trim

                        Cdt.Rows.Add(tmpchk)
                    Next
                End If
            End If
            Call sub_FormLoadMose(False)

            intQty = get_sm_count()
            lkbuy.Text = intQty.ToString

            ' Must run before the send loop, because subGetTitBody and funStarSMail read the
            ' template from the controls this fills.
            Call subsetData()

            ' Clearing the account makes the check below switch to built-in sending.
            If clear_acc Then
                txtEmail.Text = ""
                txtUPW.Text = ""
            End If

            ' Either field blank selects built-in sending. For example, a filled address with an
            ' empty password checks ckEzSend, whose handler hides the account fields, clears the
            ' password and saves the settings.
            If txtUPW.Text.Trim = "" Or txtEmail.Text.Trim = "" Then
                ckEzSend.Checked = True
            Else
                ckEzSend.Checked = False
            End If

            Dim strOpenMsg As String = ""
            ' AdoSER must be open before any subSend. A failure here raises into the outer Catch,
            ' which reports the error and closes the form.
            If Not OpenDB(AdoSER, strOpenMsg) Then
                Err.Description = "連線簡訊主機失敗，請檢查是否可上網，或者稍後在試。"
                Err.Raise(1)
            End If

            ' ckMsg comes from the sixth template field loaded by ShowData. When it is off, the
            ' phone field is hidden.
            If ckMsg.Checked = False Then
                Call SHOW_CELL(False)
            End If

            ' Preview mode shows the form modally. Otherwise the rows are sent in a batch without
            ' showing the form.
            If byShow Then
                Me.ShowDialog()
            ElseIf Cdt.Rows.Count > 0 Then

                Dim okCou As Integer = 0
                Dim fcou As Integer = 0
                Dim msgwhere As String = ""
                For I As Integer = 0 To Cdt.Rows.Count - 1

                    ' Looks for a log row written by subAddSandMailR with kind "D", this address,
                    ' C03 starting with Cdays() and C12 equal to the form code. Each address
                    ' therefore gets at most one reminder per day per form code. Quotes in the
                    ' address are doubled.
                    Dim strSql6 As String = "select A01 from TBBEMAILX  where C01='D' and C02=" & "'" & Replace(Cdt.Rows(I)("UMail").ToString, "'", "''") & "'" & " and left(C03,10)=" & "'" & Cdays() & "'" & " and C12='" & byFrm & "'"

                    If Fun_GetData(AdoConn1, strSql6, False) = "" Then '且沒有發過信件才發送mail

                        Dim strkind1 As String = ""
                        ' Kind is always "D" in the rows built above, so the recipient's A01 goes
                        ' into the log record as the customer number.
                        If Cdt.Rows(I)("kind").ToString.Trim = "D" Then
                            strkind1 = Cdt.Rows(I)("A01")
                        End If

                        Dim strps1 As String = ""
                        Dim strps2 As String = ""
                        ' Both codes read the same columns. Any other code leaves the expiry and
                        ' amount empty, so no reminder phrase is added.
                        If strfrm = "1" Then
                            strps1 = Cdt.Rows(I)("到期日期")
                            strps2 = Cdt.Rows(I)("到期金額")
                        ElseIf strfrm = "X" Then
                            strps1 = Cdt.Rows(I)("到期日期")
                            strps2 = Cdt.Rows(I)("到期金額")
                        End If
                        Dim tmpMail As String = Cdt.Rows(I)("UMail")
                        Dim tmpTel As String = Cdt.Rows(I)("UTel")
                        Dim tmpName As String = Cdt.Rows(I)("Uname")
                        Dim tmpNo As String = strkind1
                        Dim tmpSno As String = ""
                        ' False marks a real send: it is logged in TBBEMAILX and sent through
                        ' funReadySendMail, not through the test path.
                        Dim bolCheck As Boolean = False
                        If funStarSMail(tmpMail, tmpTel, tmpName, tmpNo, tmpSno, msgwhere, bolCheck, strps1, strps2) Then
                            okCou += 1
                        Else
                            fcou += 1
                        End If
                    End If
                Next
                ' A summary is written to Temp\Ecard<time>.txt only when at least one send was
                ' attempted. Write errors are ignored. msgwhere holds whatever funStarSMail last
                ' left in it.
                If okCou > 0 Or fcou > 0 Then
                    Dim messsgstr As String = ""
                    If okCou > 0 Then
                        messsgstr = "Email傳送成功,共" & okCou & "封" & Fun_Days.ctime5 & Fun_Days.strNewLine
                    End If
                    If fcou > 0 Then
                        messsgstr += "Email傳送失敗,共" & fcou & "封" & Fun_Days.ctime5 & msgwhere & Fun_Days.strNewLine
                    End If
                    Try
                        File.WriteAllText(Application.StartupPath & "\Temp\" & "Ecard" & ctime4(0, "") & ".txt", messsgstr, Encoding.Default)
                    Catch ex As Exception

                    End Try
                End If
            End If
        Catch ex As Exception
            ' After ShowMsg, the Finally below still runs.
            Call ShowMsg(Me, ex, Err, "", False)
            Me.Close()
            Me.Dispose()
        Finally
            ' Runs on every path, including after ShowDialog returns. The connection is closed and
            ' the form disposed, so a form instance serves one gHelp call.
            If AdoSER IsNot Nothing Then
                AdoSER.Close()
            End If
            Me.Close()
            Me.Dispose()
            Call sub_FormLoadMose(False)
        End Try
        ' True only if at least one text message committed during this call.
        Return CLle
    End Function

    Private Sub subSetBackColor()
        txtEmail.BackColor = UnLockColor
        txtT1.BackColor = UnLockColor
        txtT2.BackColor = UnLockColor
        txtT3.BackColor = UnLockColor
        txtUID.BackColor = UnLockColor
        txtUPW.BackColor = UnLockColor
        txtUSN.BackColor = UnLockColor
        txtTestMail.BackColor = UnLockColor
        TextBoxCELL.BackColor = UnLockColor
        ComboT1.BackColor = UnLockColor
        comboT2.BackColor = UnLockColor
        txtC215.BackColor = UnLockColor
    End Sub

    ''' <summary>
    ''' PuC211 holds address|user id|password|sender name|built-in flag, in the order subSaveSet
    ''' writes them. Missing trailing fields leave their controls unchanged, and extra fields are
    ''' ignored.
    ''' </summary>
    Private Sub SubShowSetData()
        Dim strMsg As String = ""
        'txtC211
        strMsg = PuC211

        If strMsg = "" Then
            txtEmail.Text = ""
            txtUID.Text = ""
            txtUPW.Text = ""
            txtUSN.Text = PubMSCompName
        Else
            Dim strU() As String = Split(strMsg, "|")
            For I As Integer = 0 To UBound(strU)
                Select Case I
                    Case "0"
                        txtEmail.Text = strU(I)
                    Case "1"
                        txtUID.Text = strU(I)
                    Case "2"
                        txtUPW.Text = strU(I)
                    Case "3"
                        ' An empty stored sender name falls back to the company name, as in the
                        ' unset case above.
                        If strU(I) = "" Then
                            txtUSN.Text = PubMSCompName
                        Else
                            txtUSN.Text = strU(I)
                        End If
                    Case "4"
                        ' The stored "True"/"False" text is converted to the check state.
                        ckEzSend.Checked = strU(I)
                End Select

            Next

        End If

        ' Reply permission shows as checked only when PuC200 is "A" and the address or the
        ' password is filled in.
        If PuC200 = "A" Then
            If txtEmail.Text = "" And txtUPW.Text = "" Then
                ckRemail.Checked = False
            Else
                ckRemail.Checked = True
            End If
        Else
            ckRemail.Checked = False
        End If

        txtC215.Text = PuC215
    End Sub


    ''' <summary>
    ''' Sets the default closing text and label for the form code, then loads the template. An empty
    ''' setting gives defaults. Otherwise up to six pipe fields fill combo1, t1, combo2, t2, t3 and
    ''' ckMsg, in the order subSaveData_WHM writes them, so a stored closing text replaces the
    ''' default.
    ''' </summary>
    Private Sub ShowData(ByVal StrPuc As String, ByRef t1 As TextBox, ByRef t2 As TextBox, ByRef t3 As TextBox, ByRef combo1 As ComboBox, ByRef combo2 As ComboBox)

        If strfrm = "1" Then
            t2.Text = fw("，敬請勿錯過折扣。")
            Me.Labeltitadd.Text = fw("提醒您，您的購物金N元將於N天後到期")
        ElseIf strfrm = "X" Then
            t2.Text = fw("，敬請勿錯過折扣。")
            Me.Labeltitadd.Text = fw("提醒您，您的積點N點將於N天後到期")
        End If


        ' Defaults show both the customer name and the store name, with a greeting, an empty body
        ' and text messages off.
        If StrPuc = "" Then
            combo1.SelectedValue = "A"
            combo2.SelectedValue = "A"
            t1.Text = fw("您好，")
            t3.Text = ""
            ckMsg.Checked = False
            Exit Sub
        End If

        Dim strUU() As String = Split(StrPuc, "|")

        For I As Integer = 0 To UBound(strUU)
            Select Case I
                Case "0"
                    combo1.SelectedValue = strUU(I)
                Case "1"
                    t1.Text = strUU(I)
                Case "2"
                    combo2.SelectedValue = strUU(I)
                Case "3"
                    t2.Text = strUU(I)
                Case "4"
                    t3.Text = strUU(I)
                Case "5"
                    ckMsg.Checked = strUU(I)
            End Select
        Next
    End Sub

    Private Sub btnCLS_Click(sender As System.Object, e As System.EventArgs) Handles btnCLS.Click
        Me.Close()
    End Sub

    Private Sub btnSendTest_Click(sender As System.Object, e As System.EventArgs) Handles btnSendTest.Click
        ' Opens the test panel over the template area.
        panMail.Visible = True
        panMail.Location = txtT1.Location

    End Sub
    ''' <summary>
    ''' Sends one text message to cPhone inside one AdoSER transaction. It checks the balance, reads
    ''' the gateway account from MM001, adds a batch header in MS003 and a detail row in MS004,
    ''' takes one from the balance in MS001, calls the gateway through sendsm and marks the detail
    ''' as sent. Errors end in msgx.
    ''' </summary>
    Private Sub subSend(cPhone As String, strMsg As String, ByRef msgx As String)

        Dim rtnMsg As String = ""
        Dim strno As String = ""
        Dim intCount As Integer = 0

        Dim strSql As String
        Dim dt As New DataTable

        Dim intOK As Integer = 0
        Dim url As String

        Dim ckaccount As String = ""
        Dim ckpassword As String = ""
        Dim CKFrom As String = ""

        Dim intCouAll As Int32 = 0

        Try

            If strMsg.Trim = "" Then
                Err.Description = "無資料可供發送簡訊。"
                Err.Raise(1)
            End If

            ' Rejects & and ', empty text, and text longer than 70 characters. Its raise is caught
            ' by the outer Catch below.
            Call subCheckMsg(strMsg)

            ' Each call sends exactly one message, so the count is 1. For example, a summed
            ' balance of 0 makes 1 > 0 and raises the low-balance message.
            intCouAll += 1

            intOK = Fun_GetData(AdoSER, "select isnull(sum(C02),0) from MS001 where A01=" & SqlInsert(PubMSCompUser, False) & "", False)


            If intCouAll > intOK Then
                Err.Description = "目前簡訊通數餘額不足。" & vbCrLf & "簡訊餘額：" & intOK & vbCrLf & "本次簡訊數量：" & intCouAll
                Err.Raise(1)
            End If

            ' The first MM001 row supplies the gateway account, password and address. An empty
            ' table is reported as a busy server.
            strSql = " select C03,C04,C07 from MM001"
            AdoSER.objCmd.CommandText = strSql
            AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
            AdoSER.objAdapt.Fill(dt)

            If dt.Rows.Count <= 0 Then
                Err.Description = "主機忙碌中，請稍後在發送簡訊。"
                Err.Raise(1)
            Else
                ckaccount = dt.Rows(0)("C03") & ""
                ckpassword = dt.Rows(0)("C04") & ""
                CKFrom = dt.Rows(0)("C07") & ""
            End If

            Dim rtnSMstr As String = ""
            Dim rtnmsgid As String = ""
            Dim rtnstatuscode As String = ""

            Try

                ' Everything from here to the commit rolls back together if any step, including
                ' the gateway call, fails.
                AdoSER.objCmd.Transaction = AdoSER.Cn.BeginTransaction
                ' A number whose CLEN is not 10 gets status "v", which the Catch below only logs.
                If CLEN(cPhone) <> 10 Then
                    rtnstatuscode = "v"
                    Err.Description = "電話：" & cPhone & "，含全形數字無法發送。" & vbCrLf
                    Err.Raise(1)
                End If

                ' strno is still empty here, so a fresh MS003 number is always taken. The header
                ' holds the user, the time, the text and a count of 0.
                If strno.Trim = "" Then
                    strno = NumberMYDSP(AdoSER, "MS003", "A01", "")

                    strSql = " Insert MS003 (A01,C01,C02,C03,C04) Values("
                    strSql &= (SqlInsert(strno, False) & ",")
                    strSql &= (SqlInsert(PubMSCompUser, False) & ",")
                    strSql &= ("getdate(),")
                    strSql &= (SqlInsert(strMsg, False) & ",")
                    strSql &= (SqlInsert(0, True) & ")")
                    AdoSER.objCmd.CommandText = strSql
                    AdoSER.objCmd.ExecuteNonQuery()
                End If

                ' The same phone already in this batch also gets status "v" and is only logged.
                strSql = " select C01 from MS004 where A01=" & SqlInsert(strno, False) & "" & " and C01='" & Replace(cPhone, "'", "''") & "'"
                If Fun_GetData(AdoSER, strSql, False).Trim <> "" Then
                    rtnstatuscode = "v"
                    Err.Description = "電話：" & cPhone & "，已發送過，這筆不發送。" & vbCrLf
                    Err.Raise(1)
                End If

                ' Detail row number is intCount + 1, which is 1, with status 'N' until the gateway
                ' accepts the message.
                strSql = " insert MS004 (A01,A02,C01,C02,C03,C04,C05) Values("
                strSql &= (SqlInsert(strno, False) & ",")
                strSql &= (SqlInsert(intCount + 1, True) & ",")
                strSql &= (SqlInsert(cPhone, False) & ",")
                strSql &= ("getdate(),")
                strSql &= ("'N',")
                strSql &= (SqlInsert("", False) & ",")
                strSql &= (SqlInsert("", False) & ")")

                AdoSER.objCmd.CommandText = strSql
                AdoSER.objCmd.ExecuteNonQuery()

                strSql = " update MS003 Set C04=" & (intCount + 1) & " where A01='" & strno & "'"

                AdoSER.objCmd.CommandText = strSql
                AdoSER.objCmd.ExecuteNonQuery()


                ' The balance drops before the HTTP call. A failed call rolls this back together
                ' with the header and the detail row.
                strSql = " update MS001 set C02=C02-1 where A01='" & Replace(PubMSCompUser, "'", "''") & "'"
                AdoSER.objCmd.CommandText = strSql
                AdoSER.objCmd.ExecuteNonQuery()

                rtnSMstr = ""
                rtnmsgid = ""
                rtnstatuscode = "xx"
                ' The message text is URL-encoded, while the account values and the phone are
                ' appended as they are.
                url = CKFrom & "?encoding=UTF8" & "&username=" & ckaccount & "&password=" & ckpassword & "&dstaddr=" & cPhone & "&DestName=idea&dlvtime=" & "&vldtime=300" & "&smbody=" & HttpUtility.UrlEncode(strMsg) & "&response=" & "http://" & "www.sms-callback.example/member/login.aspx"
                ' On success the detail row becomes 'Y' and stores the gateway's message id.
                If sendsm(url, rtnSMstr, rtnmsgid, rtnstatuscode) Then
                    strSql = " Update MS004 set C03='Y',C04='" & Replace(rtnmsgid, "'", "''") & "' where A01='" & strno & "' and A02='" & (intCount + 1) & "'"
                    AdoSER.objCmd.CommandText = strSql
                    AdoSER.objCmd.ExecuteNonQuery()
                Else
                    Err.Description = "電話：" & cPhone & "，" & rtnSMstr & vbCrLf
                    Err.Raise(1)
                End If
                intCount += 1

                AdoSER.objCmd.Transaction.Commit()

                ' Waits half a second between messages, while DoEvents keeps the form responsive.
                Application.DoEvents()
                Threading.Thread.Sleep(500)
                CLle = True

            Catch ex As Exception
                ' Status "v" or "6" (a bad number) only adds the error to rtnMsg, which goes to
                ' Temp\SM<time>.txt. Any other status, including "xx" from a failed request,
                ' raises a busy message with the sent count, and the outer Catch turns it into
                ' msgx.
                AdoSER.objCmd.Transaction.Rollback()

                rtnMsg &= Err.Description
                Select Case rtnstatuscode.Trim.ToLower
                    Case "v", "6"
                    Case Else
                        Err.Description = "抱歉，目前系統繁忙中，請稍後再試，已成功發送 " & intCount & " 筆"
                        Err.Raise(1)
                End Select

            End Try
            If rtnMsg.Trim <> "" Then
                Try
                    File.WriteAllText(Application.StartupPath & "\Temp\" & "SM" & Fun_Days.ctime4(0, "") & ".txt", rtnMsg, Encoding.Default)
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            ' The caller writes a non-empty msgx to a log file.
            msgx = Err.Description
        Finally
            dt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Requests url, reads the reply and splits it into lines. From "key=value" lines it takes the
    ''' text after the first '=' as the msgid and the status code. For example, the reply lines
    ''' "msgid=7" and "statuscode=0" give "7" and "0" and return True. Codes 0 to 4 succeed, and
    ''' "v", "6" and any other value fail with a message. With no status line, the caller's value
    ''' ("xx" from subSend) stays and falls to Case Else.
    ''' </summary>
    Public Function sendsm(url As String, ByRef BRMsg As String, ByRef BRmsgid As String, ByRef BRstatuscode As String) As Boolean
        Try
            'begin send msg
            Dim R As WebResponse = WebRequest.Create(url).GetResponse
            Application.DoEvents()
            Threading.Thread.Sleep(500)
            Dim SR As New StreamReader(R.GetResponseStream, Encoding.Default)
            Dim sMsg As String = SR.ReadToEnd
            SR.Close()
            R.Close()
            Dim BR() As String = Split(sMsg, vbCrLf)

            Dim L() As String
            For I As Integer = 0 To UBound(BR)
                ' Lowercasing lets the keys match in any case, and the returned ids are lowercase
                ' too.
                BR(I) = BR(I).ToString.ToLower

                'msgid=20110914124358801
                If BR(I).IndexOf("msgid=") >= 0 Then
                    L = Split(BR(I).ToString, "=")
                    BRmsgid = L(1)
                End If
                'statuscode=0
                If BR(I).IndexOf("statuscode=") >= 0 Then
                    L = Split(BR(I).ToString, "=")
                    BRstatuscode = L(1)
                End If
            Next

            Select Case BRstatuscode.Trim.ToLower
                Case "0", "1", "2", "3", "4"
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
            ' A failed request or read is reported as "xx", which subSend treats as a busy server.
            BRstatuscode = "xx"
            BRMsg = Err.Description
            Return False
        End Try
    End Function

    Private Sub btnBC_Click(sender As System.Object, e As System.EventArgs) Handles btnBC.Click
        panMail.Visible = False
    End Sub

    Private Sub btnSMsg_Click(sender As System.Object, e As System.EventArgs) Handles btnSMsg.Click
        ' Shows the sending notice before the checks.
        lblSend.Visible = True
        lblSend.Refresh()
        If txtTestMail.Text = "" Then
            MsgBox_fw("請輸入要傳送的 E-Mail", vbOKOnly, "")
            Exit Sub
        End If

        If CheckEmailTXT(txtTestMail.Text.Trim) = False Then
            MsgBox_fw("您的Email格式錯誤", vbOKOnly, "")
            Exit Sub
        End If

        ' Saves the template first, so the test uses the current text and keeps it.
        Call subSave()

        '寄信資料
        ' 錯誤位置
        Dim msgwhere As String = ""

        Dim strCName As String

        ' Name, expiry and amount come from the first Cdt row, which is the sample row in preview
        ' mode. An empty table leaves them blank, so no amount phrase is filled.
        If Cdt.Rows.Count = 0 Then
            strCName = ""
        Else
            strCName = Cdt.Rows(0)("Uname")
        End If

        Dim strps1 As String = ""
        Dim strps2 As String = ""

        If Cdt.Rows.Count > 0 Then
            If strfrm = "1" Then
                strps1 = Cdt.Rows(0)("到期日期")
                strps2 = Cdt.Rows(0)("到期金額")
            ElseIf strfrm = "X" Then
                strps1 = Cdt.Rows(0)("到期日期")
                strps2 = Cdt.Rows(0)("到期金額")
            End If
        End If

        Dim tmpMail As String = ""
        Dim tmpTel As String = ""
        Dim tmpName As String = ""
        Dim tmpNo As String = ""
        Dim tmpSno As String = ""

        tmpMail = txtTestMail.Text
        tmpTel = TextBoxCELL.Text
        tmpName = strCName

        ' True selects the test path: no TBBEMAILX record is written, and the mail is sent
        ' directly through UserSendEMail or UserSendEMail_Loop.
        Dim bolCheck As Boolean = True
        If funStarSMail(tmpMail, tmpTel, tmpName, tmpNo, tmpSno, msgwhere, bolCheck, strps1, strps2) Then
            Call MsgBox_fw("Email寄送成功", vbOKOnly, "")
        End If
        lblSend.Visible = False
        lblSend.Refresh()
    End Sub

    ''' <summary>
    ''' Builds the subject from the customer name (if combo1 is "A"), the greeting and the store
    ''' name (if combo2 is "A"). For example, customer "C", greeting "您好，" and store "S" give
    ''' "C您好，S". The body is txt3. txt2 is not used here; funStarSMail appends it after the reminder
    ''' phrase.
    ''' </summary>
    Private Sub subGetTitBody(ByRef strTit As String, ByRef strBody As String, ByVal CName As String, ByRef combo1 As ComboBox, ByRef combo2 As ComboBox, ByRef txt1 As TextBox, ByRef txt2 As TextBox, ByRef txt3 As TextBox)
        If combo1.SelectedValue = "A" Then
            strTit = CName
        Else
            strTit = ""
        End If
        strTit += txt1.Text.Trim

        If combo2.SelectedValue = "A" Then
            strTit += PuStoreName
        Else
            strTit += ""
        End If


        strBody = txt3.Text

    End Sub
    ''' <summary>
    ''' Adds the form-specific reminder: shopping credit for "1" and points for "X". Other codes get
    ''' none. An HTML line with the amount and expiry goes in front of the template body. Subject
    ''' and body pass through fw before funSMail.
    ''' </summary>
    Private Function funStarSMail(ByVal Sendemail As String, ByVal strTel As String, ByVal strCName As String, ByVal CNo As String, ByVal Sno As String, ByRef msgx As String, Optional ByRef bolTest As Boolean = False, Optional ByVal strPS1 As String = "", Optional ByVal strPS2 As String = "") As Boolean
        Dim strTit As String = ""
        Dim strBody As String = ""

        Call subGetTitBody(strTit, strBody, strCName, Me.ComboT1, Me.comboT2, txtT1, txtT2, txtT3)


        If strfrm = "1" Then
            strBody = "<br>您尚有購物金： " & FormatRound(strPS2, False, False) & " 元未使用，使用期限至： " & strPS1 & " 止。<br><br>" & strBody
            ' A 10-character expiry is read as a date, and the day count is DateDiff from Cdays to
            ' the expiry. For example, an expiry 7 days ahead gives 7. Any other length uses the
            ' "expiring soon" wording.
            If Len(strPS1) = 10 Then
                Dim i4Day As String = "0"
                i4Day = DateDiff(DateInterval.Day, Convert.ToDateTime(Cdays), Convert.ToDateTime(strPS1))
                strTit += "提醒您，您的購物金" & FormatRound(strPS2, False, False) & "元將於" & i4Day & "天後到期"
            Else
                strTit += "提醒您，您的購物金" & FormatRound(strPS2, False, False) & "元即將到期"
            End If
            strTit += txtT2.Text

        ElseIf strfrm = "X" Then
            strBody = "<br>您尚有積點： " & FormatRound(strPS2, False, False) & " 點未使用，使用期限至： " & strPS1 & " 止。<br><br>" & strBody
            If Len(strPS1) = 10 Then
                Dim i4Day As String = "0"
                i4Day = DateDiff(DateInterval.Day, Convert.ToDateTime(Cdays), Convert.ToDateTime(strPS1))
                strTit += "提醒您，您的積點" & FormatRound(strPS2, False, False) & "點將於" & i4Day & "天後到期"
            Else
                strTit += "提醒您，您的積點" & FormatRound(strPS2, False, False) & "點即將到期"
            End If
            strTit += txtT2.Text
        End If

        If funSMail(Sendemail, strTel, fw(strTit), fw(strBody), CNo, Sno, msgx, bolTest) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the sender settings from PuC211 through getMailSet. Built-in sending leaves the sender
    ''' address and name blank in strTO. After funReadySendMail succeeds, a real send is logged and
    ''' a test send goes out directly. The subject may then be sent as a text message. Any error
    ''' shows a message box and returns False.
    ''' </summary>
    Private Function funSMail(ByVal Sendemail As String, ByVal strTel As String, ByVal strTit As String, ByVal strBody As String, ByVal CNo As String, ByVal Sno As String, ByRef msgx As String, Optional ByRef bolTest As Boolean = False) As Boolean
        Dim strUMail As String = ""
        Dim strUPW As String = ""
        Dim strCname As String = ""
        Dim strChange As String = ""
        Dim bolezs As Boolean = False

        getMailSet(PuC211, strUMail, strUPW, strCname, strChange, bolezs)

        Dim strTO() As String
        If bolezs Then
            strTO = {strTit, strBody, "", "", strChange, Sendemail, "", "", "N"}
        Else
            strTO = {strTit, strBody, strUMail, strCname, strChange, Sendemail, "", "", "N"}
        End If


        Dim strAtt() As String = {""}
        Dim strBody_one() As String = {strBody}
        Dim strCidUrl() As String = {PuStoreName, ""}
        Dim strcid() As String = {""}
        Dim strEMailset As New DataTable
        Dim ERRMSG As String = ""

        Try

            If funReadySendMail(strTO, strAtt, strBody_one, strCidUrl, strcid, strEMailset, ERRMSG, False, True, False, False, False, bolTest, False) Then

                ' Only real sends are logged, and this log row is what gHelp's daily duplicate
                ' check finds.
                If bolTest = False Then
                    Call subAddSandMailR("D", Sendemail, strTit, strBody, CNo, Sno, strfrm)
                Else
                    ' The test path uses the user's own account when both the address and the
                    ' password are filled in. Otherwise it uses the built-in service account.
                    If txtEmail.Text <> "" And txtUPW.Text <> "" Then
                        If Not UserSendEMail(strTit, strBody_one(0), txtEmail.Text.Trim, txtEmail.Text.Trim, txtUPW.Text.Trim, txtUSN.Text.Trim, Sendemail, "", msgx, False, 0, "", False) Then
                            Err.Description = msgx
                            Err.Raise(1)
                        End If
                    Else
                        If Not UserSendEMail_Loop(strTit, strBody_one(0), "service@mail-sender.example", "service@mail-sender.example", "YOUR_MAIL_PASSWORD", txtUSN.Text.Trim, Sendemail, "", msgx, "", False) Then
                            Err.Description = msgx
                            Err.Raise(1)
                        End If
                    End If
                End If
                ' The subject is the text-message content, so it must fit subCheckMsg's limits or
                ' it is only logged as a failure. The balance label is refreshed after every
                ' attempt.
                If ckMsg.Checked Then '寄簡訊功能
                    If strTel <> "" Then
                        Dim b91 As String = ""
                        subSend(strTel, strTit, b91)
                        lkbuy.Text = get_sm_count.ToString
                        If b91 <> "" Then
                            File.WriteAllText(Application.StartupPath & "\Temp\" & "SM" & Fun_Days.ctime4(0, "") & ".txt", b91, Encoding.Default)
                        End If
                    End If
                End If
            Else
                ' A False result with an empty ERRMSG raises nothing, so the function still
                ' returns True.
                If ERRMSG <> "" Then
                    Err.Description = ERRMSG
                    Err.Raise(1)
                End If
            End If
        Catch ex As Exception
            Dim ckmsg1 As String = ""
            Dim ckmsg2 As String = ""
            Dim ckmsg3 As String = ""

            ' Known mail errors become a three-part message. An error containing "5.5.1" also
            ' opens the mail tutorial page.
            If ck_gmail_err(Err.Description, ckmsg1, ckmsg2, ckmsg3) Then
                MsgBox_fw(ckmsg1 & ckmsg2 & ckmsg3, vbOKOnly, "")
                If InStr_fw(Err.Description, "5.5.1") <> 0 Then
                    GetWeb(pubhttpMain & "teach/mailteach.htm", False)
                End If
            Else
                MsgBox_fw("無法傳送Email" & strNewLine2 & Err.Description, vbOKOnly, "")
            End If

            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes one TBBEMAILX log row. It takes a number from NumberMY, then stores the kind,
    ''' address, ctime5 time, subject, body, customer number and sender number, four empty fields,
    ''' the form code in C12 and one more empty field.
    ''' </summary>
    Private Sub subAddSandMailR(ByVal StrKind As String, ByVal strSendMail As String, ByVal strTit As String, ByVal strBody As String, ByVal strCNo As String, ByVal StrSno As String, ByVal strCardKind As String)
        Dim strSql As String = ""
        Dim strno As String = ""

        ' The stored body is cut to its first 255 characters.
        If Len(strBody) > 255 Then
            strBody = Microsoft.VisualBasic.Left(strBody, 255)
        End If

        '取號
        strno = NumberMY(AdoConn1, "TBBEMAILX", "A01", "", True)

        strSql = " Insert into TBBEMAILX (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13) Values("
        strSql &= (SqlInsert(strno, False) & ",")
        strSql &= (SqlInsert(StrKind, False) & ",")         'A=API、B=評論、C=優惠劵
        strSql &= (SqlInsert(strSendMail, False) & ",") '地址
        strSql &= (SqlInsert(ctime5, False) & ",")      '20110101
        strSql &= (SqlInsert(strTit, False) & ",")      '主旨
        strSql &= (SqlInsert(strBody, False) & ",")     '內容
        strSql &= (SqlInsert(strCNo, False) & ",")      'API 發送的API單號
        strSql &= (SqlInsert(StrSno, False) & ",")      'API 誰發送的單號
        strSql &= (SqlInsert("", False) & ",")
        strSql &= (SqlInsert("", False) & ",")
        strSql &= (SqlInsert("", False) & ",")
        strSql &= (SqlInsert("", False) & ",")
        strSql &= (SqlInsert(strCardKind, False) & ",")
        strSql &= (SqlInsert("", False) & ")")
        AdoConn1.objCmd.CommandText = strSql
        AdoConn1.objCmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Joins the five sender fields in the order SubShowSetData reads them. It writes C211 and
    ''' PuC211 only when the text differs, so the many events calling it store nothing when nothing
    ''' changed.
    ''' </summary>
    Private Sub subSaveSet()

        Dim strMsg As String = ""

        strMsg = txtEmail.Text & "|" & txtUID.Text & "|" & txtUPW.Text & "|" & txtUSN.Text & "|" & ckEzSend.Checked
        If PuC211 <> strMsg Then
            UpTBA001WH("C211", strMsg & "", False, "", False)
            PuC211 = strMsg
        End If
    End Sub
    ''' <summary>
    ''' Runs only when C215 changed. It saves the new value, then sets reply flag C200 to "A" only
    ''' if ckRemail is checked and the address or password is filled in. Otherwise C200 becomes "B"
    ''' and an impossible check is cleared.
    ''' </summary>
    Private Sub subSaveC215()
        If PuC215 <> txtC215.Text Then
            UpTBA001WH("C215", txtC215.Text & "", False, "", False)
            PuC215 = txtC215.Text
            If ckRemail.Checked = True Then
                If txtEmail.Text = "" And txtUPW.Text = "" Then
                    UpTBA001WH("C200", "B", False, "", False)
                    PuC200 = "B"
                    ckRemail.Checked = False
                Else
                    UpTBA001WH("C200", "A", False, "", False)
                    PuC200 = "A"
                End If
            Else
                UpTBA001WH("C200", "B", False, "", False)
                PuC200 = "B"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Form code "1" saves to C413 and "X" to C414. Any other code saves nothing.
    ''' </summary>
    Private Sub subSave()

        If strfrm = "1" Then
            Call subSaveData_WHM(PuC413, Me.txtT1, Me.txtT2, Me.txtT3, Me.ComboT1, Me.comboT2, "C413")
        ElseIf strfrm = "X" Then
            Call subSaveData_WHM(PuC414, Me.txtT1, Me.txtT2, Me.txtT3, Me.ComboT1, Me.comboT2, "C414")
        End If

    End Sub

    ''' <summary>
    ''' Writes six fields in ShowData's read order, ending with the text-message flag. StrPuc is
    ''' ByRef, so the global PuC413 or PuC414 is updated after a write, and unchanged text is not
    ''' written.
    ''' </summary>
    Private Sub subSaveData_WHM(ByRef StrPuc As String, ByRef t1 As TextBox, ByRef t2 As TextBox, ByRef t3 As TextBox, ByRef combo1 As ComboBox, ByRef combo2 As ComboBox, ByVal strWHN As String)
        Dim StrMsg As String = ""

        StrMsg &= combo1.SelectedValue & "|"
        StrMsg &= t1.Text & "|"

        StrMsg &= combo2.SelectedValue & "|"
        StrMsg &= t2.Text & "|"

        StrMsg &= t3.Text & "|"

        StrMsg &= ckMsg.Checked

        If StrPuc <> StrMsg Then
            UpTBA001WHM(strWHN, StrMsg & "", False, "", False)
            StrPuc = StrMsg
        End If


    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click
        Call subSaveSet()
        Call subSaveC215()
        Call subSave()
        Call MsgBox_fw("設定成功", vbOKOnly, "")
    End Sub

    ''' <summary>
    ''' Length is counted in characters by Len, so 71 characters are rejected. Every failure raises
    ''' into the caller's Catch.
    ''' </summary>
    Private Sub subCheckMsg(strMsg As String)
        If strMsg.IndexOf("&") >= 0 Then
            Err.Description = "簡訊內容中，不可有這些符號 ',& 符號"
            Err.Raise(1)
        End If
        If strMsg.IndexOf("'") >= 0 Then
            Err.Description = "簡訊內容中，不可有這些符號 ',& 符號"
            Err.Raise(1)
        End If

        If strMsg.Trim = "" Then
            Err.Description = "請填寫要發送的訊息資料。"
            Err.Raise(1)
        End If

        If Len(strMsg) > 70 Then
            Err.Description = "發送內容，最多70個字，" & vbCrLf & "包括標點符號空白，不可超過，請修改簡訊內容。"
            Err.Raise(1)
        End If
    End Sub

    Private Sub ckMsg_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckMsg.CheckedChanged
        If ckMsg.Checked Then
            Call SHOW_CELL(True)
        Else
            Call SHOW_CELL(False)
        End If
    End Sub

    Private Sub lkbuy_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkbuy.LinkClicked
        Dim Pname1 As Integer = Process.GetProcessesByName("GardeBex").Length
        If Pname1 >= 1 Then
            MsgBox_fw("已啟動。", vbOKOnly, "")
            Exit Sub
        End If

        If PubMSCompUser.Trim = "" Then
            MsgBox_fw("尚無帳號，請登入帳號，即可購買。", vbOKOnly, "")
            frmMainAsUp.ShowDialog()

            Exit Sub
        End If
        Shell("GardeBex " & EZ簡訊購買 & "/*/" & PubMSCompUser & "/*/END", AppWinStyle.NormalNoFocus, False)
    End Sub

    Private Sub frmSMailCard_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The user id always mirrors the address, so the stored id equals the address after each edit.
    ''' </summary>
    Private Sub txtEmail_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEmail.TextChanged
        txtUID.Text = txtEmail.Text
    End Sub

    Private Sub txtC215_MouseLeave(sender As System.Object, e As System.EventArgs) Handles txtC215.MouseLeave
        ' Leaving the field with the mouse saves C215 and recomputes the reply flag.
        Call subSaveC215()
    End Sub
    ''' <summary>
    ''' Both branches reset the phone to the store phone, so a typed test number is replaced on
    ''' every toggle.
    ''' </summary>
    Private Sub SHOW_CELL(ByVal SHOW1 As Boolean)
        If SHOW1 Then
            LabelCELL.Visible = True
            TextBoxCELL.Visible = True
            TextBoxCELL.Text = PuStorePhone
        Else
            LabelCELL.Visible = False
            TextBoxCELL.Visible = False
            TextBoxCELL.Text = PuStorePhone
        End If
    End Sub

    Private Sub txtUPW_Leave(sender As System.Object, e As System.EventArgs) Handles txtUPW.Leave
        ' Blank values are not saved on leave. Clearing a field is stored only by the Save button
        ' or the ckEzSend handler.
        If txtUPW.Text.Trim <> "" Then
            Call subSaveSet()
        End If
    End Sub

    Private Sub txtUSN_Leave(sender As System.Object, e As System.EventArgs) Handles txtUSN.Leave
        If txtUSN.Text.Trim <> "" Then
            Call subSaveSet()
        End If
    End Sub

    ''' <summary>
    ''' Reply permission needs the address or the password to be filled in. Otherwise the check is
    ''' undone.
    ''' </summary>
    Private Sub ckRemail_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckRemail.CheckedChanged
        If ckRemail.Checked = True Then
            If txtEmail.Text = "" And txtUPW.Text = "" Then
                MsgBox_fw("請先填寫gmail寄件者，才可允許用戶回覆", vbOKOnly, "")
                ckRemail.Checked = False
            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Help topic depends on the form code. Other codes open nothing.
        Select Case strfrm
            Case "1"
                frmHelp.gHelp("14-07", "", "")
            Case "X"
                frmHelp.gHelp("14-07-2", "", "")
        End Select
    End Sub

    ''' <summary>
    ''' Built-in sending hides the own-account fields and clears the password. The save that follows
    ''' makes the cleared password permanent. This also runs when gHelp changes the check state.
    ''' </summary>
    Private Sub ckEzSend_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckEzSend.CheckedChanged

        If ckEzSend.Checked = True Then
            lblEmail.Visible = False
            txtEmail.Visible = False
            lblUPW.Visible = False
            txtUPW.Visible = False
            txtUPW.Text = ""
            LinkLabel3.Visible = False
            LinkLabel2.Visible = False
        Else
            lblEmail.Visible = True
            txtEmail.Visible = True
            lblUPW.Visible = True
            txtUPW.Visible = True
            LinkLabel3.Visible = True
            LinkLabel2.Visible = True
        End If

        Call subSaveSet()

    End Sub
    Private Sub txtEmail_Leave(sender As System.Object, e As System.EventArgs) Handles txtEmail.Leave
        If txtEmail.Text.Trim <> "" Then
            Call subSaveSet()
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        GetWeb(pubhttpMain & "teach/mailteach.htm", False)

    End Sub
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        GetWeb("https://www.google.com/settings/", False)
    End Sub
End Class
