' Sends expiry reminders by email, and optionally by text message, to customers whose member or
' VIP card in TBA037 has expired or is about to expire. gHelp is the entry point: it loads saved
' settings into the controls, fills Cdt with recipients, opens the text-message host connection
' AdoSER, then either shows the dialog or sends to every row without user input. Each email goes
' funStarSMail → subGetMemberCardTitBody → funSMail → funReadySendMail, and each unattended
' success is logged in TBBEMAILX so an address gets at most one mail per day per form kind.
' Settings live in pipe-delimited strings (PuC211, PuC215, PuC245) that are written back through
' UpTBA001WH only when their text changed. Text messages go through subSend and sendsm inside one
' transaction on AdoSER, so gHelp must open AdoSER before any send.
Imports System.Text
Imports System.IO
Imports System.Web
Imports System.Threading
Imports System.Net

Public Class frmSMailCardX
    ''' <summary>
    ''' Value gHelp returns; reset to False at the start of each call and set True only by subSend
    ''' after a text message has been committed.
    ''' </summary>
    Dim CLle As Boolean = False

    Dim mydt As New DataTable

    ''' <summary>
    ''' Connection to the text-message host, opened in gHelp by OpenDB and closed in its Finally
    ''' block; subSend reads quota and gateway settings and writes its journal through it.
    ''' </summary>
    Private AdoSER As ClassMSDB = Nothing
    ''' <summary>
    ''' Image path slots indexed by the third character of a PictureBox name, e.g. "PB4" gives
    ''' Mid(...,3,1) = "4"; subsetData sizes it to indices 0..6, and an empty slot tells subSavePic
    ''' to delete the stored image.
    ''' </summary>
    Private prtxtPhoto() As String
    Private ofd As OpenFileDialog
    ''' <summary>
    ''' strfrm keeps the form kind passed to gHelp; subAddSandMailR stores it in TBBEMAILX.C12,
    ''' which the daily duplicate check in gHelp compares against byFrm.
    ''' </summary>
    Private strfrm, strfrm_txt, strfrm_txt2, strfrm_txt3 As String
    Private strA01 As String
    Private strMailAdd As String
    Private strFrmTit As String
    ''' <summary>
    ''' Remaining text-message count from get_sm_count, shown on the lkbuy link and refreshed after
    ''' each text message in funSMail.
    ''' </summary>
    Dim intQty As Integer = 0
    ''' <summary>
    ''' Recipient rows; the queries alias columns as A01, Uname, UMail, UTel, kind and EndDate, and
    ''' the send loop and btnSMsg read them only by those aliases.
    ''' </summary>
    Dim Cdt As New DataTable
    ''' <summary>
    ''' True when any auto-send box is ticked, or forced True for non-paying users; only the
    ''' unattended branch of gHelp reads it.
    ''' </summary>
    Dim bolAutoSend As Boolean
    ''' <summary>
    ''' byShow chooses between an interactive dialog and a silent bulk send; with clear_acc the
    ''' sender account and password boxes are blanked first, which also turns on ckEzSend below.
    ''' </summary>
    Public Function gHelp(ByVal ByA01 As String, ByVal byFrm As String, byTit As String, ByVal byShow As Boolean, Optional clear_acc As Boolean = False) As Boolean
        Fun_Days.sub_FormLoadMose(True)
        Try
            CLle = False
            strA01 = ByA01
            strfrm = byFrm
            strFrmTit = byTit
            ' Must run before the queries, because ckAuto71, ckAuto72 and txtD71 get their values
            ' from PuC245 inside subsetData.
            subsetData()

            Dim struc As String = ""
            If strA01 <> "" Then
                ' A single customer given by A01: kind 'C', so the loop below sends without a card
                ' name or end date.
                struc = " select A01,C02 as Uname,C14 as UMail,C08 as UTel,'C' as kind,C38 as EndDate  from TBA037 where A01=" & SqlInsert(strA01, False)
            ElseIf byFrm = "7" Then
                If ckAuto71.Checked Then
                    ' Expired cards: a member card (C36/C38) or a VIP card (C37/C39) whose end
                    ' date is on or before today, with a mail address that is not the store's own,
                    ' and with C58 empty or not after that end date. A customer holding both cards
                    ' yields two rows.
                    struc = " select A01,C02 as Uname,C14 as UMail,C08 as UTel,'M' as kind,C38 as EndDate   from TBA037 where C36<>'' and C38<>'' and C38<='" & Cdays() & "' and C14<>'' and C14 <> " & SqlInsert(PuStoreMail, False) & " and (C58='' or C58 <= C38)"
                    struc = struc & " union all "
                    struc = struc & " select A01,C02 as Uname,C14 as UMail,C08 as UTel,'V' as kind,C39 as EndDate   from TBA037 where C37<>'' and C39<>''  and C39<='" & Cdays() & "' and C14<>'' and C14 <> " & SqlInsert(PuStoreMail, False) & " and (C58='' or C58 <= C39)"
                End If
                If ckAuto72.Checked Then
                    If struc <> "" Then
                        struc = struc & " union all "
                    End If
                    ' Cards ending from today up to the date that Ft_DateAdd gets by adding txtD71
                    ' to today, restricted to rows whose C58 is empty or earlier than both today
                    ' and the end date.
                    struc = struc & " select A01,C02 as Uname,C14 as UMail,C08 as UTel,'M' as kind,C38 as EndDate   from TBA037 where C36<>''  and C38<>''  and C38 between '" & Cdays() & "' and " & Ft_yMd(Ft_DateAdd(3, txtD71.Text, Ft_getdate())) & " and C14<>'' and C14 <> " & SqlInsert(PuStoreMail, False) & " and (C58='' or (C58 < '" & Cdays() & "' and C58 < C38))"
                    struc = struc & " union all "
                    struc = struc & " select A01,C02 as Uname,C14 as UMail,C08 as UTel,'V' as kind,C39 as EndDate   from TBA037 where C37<>'' and C39<>''  and C39 between '" & Cdays() & "' and " & Ft_yMd(Ft_DateAdd(3, txtD71.Text, Ft_getdate())) & " and C14<>'' and C14 <> " & SqlInsert(PuStoreMail, False) & " and (C58='' or (C58 < '" & Cdays() & "' and C58 < C39))"
                End If
            End If
            AdoConn1.objCmd.CommandText = struc
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            ' Fill adds rows to the Cdt field; the form is disposed in Finally, so one instance
            ' serves one gHelp call.
            AdoConn1.objAdapt.Fill(Cdt)
            Fun_Days.sub_FormLoadMose(False)
            intQty = get_sm_count()
            lkbuy.Text = intQty.ToString()


            Select Case byFrm
                Case "7"
                    Me.TabControl1.SelectedTab = TabPage7
                    ' The later checks only ever raise bolAutoSend to True, so any one ticked box
                    ' among the three enables the bulk send.
                    bolAutoSend = ckAuto71.Checked
                    If ckAuto72.Checked Then bolAutoSend = ckAuto72.Checked
                    If ckAuto73.Checked Then bolAutoSend = ckAuto73.Checked
            End Select
            If clear_acc Then
                txtEmail.Text = ""
                txtUPW.Text = ""
            End If

            ' Setting Checked raises ckEzSend_CheckedChanged only when the value actually changes,
            ' and that handler also saves PuC211.
            If txtUPW.Text.Trim = "" Or txtEmail.Text.Trim = "" Then ckEzSend.Checked = True Else ckEzSend.Checked = False
            Dim struc1 As String = ""
            ' A failed connection raises error 1, which the outer Catch shows before the form
            ' closes; nothing is sent.
            If OpenDB(AdoSER, struc1) = False Then
                Err.Description = "連線簡訊主機失敗，請檢查是否可上網，或者稍後在試。"
                Err.Raise(1)
            End If
            If ckMsg.Checked = False Then
                SHOW_CELL(False)
            End If
            If byShow Then
                ShowDialog()
            Else
                ' And binds tighter than Or, so the test reads Pub_PayUser Or (Pub_PayUser_Already
                ' And Pub_PayUser_mode); anyone failing it gets the bulk send regardless of the
                ' tick boxes.
                If Not (Pub_PayUser Or Pub_PayUser_Already And Pub_PayUser_mode) Then bolAutoSend = True '非付費會員，全部自動寄出，不需設定每日寄送
                If bolAutoSend AndAlso Cdt.Rows.Count > 0 Then

                    Dim intOK As Integer = 0
                    Dim intcancel As Integer = 0
                    Dim strA35 As String = ""
                    For xi As Integer = 0 To Cdt.Rows.Count - 1
                        ' Skips an address already logged today for this form kind: C01 'C', same
                        ' mail, first 10 characters of C03 (written from ctime5) equal to Cdays().
                        ' A customer listed twice for two cards is mailed once, because the first
                        ' success is logged before the second row is checked.
                        Dim strex As String = "select A01 from TBBEMAILX  where C01='C' and C02=" & SqlInsert(Cdt.Rows(xi).Item("UMail").ToString, False) & " and left(C03,10)='" & Cdays() & "' and C12='" & byFrm & "'"
                        If Fun_GetData(AdoConn1, strex, False) = "" Then
                            Dim struCNo As String = ""
                            Dim struSNo As String = ""
                            Dim struCName1 As String = ""
                            Dim struEndDate As String = ""
                            ' kind 'C' sends with the customer number only; 'M' and 'V' add their
                            ' card label and end date for the subject; any other kind moves A01
                            ' into the Sno argument instead.
                            If Cdt.Rows(xi).Item("kind").ToString.Trim = "C" Then
                                struCNo = Cdt.Rows(xi).Item("A01")
                                struSNo = ""
                                struCName1 = ""
                                struEndDate = ""
                            ElseIf Cdt.Rows(xi).Item("kind").ToString.Trim = "M" Then
                                struCNo = Cdt.Rows(xi).Item("A01")
                                struSNo = ""
                                struCName1 = "會員卡"
                                struEndDate = Cdt.Rows(xi).Item("EndDate").ToString.Trim
                            ElseIf Cdt.Rows(xi).Item("kind").ToString.Trim = "V" Then
                                struCNo = Cdt.Rows(xi).Item("A01")
                                struSNo = ""
                                struCName1 = "貴賓卡"
                                struEndDate = Cdt.Rows(xi).Item("EndDate").ToString.Trim
                            Else
                                struCNo = ""
                                struSNo = Cdt.Rows(xi).Item("A01")
                                struCName1 = ""
                                struEndDate = ""
                            End If
                            Dim strCEmail As String = Cdt.Rows(xi).Item("UMail")
                            Dim straddress As String = Cdt.Rows(xi).Item("UTel")
                            Dim Contact As String = Cdt.Rows(xi).Item("Uname")
                            ' Every row not skipped counts once as either sent or failed; failures
                            ' inside funSMail have already shown a message box.
                            If funStarSMail(strCEmail, straddress, Contact, struCNo, struSNo, struCName1, struEndDate, strA35) Then
                                intOK += 1
                            Else
                                intcancel += 1
                            End If
                        End If
                    Next
                    ' The summary is written to Temp\Ecard<timestamp>.txt; write errors are
                    ' swallowed so logging never stops the run.
                    If intOK > 0 Or intcancel > 0 Then
                        Dim msgr As String = ""
                        If intOK > 0 Then
                            msgr = msgr & fw("Email傳送成功,共") & intOK & fw("封") & ctime5() & strNewLine
                        End If
                        If intcancel > 0 Then
                            msgr = msgr & fw("Email傳送失敗,共") & intcancel & fw("封") & ctime5() & strA35 & strNewLine
                        End If
                        Try
                            File.WriteAllText(Application.StartupPath & "\Temp\Ecard" & ctime4(0, "") & ".txt", msgr, Encoding.Default)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any raised error ends here: the message is shown and the form is torn down, and the
            ' Finally block then runs as well.
            ShowMsg(Me, ex, Err(), "", False)
            Me.Close()
            Me.Dispose()
        Finally
            ' Runs after the dialog closes as well as after a bulk send, so AdoSER is released and
            ' the form disposed on every path.
            If AdoSER IsNot Nothing Then AdoSER.Close()
            Me.Close()
            Me.Dispose()
            sub_FormLoadMose(False)
        End Try
        Return CLle

    End Function

    ''' <summary>
    ''' Raised only when ShowDialog runs, i.e. in the byShow path of gHelp; the unattended path
    ''' never loads the form visually.
    ''' </summary>
    Private Sub frmSMailCard_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SetFontSize(Me)
        ' When titletype is set, the form name is prefixed in brackets to the caption.
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        Icon = AppFromIcon()

        If PuStoreName = "" Then MsgBox_fw(fw("請先至【設定】填寫您的公司名稱"), MsgBoxStyle.OkOnly, "")
        ' The test address defaults to the store's own mail, which the bulk queries exclude as a
        ' recipient.
        txtTestMail.Text = PuStoreMail
        subSetBackColor()
        ' The listed boxes get the last IME mode; the other text boxes on the form get OnHalf.
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtEmail,txtUID,txtUPW,txtTestMail,txtC90,txtC91,TextBoxCELL,txtC215", ImeMode.Disable)


    End Sub

    ''' <summary>
    ''' Allocates the image slots, fills the four subject combos with the same two entries (key "A"
    ''' shows the value, "B" hides it, as subGetMemberCardTitBody reads them) and then loads the
    ''' sender account and card template.
    ''' </summary>
    Private Sub subsetData()
        Me.prtxtPhoto = New String(6) {}

        Dim selLKey(1) As String
        Dim selLData(1) As String
        selLKey(0) = "A"
        selLData(0) = "顧客姓名"
        selLKey(1) = "B"
        selLData(1) = "不顯示"
        ComboListsNotDB(Me.ComboT71, selLKey, selLData)
        selLKey(0) = "A"
        selLData(0) = "公司名稱"
        selLKey(1) = "B"
        selLData(1) = "不顯示"
        ComboListsNotDB(Me.ComboT72, selLKey, selLData)
        selLKey(0) = "A"
        selLData(0) = "卡片名稱"
        selLKey(1) = "B"
        selLData(1) = "不顯示"
        ComboListsNotDB(Me.ComboT73, selLKey, selLData)
        selLKey(0) = "A"
        selLData(0) = "卡片到期日"
        selLKey(1) = "B"
        selLData(1) = "不顯示"
        ComboListsNotDB(Me.ComboT74, selLKey, selLData)

        SubShowSetData()
        ShowVipCardData()

    End Sub

    Private Sub subSetBackColor()
        Me.txtEmail.BackColor = UnLockColor
        Me.txtT71.BackColor = UnLockColor
        Me.txtT72.BackColor = UnLockColor
        Me.txtT73.BackColor = UnLockColor
        Me.txtT74.BackColor = UnLockColor
        Me.txtT75.BackColor = UnLockColor
        Me.txtD71.BackColor = UnLockColor
        Me.txtD72.BackColor = UnLockColor
        Me.txtUID.BackColor = UnLockColor
        Me.txtUPW.BackColor = UnLockColor
        Me.txtUSN.BackColor = UnLockColor
        Me.txtTestMail.BackColor = UnLockColor
        Me.TextBoxCELL.BackColor = UnLockColor
        Me.ComboT71.BackColor = UnLockColor
        Me.ComboT72.BackColor = UnLockColor
        Me.ComboT73.BackColor = UnLockColor
        Me.ComboT74.BackColor = UnLockColor
        Me.txtC215.BackColor = UnLockColor
    End Sub

    ''' <summary>
    ''' PuC211 holds email|uid|password|sender name|ezsend flag, as written by subSaveSet; fields
    ''' missing from a shorter string leave their controls untouched.
    ''' </summary>
    Private Sub SubShowSetData()
        Dim strpuc As String = ""
        strpuc = PuC211
        If strpuc = "" Then
            Me.txtEmail.Text = ""
            Me.txtUID.Text = ""
            Me.txtUPW.Text = ""
            Me.txtUSN.Text = PubMSCompName
        Else
            Dim Pary As String()
            Pary = Split(strpuc, "|")
            For i As Integer = 0 To UBound(Pary)
                Select Case i
                    ' The Integer index is compared with string Case labels, so field 0 lands on
                    ' "0", field 1 on "1", and so on.
                    Case "0"
                        Me.txtEmail.Text = Pary(i)
                    Case "1"
                        Me.txtUID.Text = Pary(i)
                    Case "2"
                        Me.txtUPW.Text = Pary(i)
                    Case "3"
                        ' An empty sender name falls back to PubMSCompName, the same default used
                        ' when PuC211 is empty.
                        If Pary(i) = "" Then
                            Me.txtUSN.Text = PubMSCompName
                        Else
                            Me.txtUSN.Text = Pary(i)
                        End If
                    Case "4"
                        ' The stored "True"/"False" text is converted implicitly to Boolean.
                        Me.ckEzSend.Checked = Pary(i)

                End Select
            Next
        End If


        ' Reply permission shows as ticked only when PuC200 is "A" and an account email or
        ' password is present.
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
    ''' Loads a pipe-delimited card template: flag|radio 1 or 4|combo1|t1|combo2|t2|t3|ckMsg|image
    ''' file, in the order subSaveCardData writes it. An empty string fills a default greeting built
    ''' around Strday.
    ''' </summary>
    Private Sub ShowCardData(ByVal StrPuc As String, ByRef ck As CheckBox, ByRef rb1 As RadioButton, ByRef rb4 As RadioButton, ByRef t1 As TextBox, ByRef t2 As TextBox, ByRef t3 As TextBox, ByRef combo1 As ComboBox, ByRef combo2 As ComboBox, ByRef PB As PictureBox, ByVal Strday As String)
        If StrPuc = "" Then
            ck.Checked = True
            rb1.Checked = True
            combo1.SelectedValue = "A"
            combo2.SelectedValue = "A"
            t1.Text = fw("您好，祝您") & Strday & "，"
            t2.Text = fw("送上最誠摯的祝福。")
            t3.Text = ""
            ckMsg.Checked = False
            PB.Image = Nothing
        Else
            Dim Pary As String()
            Pary = Split(StrPuc, "|")
            For i As Integer = 0 To UBound(Pary)
                Select Case i
                    Case "0"
                        ck.Checked = Pary(i)
                    Case "1"
                        Select Case Pary(i)
                            Case "1"
                                rb1.Checked = True
                            Case "4"
                                rb4.Checked = True
                        End Select
                    Case "2"
                        combo1.SelectedValue = Pary(i)
                    Case "3"
                        t1.Text = Pary(i)
                    Case "4"
                        combo2.SelectedValue = Pary(i)
                    Case "5"
                        t2.Text = Pary(i)
                    Case "6"
                        t3.Text = Pary(i)
                    Case "7"
                        ckMsg.Checked = Pary(i)
                    Case "8"
                        If Pary(i).Trim <> "" Then
                            ' The image name is resolved under Apppath\Image; when the file is
                            ' absent, clearing the slot makes a later subSavePic delete the stored
                            ' copy.
                            If Not My.Computer.FileSystem.FileExists(Apppath & "\Image\" & Pary(i)) Then
                                PB.Image = Nothing
                                prtxtPhoto(Mid(PB.Name, 3, 1)) = ""
                            Else
                                Try
                                    ' Reading the bytes into a MemoryStream first leaves the image
                                    ' file closed while the picture is displayed.
                                    PB.Image = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(Apppath & "\Image\" & Pary(i))))
                                    prtxtPhoto(Mid(PB.Name, 3, 1)) = Apppath & "\Image\" & Pary(i)
                                Catch ex As Exception
                                    PB.Image = Nothing
                                End Try
                            End If
                        Else
                            PB.Image = Nothing
                        End If

                End Select
            Next
        End If
    End Sub

    ''' <summary>
    ''' PuC245 has fields 0..14 in subSaveMemberCardData order; the trailing "|" that method appends
    ''' gives an empty 16th element, which no Case matches.
    ''' </summary>
    Private Sub ShowVipCardData()
        If PuC245 = "" Then
            Me.ckAuto71.Checked = True
            Me.ckAuto72.Checked = True
            ' Defaults: reminders for expired cards and for cards ending within 10 days, the third
            ' option on with 30, every subject part shown, and no text message.
            Me.txtD71.Text = 10
            Me.ckAuto73.Checked = True
            Me.txtD72.Text = 30
            Me.ComboT71.SelectedValue = "A"
            Me.txtT71.Text = fw("您好，您在")
            Me.ComboT72.SelectedValue = "A"
            Me.txtT72.Text = fw("持有的")
            Me.ComboT73.SelectedValue = "A"
            Me.txtT73.Text = fw("即將於")
            Me.ComboT74.SelectedValue = "A"
            Me.txtT74.Text = fw("到期")
            Me.txtT75.Text = fw("敬請播空前來消費")
            ckMsg.Checked = False
        Else
            Dim Pary As String()
            Pary = Split(PuC245, "|")
            For i As Integer = 0 To UBound(Pary)
                Select Case i
                    Case "0"
                        Me.ckAuto71.Checked = Pary(i)
                    Case "1"
                        Me.ckAuto72.Checked = Pary(i)
                    Case "2"
                        Me.txtD71.Text = Pary(i)
                    Case "3"
                        Me.ckAuto73.Checked = Pary(i)
                    Case "4"
                        Me.txtD72.Text = Pary(i)
                    Case "5"
                        Me.ComboT71.SelectedValue = Pary(i)
                    Case "6"
                        Me.txtT71.Text = Pary(i)
                    Case "7"
                        Me.ComboT72.SelectedValue = Pary(i)
                    Case "8"
                        Me.txtT72.Text = Pary(i)

                    Case "9"
                        Me.ComboT73.SelectedValue = Pary(i)
                    Case "10"
                        Me.txtT73.Text = Pary(i)
                    Case "11"
                        Me.ComboT74.SelectedValue = Pary(i)
                    Case "12"
                        Me.txtT74.Text = Pary(i)

                    Case "13"
                        Me.txtT75.Text = Pary(i)
                    Case "14"
                        ckMsg.Checked = Pary(i)
                End Select
            Next
        End If

    End Sub

    Private Sub btnCLS_Click(sender As System.Object, e As System.EventArgs) Handles btnCLS.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the test-send panel over the template area.
    ''' </summary>
    Private Sub btnSendTest_Click(sender As System.Object, e As System.EventArgs) Handles btnSendTest.Click
        Me.panMail.Visible = True
        Me.panMail.Location = txtT71.Location
    End Sub
    ''' <summary>
    ''' Sends one text message and journals it: checks the text and quota, reads gateway credentials
    ''' from MM001, then in one transaction adds an MS003 header and MS004 detail, lowers the MS001
    ''' quota and calls the gateway. Errors come back through msgx instead of being thrown.
    ''' </summary>
    Private Sub subSend(ByVal cPhone As String, ByVal strMsg As String, ByRef msgx As String)
        Dim mySql As String = ""
        Dim strMsg1 As String = ""
        Dim intSent As Integer = 0
        Dim AckData As New DataTable
        Dim intPoint As Integer = 0
        Dim strUser As String = ""
        Dim strPass As String = ""
        Dim strURL As String = ""
        Dim intD As Integer = 0
        Try
            If strMsg.Trim = "" Then
                Err.Description = "無資料可供發送簡訊。"
                Err.Raise(1)
            End If
            ' Raises on '&' or an apostrophe, on empty text, or on more than 70 characters; the
            ' outer Catch turns that into msgx.
            subCheckMsg(strMsg)
            intD += 1
            ' isnull(sum(...),0) gives 0 for an account with no MS001 rows, so with intD = 1 the
            ' check 1 > 0 raises the low-balance error.
            intPoint = Fun_GetData(AdoSER, "select isnull(sum(C02),0) from MS001 where A01=" & SqlInsert(PubMSCompUser, False) & "", False)
            If intD > intPoint Then
                Err.Description = "目前簡訊通數餘額不足。" & vbCrLf & "簡訊餘額：" & intPoint & vbCrLf & "本次簡訊數量：" & intD
                Err.Raise(1)
            End If
            mySql = " select C03,C04,C07 from MM001"
            AdoSER.objCmd.CommandText = mySql
            AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
            AdoSER.objAdapt.Fill(AckData)
            ' With no MM001 row there are no gateway credentials, so the send stops with a busy
            ' message.
            If AckData.Rows.Count <= 0 Then
                Err.Description = "主機忙碌中，請稍後在發送簡訊。"
                Err.Raise(1)
            Else
                strUser = AckData.Rows(0).Item("C03") & "" '帳號
                strPass = AckData.Rows(0).Item("C04") & "" '密碼
                strURL = AckData.Rows(0).Item("C07") & "" '連結
            End If
            Dim strMDno As String = ""
            Dim strMsg2 As String = ""
            Try
                ' Each later command goes through objCmd, so the journal rows and the quota
                ' decrement share this transaction and are undone together by the Rollback below.
                AdoSER.objCmd.Transaction = AdoSER.Cn.BeginTransaction

                ' A number whose CLEN is not 10 is rejected before any row is written; strMsg2 =
                ' "v" marks it as a per-number failure, so the Catch logs it rather than raising a
                ' system error.
                If CLEN(cPhone) <> 10 Then
                    strMsg2 = "v"
                    Err.Description = "電話：" & cPhone & "，含全形數字無法發送。" & vbCrLf
                    Err.Raise(1)
                End If
                ' strMDno is still empty here, so every call creates a fresh MS003 header numbered
                ' by NumberMYDSP.
                If strMDno.Trim = "" Then
                    strMDno = NumberMYDSP(AdoSER, "MS003", "A01", "")
                    mySql = " Insert MS003 (A01,C01,C02,C03,C04) Values("
                    mySql = mySql & SqlInsert(strMDno, False) & ","
                    mySql = mySql & SqlInsert(PubMSCompUser, False) & ","
                    mySql = mySql & "getdate()" & ","
                    mySql = mySql & SqlInsert(strMsg, False) & ","
                    mySql = mySql & SqlInsert(0, True) & ")"
                    AdoSER.objCmd.CommandText = mySql
                    AdoSER.objCmd.ExecuteNonQuery()
                End If
                mySql = " select C01 from MS004 where A01=" & SqlInsert(strMDno, False) & "" & " and C01=" & SqlInsert(cPhone, False)
                If Fun_GetData(AdoSER, mySql, False).Trim <> "" Then
                    strMsg2 = "v"
                    Err.Description = "電話：" & cPhone & "，已發送過，這筆不發送。" & vbCrLf
                    Err.Raise(1)
                End If
                ' Detail row A02 is intSent + 1, i.e. 1, with status C03 'N' until the gateway
                ' accepts the message.
                mySql = " insert MS004 (A01,A02,C01,C02,C03,C04,C05) Values("
                mySql = mySql & SqlInsert(strMDno, False) & ","
                mySql = mySql & SqlInsert(intSent + 1, True) & ","
                mySql = mySql & SqlInsert(cPhone, False) & ","
                mySql = mySql & "getdate()" & ","
                mySql = mySql & "'" & "N" & "',"
                mySql = mySql & SqlInsert("", False) & ","
                mySql = mySql & SqlInsert("", False) & ")"
                AdoSER.objCmd.CommandText = mySql
                AdoSER.objCmd.ExecuteNonQuery()

                mySql = " update MS003 Set C04=" & (intSent + 1) & " where A01=" & SqlInsert(strMDno, False)
                AdoSER.objCmd.CommandText = mySql
                AdoSER.objCmd.ExecuteNonQuery()
                ' The quota is lowered before the HTTP call; if the send fails, the rollback
                ' restores it.
                mySql = " update MS001 set C02=C02-1 where A01=" & SqlInsert(PubMSCompUser, False)
                AdoSER.objCmd.CommandText = mySql
                AdoSER.objCmd.ExecuteNonQuery()

                Dim strAns As String = ""
                Dim MsgID As String = ""
                ' Preset to "xx" so that, if the gateway reply lacks a statuscode line, sendsm
                ' still sees a non-success status and the Catch treats it as a system error.
                strMsg2 = "xx"
                ' The gateway credentials from MM001 and the destination go in the query string,
                ' with a validity of 300.
                Dim URL As String = strURL & "?encoding=UTF8&username=" & strUser & "&password=" & strPass & "&dstaddr=" & cPhone & "&DestName=idea&dlvtime=&vldtime=300&smbody=" & HttpUtility.UrlDecode(strMsg) & "&response=http://www.portal.example/login.aspx"
                If sendsm(URL, strAns, MsgID, strMsg2) Then
                    ' On success the detail row is marked 'Y' and the gateway's message id is
                    ' stored.
                    mySql = " Update MS004 set C03='Y',C04=" & SqlInsert(MsgID, False) & " where A01=" & SqlInsert(strMDno, False) & " and A02='" & (intSent + 1) & "'"
                    AdoSER.objCmd.CommandText = mySql
                    AdoSER.objCmd.ExecuteNonQuery()
                Else
                    Err.Description = "電話：" & cPhone & "，" & strAns & vbCrLf
                    Err.Raise(1)
                End If
                intSent += 1
                ' Committed only after the gateway accepted; the 500 ms pause with DoEvents keeps
                ' the UI responsive between sends.
                AdoSER.objCmd.Transaction.Commit()
                Application.DoEvents()
                Thread.Sleep(500)
                CLle = True
            Catch ex As Exception
                AdoSER.objCmd.Transaction.Rollback()
                strMsg1 = strMsg1 & Err.Description
                ' Status "v" or "6" (a bad number) is only added to strMsg1 and written to the SM
                ' log; any other status is raised again as a busy error, which reaches msgx.
                Select Case strMsg2.Trim.ToLower
                    Case "v", "6"
                    Case Else
                        Err.Description = "抱歉，目前系統繁忙中，請稍後再試，已成功發送 " & intSent & " 筆"
                        Err.Raise(1)
                End Select
            End Try

            '上面的寫完後，才能寫錯誤的資料
            If strMsg1.Trim <> "" Then
                Try
                    ' The per-number failures are written to Temp\SM<timestamp>.txt; write errors
                    ' are ignored.
                    File.WriteAllText(Application.StartupPath & "\Temp\SM" & ctime4(0, "") & ".txt", strMsg1, Encoding.Default)
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception
            msgx = Err.Description
        Finally
            AckData.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Performs the gateway GET and reads the reply as CRLF-separated lines. A line containing
    ''' msgid= or statuscode= gives the text after its first '=', lowercased. Status 0 to 4 returns
    ''' True, "v" and "6" return False with a specific message, anything else returns False with a
    ''' generic one, and an exception sets status "xx".
    ''' </summary>
    Public Function sendsm(ByVal url As String, ByRef BRMsg As String, ByRef BRmsgid As String, ByRef BRstatuscode As String) As Boolean
        Try

            Dim myReq As WebRequest = WebRequest.Create(url)
            Dim myResp As WebResponse = myReq.GetResponse()
            Application.DoEvents()
            Thread.Sleep(500)
            Dim ReceiveStream As Stream = myResp.GetResponseStream()
            Dim readStream As New StreamReader(ReceiveStream, Encoding.Default)
            Dim strResult As String = ""
            strResult = readStream.ReadToEnd()
            readStream.Close()
            myResp.Close()
            Dim word() As String = Split(strResult, vbCrLf)
            Dim cx() As String
            For i As Integer = 0 To UBound(word)


                ' Lowercasing happens before the values are taken, so the message id stored in
                ' MS004 is lowercase too.
                word(i) = word(i).ToString.ToLower
                If word(i).IndexOf("msgid=") >= 0 Then
                    cx = Split(word(i).ToString, "=")
                    BRmsgid = cx(1)
                End If

                If word(i).IndexOf("statuscode=") >= 0 Then
                    cx = Split(word(i).ToString, "=")
                    BRstatuscode = cx(1)
                End If
            Next
            ' A reply with no statuscode line keeps the caller's preset value, e.g. "xx", and
            ' lands in Case Else as a failure.
            Select Case BRstatuscode.Trim.ToLower
                Case "0", "1", "2", "3", "4" '無錯誤
                Case "v" '無效的電話號碼
                    BRMsg = "無效的手機號碼。"
                    Return False
                Case "6"
                    BRMsg = "門號有錯誤。"
                    Return False
                Case Else '發生錯誤
                    BRMsg = "傳送失敗。"
                    Return False
            End Select

            Return True
        Catch ex As Exception
            BRstatuscode = "xx"
            BRMsg = Err.Description
            Return False
        End Try


    End Function

    Private Sub btnBC_Click(sender As System.Object, e As System.EventArgs) Handles btnBC.Click
        Me.panMail.Visible = False
    End Sub

    ''' <summary>
    ''' Test send to the address in txtTestMail. The template is saved first so the test uses the
    ''' current edits, and bolTest = True makes funSMail send directly and skip the TBBEMAILX log.
    ''' </summary>
    Private Sub btnSMsg_Click(sender As System.Object, e As System.EventArgs) Handles btnSMsg.Click
        Me.lblSend.Visible = True
        Me.lblSend.Refresh()
        If Me.txtTestMail.Text = "" Then
            MsgBox_fw(fw("請輸入要傳送的 E-Mail"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        Else
            If Fun_Days.CheckEmailTXT(Me.txtTestMail.Text.Trim) = False Then
                MsgBox_fw(fw("您的Email格式錯誤"), MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
        End If

        subSaveCard()

        Dim CName As String = ""
        Dim strKind As String = ""
        Dim strendDate As String = ""
        ' With no recipients loaded, the subject uses a blank name, the first card label and the
        ' fixed date 1999/01/01; otherwise the first Cdt row supplies the name and end date.
        If Cdt.Rows.Count = 0 Then
            CName = ""
            strKind = "會員卡"
            strendDate = "1999/01/01"
        Else
            CName = Cdt.Rows(0).Item("Uname")
            strKind = "會員卡"
            strendDate = Cdt.Rows(0).Item("EndDate")
        End If
        Dim strA35 As String = ""
        If funStarSMail(txtTestMail.Text, TextBoxCELL.Text, CName, "", "", strKind, strendDate, strA35, True) = True Then
            MsgBox_fw(fw("Email寄送成功"), MsgBoxStyle.OkOnly, "")
        End If
        Me.lblSend.Visible = False
        Me.lblSend.Refresh()
    End Sub


    ''' <summary>
    ''' Subject = [CName when combo1 is "A"] + txt1 + [store name when combo2 is "A"] + txt2; the
    ''' body is txt3 as typed.
    ''' </summary>
    Private Sub subGetTitBody(ByRef strTit As String, ByRef strBody As String, ByVal CName As String, ByRef combo1 As ComboBox, ByRef combo2 As ComboBox, ByRef txt1 As TextBox, ByRef txt2 As TextBox, ByRef txt3 As TextBox)
        If combo1.SelectedValue = "A" Then
            strTit = CName
        Else
            strTit = ""
        End If
        strTit = strTit & txt1.Text.Trim
        If combo2.SelectedValue = "A" Then
            strTit = strTit & PuStoreName
        Else
            strTit = strTit & ""
        End If
        strTit = strTit & txt2.Text.Trim
        strBody = txt3.Text
    End Sub

    ''' <summary>
    ''' Subject joins, in order: name if ComboT71 = "A", txtT71, store name if ComboT72 = "A",
    ''' txtT72, card label if ComboT73 = "A", txtT73, end date if ComboT74 = "A", txtT74. E.g. name
    ''' N, store S, label L, date D with all four set to "A" gives N + txtT71 + S + txtT72 + L +
    ''' txtT73 + D + txtT74. The body is txtT75.
    ''' </summary>
    Private Sub subGetMemberCardTitBody(ByRef strTit As String, ByRef strBody As String, ByVal CName As String, ByVal cardName As String, ByVal endDate As String)
        If ComboT71.SelectedValue = "A" Then
            strTit = CName
        Else
            strTit = ""
        End If
        strTit = strTit & txtT71.Text.Trim
        If ComboT72.SelectedValue = "A" Then
            strTit = strTit & PuStoreName
        Else
            strTit = strTit & ""
        End If
        strTit = strTit & txtT72.Text.Trim
        If ComboT73.SelectedValue = "A" Then
            strTit = strTit & cardName
        Else
            strTit = strTit & ""
        End If
        strTit = strTit & txtT73.Text.Trim
        If ComboT74.SelectedValue = "A" Then
            strTit = strTit & endDate
        Else
            strTit = strTit & ""
        End If
        strTit = strTit & txtT74.Text.Trim
        strBody = txtT75.Text
    End Sub

    ''' <summary>
    ''' Only tab index 0 builds a subject and body; on any other tab both stay empty when handed to
    ''' funSMail.
    ''' </summary>
    Private Function funStarSMail(ByVal Sendemail As String, ByVal strTel As String, ByVal strCName As String, ByVal CNo As String, ByVal Sno As String, ByVal cardName As String, ByVal endDate As String, ByRef msgx As String, Optional ByRef bolTest As Boolean = False) As Boolean
        Dim strTit As String = ""
        Dim strBody As String = ""
        Dim gStr1 As Integer = TabControl1.SelectedIndex
        Select Case gStr1
            Case 0
                subGetMemberCardTitBody(strTit, strBody, strCName, cardName, endDate)
        End Select
        If funSMail(Sendemail, strTel, strTit, strBody, CNo, Sno, msgx, bolTest) = False Then
            Return False
        End If
        Return True

    End Function


    ''' <summary>
    ''' Sends one email. Sender settings come from PuC211 through getMailSet; in easy-send mode the
    ''' account and password slots of stra are left blank. A bulk send only logs to TBBEMAILX, while
    ''' a test send also mails directly through the form's account or a fixed service account and
    ''' may follow with a text message.
    ''' </summary>
    Private Function funSMail(ByVal Sendemail As String, ByVal strTel As String, ByVal strTit As String, ByVal strBody As String, ByVal CNo As String, ByVal Sno As String, ByRef msgx As String, Optional ByRef bolTest As Boolean = False) As Boolean
        Dim cEmail As String = ""
        Dim strFrom As String = ""
        Dim AppPass As String = ""
        Dim AppUID As String = ""
        Dim bolEzSend As Boolean = False
        getMailSet(PuC211, cEmail, strFrom, AppPass, AppUID, bolEzSend)
        Dim stra As String()
        If bolEzSend Then
            ' stra layout: subject, body, sender account, password, uid, recipient, two blanks,
            ' "N".
            stra = New String() {strTit, strBody, "", "", AppUID, Sendemail, "", "", "N"}
        Else
            stra = New String() {strTit, strBody, cEmail, AppPass, AppUID, Sendemail, "", "", "N"}
        End If
        Dim TXtFile() As String = New String() {""}
        Dim prBodyTxt() As String = New String() {strBody}

        Dim prWord As String() = Nothing
        Select Case TabControl1.SelectedIndex
            Case 0
                ' Tab 0 adds two fixed closing lines, the first prefixed with the store name.
                ReDim prWord(1)
                prWord(0) = PuStoreName & fw("提醒您!")
                prWord(1) = fw("謝謝您!")
        End Select
        Dim prValue() As String = New String() {""}
        Dim sdt As New DataTable
        Dim AA2 As String = ""
        Try
            If funReadySendMail(stra, TXtFile, prBodyTxt, prWord, prValue, sdt, AA2, False, True, False, False, False, bolTest, False) = True Then
                If bolTest = False Then
                    ' The log row written here is what the daily duplicate check in gHelp finds,
                    ' so only a send that reaches this point blocks a resend that day.
                    subAddSandMailR("C", Sendemail, strTit, strBody, CNo, Sno, strfrm)
                    Return True
                Else
                    ' With both an account email and a password, the test mail goes out through
                    ' that account; otherwise it goes through the fixed service account.
                    If Me.txtEmail.Text <> "" And Me.txtUPW.Text <> "" Then
                        If Not UserSendEMail(strTit, prBodyTxt(0), Me.txtEmail.Text.Trim, Me.txtEmail.Text.Trim, Me.txtUPW.Text.Trim,
                                             Me.txtUSN.Text.Trim, Sendemail, "", msgx, False, 0, "", False) Then
                            Err.Description = msgx
                            Err.Raise(1)
                        End If
                    Else
                        If Not UserSendEMail_Loop(strTit, prBodyTxt(0), "service@vendor.example", "service@vendor.example",
                                                  "YOUR_MAIL_PASSWORD", Me.txtUSN.Text.Trim, Sendemail, "", msgx, "", False) Then
                            Err.Description = msgx
                            Err.Raise(1)
                        End If
                    End If

                    ' The subject becomes the text-message body, so the 70-character and symbol
                    ' rules in subCheckMsg apply to the subject; this only happens in the test
                    ' branch.
                    If ckMsg.Checked And strTel <> "" Then
                        Dim cMsg As String = ""
                        subSend(strTel, strTit, cMsg)
                        lkbuy.Text = get_sm_count.ToString
                        If cMsg <> "" Then
                            File.WriteAllText(Application.StartupPath & "\Temp\SM" & ctime4(0, "") & ".txt", cMsg, Encoding.Default)
                        End If
                    End If

                End If

            Else
                ' An error text from funReadySendMail is raised so the Catch below shows it.
                If AA2 <> "" Then
                    Err.Description = AA2
                    Err.Raise(1)
                End If
            End If
        Catch ex As Exception
            Dim ckgmailErr1 As String = "", ckgmailErr2 As String = "", ckgmailErr3 As String = ""
            ' Errors recognised by ck_gmail_err get a tailored message; if the text contains the
            ' SMTP code 5.5.1, the account security settings page is opened as well.
            If ck_gmail_err(Err.Description, ckgmailErr1, ckgmailErr2, ckgmailErr3) Then
                MsgBox_fw(ckgmailErr1 & ckgmailErr2 & ckgmailErr3, MsgBoxStyle.OkOnly, "")
                If InStr_fw(Err.Description, "5.5.1") <> 0 Then
                    GetWeb("https://www.google.com/settings/security/lesssecureapps", False)
                End If
            Else
                MsgBox_fw(fw("無法傳送Email") & strNewLine2 & Err.Description, MsgBoxStyle.OkOnly, "")
            End If
            Return False
        End Try

        Return True


    End Function


    ''' <summary>
    ''' Logs one sent mail in TBBEMAILX. The body is cut to 255 characters, e.g. a 300-character
    ''' body keeps its first 255; C03 is the ctime5 timestamp whose first 10 characters gHelp
    ''' compares with Cdays(), and C12 is the form kind.
    ''' </summary>
    Private Sub subAddSandMailR(ByVal StrKind As String, ByVal strSendMail As String, ByVal strTit As String, ByVal strBody As String, ByVal strCNo As String, ByVal StrSno As String, ByVal strCardKind As String)
        Dim mySql As String = ""
        Dim strD01 As String = ""
        If Len(strBody) > 255 Then strBody = Microsoft.VisualBasic.Left(strBody, 255)
        strD01 = NumberMY(AdoConn1, "TBBEMAILX", "A01", "", True)
        mySql = " Insert into TBBEMAILX (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13) Values("
        mySql = mySql & SqlInsert(strD01, False) & ","
        mySql = mySql & SqlInsert(StrKind, False) & ","
        mySql = mySql & SqlInsert(strSendMail, False) & ","
        mySql = mySql & SqlInsert(ctime5, False) & ","
        mySql = mySql & SqlInsert(strTit, False) & ","
        mySql = mySql & SqlInsert(strBody, False) & ","
        mySql = mySql & SqlInsert(strCNo, False) & ","
        mySql = mySql & SqlInsert(StrSno, False) & ","
        mySql = mySql & SqlInsert("", False) & ","
        mySql = mySql & SqlInsert("", False) & ","
        mySql = mySql & SqlInsert("", False) & ","
        mySql = mySql & SqlInsert("", False) & ","
        mySql = mySql & SqlInsert(strCardKind, False) & ","
        mySql = mySql & SqlInsert("", False) & ")"
        AdoConn1.objCmd.CommandText = mySql
        AdoConn1.objCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Builds the same email|uid|password|name|flag layout SubShowSetData reads and writes it only
    ''' when it differs from PuC211, keeping the cached value in step with the database.
    ''' </summary>
    Private Sub subSaveSet()
        Dim strpuc As String = ""
        strpuc = txtEmail.Text & "|" & txtUID.Text & "|" & txtUPW.Text & "|" & txtUSN.Text & "|" & CStr(ckEzSend.Checked)
        If PuC211 <> strpuc Then
            UpTBA001WH("C211", strpuc, False, "", False)
            PuC211 = strpuc
        End If
    End Sub

    ''' <summary>
    ''' Runs its writes only when txtC215 has changed; C200 becomes "A" only if ckRemail is ticked
    ''' and an account email or password exists, otherwise "B" and the box is unticked.
    ''' </summary>
    Private Sub subSaveC215()
        If PuC215 <> txtC215.Text Then
            UpTBA001WH("C215", txtC215.Text, False, "", False)
            PuC215 = txtC215.Text
            If ckRemail.Checked = True Then
                If Me.txtEmail.Text = "" And txtUPW.Text = "" Then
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

    Private Sub subSaveCard()
        subSaveMemberCardData(PuC245, "C245")
    End Sub

    ''' <summary>
    ''' Builds the card template that ShowCardData reads. Its last field is PB.Name, and subSavePic
    ''' stores the image under Image\&lt;PB.Name&gt;, so on reload field 8 finds the file by that
    ''' name.
    ''' </summary>
    Private Sub subSaveCardData(ByRef StrPucRef As String, ByRef ck As CheckBox, ByRef rb1 As RadioButton, ByRef rb4 As RadioButton, ByRef t1 As TextBox, ByRef t2 As TextBox, ByRef t3 As TextBox, ByRef combo1 As ComboBox, ByRef combo2 As ComboBox, ByRef PB As PictureBox, ByVal strWHN As String)
        Dim strpuc As String = ""
        strpuc = ck.Checked & "|"
        If rb1.Checked = True Then
            strpuc = strpuc & "1|"
        ElseIf rb4.Checked Then
            strpuc = strpuc & "4|"
        End If
        strpuc = strpuc & combo1.SelectedValue & "|"
        strpuc = strpuc & t1.Text & "|"
        strpuc = strpuc & combo2.SelectedValue & "|"
        strpuc = strpuc & t2.Text & "|"
        strpuc = strpuc & t3.Text & "|"
        strpuc = strpuc & ckMsg.Checked & "|"
        strpuc = strpuc & PB.Name

        ' The image is saved before the settings string, so the name written next already points
        ' to the stored file.
        subSavePic(PB, PB.Name)

        If StrPucRef <> strpuc Then
            UpTBA001WH(strWHN, strpuc, False, "", False)
            StrPucRef = strpuc
        End If

    End Sub

    ''' <summary>
    ''' Fifteen fields, each followed by "|", in the order ShowVipCardData reads them; the database
    ''' is written only when the string changed.
    ''' </summary>
    Private Sub subSaveMemberCardData(ByRef StrPucRef As String, ByVal strWHN As String)
        Dim strpuc As String = ""
        strpuc = ckAuto71.Checked & "|"
        strpuc = strpuc & ckAuto72.Checked & "|"
        strpuc = strpuc & txtD71.Text.Trim & "|"
        strpuc = strpuc & ckAuto73.Checked & "|"
        strpuc = strpuc & txtD72.Text.Trim & "|"
        strpuc = strpuc & ComboT71.SelectedValue & "|"
        strpuc = strpuc & txtT71.Text & "|"
        strpuc = strpuc & ComboT72.SelectedValue & "|"
        strpuc = strpuc & txtT72.Text & "|"
        strpuc = strpuc & ComboT73.SelectedValue & "|"
        strpuc = strpuc & txtT73.Text & "|"
        strpuc = strpuc & ComboT74.SelectedValue & "|"
        strpuc = strpuc & txtT74.Text & "|"
        strpuc = strpuc & txtT75.Text & "|"
        strpuc = strpuc & ckMsg.Checked & "|"

        If StrPucRef <> strpuc Then
            UpTBA001WH(strWHN, strpuc, False, "", False)
            StrPucRef = strpuc
        End If

    End Sub

    ''' <summary>
    ''' Syncs the stored image Image\&lt;strImg&gt; with this box's slot. When the slot holds a
    ''' different existing file (fun_ImgCh False), it is compressed to &lt;path&gt;Temp, uploaded
    ''' too under MSSQL, copied over the stored file and the temp deleted. An empty slot deletes the
    ''' stored file.
    ''' </summary>
    Private Sub subSavePic(ByRef pb As PictureBox, ByVal strImg As String)
        Dim strPath As String = Apppath & "\Image\" & strImg
        Dim strsSave As String = prtxtPhoto(Mid(pb.Name, 3, 1))
        If strsSave <> "" Then
            If My.Computer.FileSystem.FileExists(strsSave) Then
                If fun_ImgCh(strsSave, strPath) = False Then
                    If fun_ImageZip(strsSave, strPath & "Temp", True) Then
                        Select Case PubDBType
                            Case "MSSQL"
                                fun_fileUp("A", strImg, strPath & "Temp", strPath) '將檔案內容寫入資料庫
                        End Select
                        My.Computer.FileSystem.CopyFile(strPath & "Temp", strPath, True)
                        My.Computer.FileSystem.DeleteFile(strPath & "Temp")
                    End If
                End If
            End If
        Else
            If My.Computer.FileSystem.FileExists(strPath) Then
                My.Computer.FileSystem.DeleteFile(strPath)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves the sender account, the C215 text with its reply flag, and the card template in that
    ''' order, then confirms.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click
        subSaveSet()
        subSaveC215()
        subSaveCard()
        MsgBox_fw(fw("設定成功"), MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' Text-message rules: no '&amp;', no apostrophe, not blank, and at most 70 characters as
    ''' counted by Len, so 71 characters raises.
    ''' </summary>
    Private Sub subCheckMsg(ByVal strMsg As String)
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
            SHOW_CELL(True)
        Else
            SHOW_CELL(False)
        End If
    End Sub

    ''' <summary>
    ''' Starts the external purchase helper with the account name on its command line, unless a
    ''' process of that name is already running; without an account the login form opens instead.
    ''' </summary>
    Private Sub lkbuy_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkbuy.LinkClicked
        If Process.GetProcessesByName("GardeBex").Length >= 1 Then
            MsgBox_fw(fw("已啟動。"), MsgBoxStyle.OkOnly, "") : Exit Sub
        End If
        If PubMSCompUser.Trim = "" Then
            MsgBox_fw(fw("尚無帳號，請登入帳號，即可購買。"), MsgBoxStyle.OkOnly, "") : frmMainAsUp.ShowDialog() : Exit Sub
        End If
        Shell("GardeBex " & EZ簡訊購買 & "/*/" & PubMSCompUser & "/*/END", AppWinStyle.NormalNoFocus)

    End Sub

    Private Sub frmSMailCard_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The user id always mirrors the email text, so the UID saved in PuC211 equals the email.
    ''' </summary>
    Private Sub txtEmail_TextChanged(sender As Object, e As EventArgs) Handles txtEmail.TextChanged
        txtUID.Text = txtEmail.Text
    End Sub

    ''' <summary>
    ''' Puts the file chosen in the dialog into the text box that raised the event.
    ''' </summary>
    Private Sub txtFile1_DoubleClick(sender As Object, e As EventArgs)
        Dim strfilter As String = ""
        strfilter = fw("所有檔案 (*.*)|*.*")
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        OpenFileDialog1.Filter = strfilter
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            CType(sender, TextBox).Text = OpenFileDialog1.FileName
            CType(sender, TextBox).Refresh()
        End If
    End Sub

    ''' <summary>
    ''' C215 is saved whenever the pointer leaves the box, through the same change check as the save
    ''' button.
    ''' </summary>
    Private Sub txtC215_MouseLeave(sender As Object, e As EventArgs) Handles txtC215.MouseLeave
        subSaveC215()
    End Sub

    ''' <summary>
    ''' Both branches reset TextBoxCELL to the store phone, so hiding the box also drops any number
    ''' typed in it.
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

    ''' <summary>
    ''' Leaving a blank password does not save, so clearing the field alone keeps the old stored
    ''' value until another save runs.
    ''' </summary>
    Private Sub txtUPW_Leave(sender As Object, e As EventArgs) Handles txtUPW.Leave
        If txtUPW.Text.Trim = "" Then Exit Sub
        subSaveSet()
    End Sub

    Private Sub txtUSN_Leave(sender As Object, e As EventArgs) Handles txtUSN.Leave
        If txtUSN.Text.Trim = "" Then Exit Sub
        subSaveSet()
    End Sub

    ''' <summary>
    ''' Reply permission is refused while no account email and password are set.
    ''' </summary>
    Private Sub ckRemail_CheckedChanged(sender As Object, e As EventArgs) Handles ckRemail.CheckedChanged
        If ckRemail.Checked = True Then
            If Me.txtEmail.Text = "" And txtUPW.Text = "" Then
                MsgBox_fw(fw("請先填寫gmail寄件者，才可允許用戶回覆"), MsgBoxStyle.OkOnly, "")
                ckRemail.Checked = False
            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp("14-06", "", "")
    End Sub

    ''' <summary>
    ''' Easy send hides the account fields and clears the password, and the save right after stores
    ''' that empty password in PuC211.
    ''' </summary>
    Private Sub ckEzSend_CheckedChanged(sender As Object, e As EventArgs) Handles ckEzSend.CheckedChanged
        If ckEzSend.Checked Then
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
        subSaveSet()
    End Sub

    ''' <summary>
    ''' Shows today's lunar date as a sexagenary year name with month and day from
    ''' TaiwanLunisolarCalendar.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)

        Dim tc As New System.Globalization.TaiwanLunisolarCalendar()
        Dim gann As String = fw("甲乙丙丁戊己庚辛壬癸")
        Dim gzhi As String = fw("子丑寅卯辰巳午未申酉戌亥")
        Dim gy As Integer = tc.GetSexagenaryYear(Now)
        ' GetCelestialStem returns 1..10 and GetTerrestrialBranch 1..12, so 1 is subtracted to
        ' index the character strings.
        Dim n As Integer = tc.GetCelestialStem(gy) - 1
        Dim z As Integer = tc.GetTerrestrialBranch(gy) - 1
        Dim m As Integer = tc.GetMonth(Now)
        Dim leapm As Integer = tc.GetLeapMonth(tc.GetYear(Now))
        ' GetMonth counts a leap month as an extra month: with GetLeapMonth = 5 the leap month
        ' itself (m = 5) shows as 4, and m = 6 shows as 5.
        If leapm > 0 AndAlso m >= leapm Then
            m -= 1
        End If
        Dim d As Integer = tc.GetDayOfMonth(Now)
        MsgBox_fw(String.Format("農曆:{0}年{1}月{2}日", gann(n) & gzhi(z), m, d), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub PB4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetCard4(sender)
    End Sub

    ''' <summary>
    ''' Lets the user pick an image file, shows it and records its path in the box's slot;
    ''' subSavePic stores it on the next save. Any failure clears both the slot and the picture.
    ''' </summary>
    Private Sub SetCard4(ByRef PictureBox1 As PictureBox)
        Try
            ofd = New OpenFileDialog
            Dim MyFilter As String
            MyFilter = "Image Files(*.bmp *.gif *.jpg *.png)|*.bmp;*.gif;*.jpg;*.png"
            ofd.Filter = MyFilter
            ofd.Multiselect = False
            If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If My.Computer.FileSystem.FileExists(ofd.FileName) Then
                    PictureBox1.Image = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(ofd.FileName)))
                    prtxtPhoto(Mid(PictureBox1.Name, 3, 1)) = ofd.FileName
                Else
                    Err.Description = "錯誤!!檔案存取不存在!!"
                    Err.Raise(1)
                End If
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err(), "", False)
            prtxtPhoto(Mid(PictureBox1.Name, 3, 1)) = ""
            PictureBox1.Image = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Clicking the picture hides it.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.PictureBox1.Visible = False
    End Sub

    Private Sub txtEmail_Leave(sender As Object, e As EventArgs) Handles txtEmail.Leave
        If Me.txtEmail.Text.Trim = "" Then Exit Sub
        subSaveSet()
    End Sub

    ''' <summary>
    ''' Opens a help image in the browser.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        GetWeb("https://www.vendor.example/images/allow.png", False)
    End Sub

    ''' <summary>
    ''' Opens the account security settings page that the 5.5.1 handling in funSMail also opens.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        GetWeb("https://www.google.com/settings/security/lesssecureapps", False)
    End Sub
End Class
