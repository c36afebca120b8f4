' Runs the main form's periodic housekeeping from one timer tick and handles the form's exit
' button and the clicks on its two pop-up notifiers. On each tick, Timer1_Tick checks a set of
' deadlines and counters held in form and module fields and starts background workers when they
' are due. It also flashes toolbar buttons, plays chimes, builds reservation reminders from two
' database queries, and starts or stops helper processes depending on the database type. The
' notifier click handlers use the same shared state: clicking the message notifier clears bolQMsg,
' which stops the tick's question flashing and chime. Timer1 is switched off at the start of each
' tick and back on in Finally, so a tick that shows a dialog or runs long is not entered again.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports EZTDLL
Imports System.Drawing.Drawing2D
Imports System.Management
Imports EZInvoice
Imports AxWMPLib


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each step reads and moves forward its own deadline or counter, so the order of the blocks
    ''' matters only for the shared puAutoMsg and strexc values.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '現在日期時間
        Dim nowday As String
        Dim strexc As String
        ' Turned off so no further tick runs while this one is still working, for example while a
        ' message box pumps messages. The Finally block always turns it back on.
        Timer1.Enabled = False
        Try


            ' The counter counts ticks. From 0 it climbs to 3600, and the next tick enables Timer6
            ' and resets it, so Timer6 is started once every 3601 ticks.
            If IntTimer6 >= 3600 Then
                Timer6.Enabled = True
                IntTimer6 = 0
            Else
                IntTimer6 += 1
            End If

            ' Minute-precision invariant text, so CDate can parse it back. The difference is in
            ' minutes, so 1440 means a full day has passed since pri_strstart (for example, 08:15
            ' on one day to 08:15 the next).
            nowday = Now.ToString("yyyy/MM/dd HH:mm", System.Globalization.CultureInfo.InvariantCulture)

            If DateDiff(DateInterval.Minute, CDate(pri_strstart), CDate(nowday), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) >= 1440 Then
                '刷天數
                If Not Me.BackgroundWorker3.IsBusy Then
                    Me.BackgroundWorker3.RunWorkerAsync()
                End If

                ' The stamp is reset even when the worker was busy and not started, so a skipped
                ' run waits a full day for its next chance.
                pri_strstart = Now.ToString("yyyy/MM/dd HH:mm", System.Globalization.CultureInfo.InvariantCulture)

            End If


            ' The four-hour deadline is pushed forward before the work runs, so a failure inside
            ' does not make every following tick retry.
            If Now.CompareTo(pri_timemyEditDataEND) > 0 Then
                pri_timemyEditDataEND = Now.AddHours(4)


                ' The expiry cleanup runs synchronously on the UI thread before the background
                ' worker is considered.
                Call Fun_Appdef.fun_卡到期自動清除(AdoConn1)

                If Not Me.BackgroundWorker_editdata.IsBusy Then
                    Me.BackgroundWorker_editdata.RunWorkerAsync()

                End If

            End If

            If Fun_Days.Pub_le_MSSER_shopee_Auto = True Then
                If Now.CompareTo(Fun_Days.pub_AutoCardExcelEND) > 0 Then
                    ' The deadline defaults to 24 hours. If the configured interval read through
                    ' ini_rw is at least 10, it is replaced by that many minutes and the worker
                    ' starts. For example, "30" gives a rerun in 30 minutes, while "5" keeps the
                    ' 24-hour deadline and starts nothing.
                    Fun_Days.pub_AutoCardExcelEND = Now.AddHours(24)

                    Dim get_I4 As String = ""
                    ini_rw(Fun_Days.pub_刷卡轉出定義, Fun_Days.pub_刷卡轉出_時間, get_I4, False, True)
                    If CDBL_X(get_I4) >= 10 Then
                        Fun_Days.pub_AutoCardExcelEND = Now.AddMinutes(CINT_X(get_I4))
                        If Not Me.BackgroundWorkerCardIn.IsBusy Then
                            Me.BackgroundWorkerCardIn.RunWorkerAsync()
                        End If
                    End If
                End If
            End If

            If Now.CompareTo(pri_BackupAccdbDate) > 0 Then
                ' The daily deadline moves forward whatever the database type, but the backup
                ' worker is started only for ACCESS.
                pri_BackupAccdbDate = Now.AddHours(24)
                'check is access or sqlserver
                If PubDBType = "ACCESS" Then
                    If Not Me.BackgroundWorker2.IsBusy Then
                        Me.BackgroundWorker2.RunWorkerAsync()

                    End If

                End If


            End If


            'INV管理開始內碼上傳紀錄
            If pri_strstart_invUp.Trim = "" Then

                ' An empty stamp means this is the first pass, so the invoice ID refresh, upload
                ' worker and message run at once. After that they repeat when 1440 minutes have
                ' passed since the stamp.
                pri_strstart_invUp = Now.ToString("yyyy/MM/dd HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                Call Fun_Appdef.pub_inv_ID()
                If Not Me.BackgroundWorker4.IsBusy Then
                    Me.BackgroundWorker4.RunWorkerAsync()

                End If

                Call invMessage()
            Else

                nowday = Now.ToString("yyyy/MM/dd HH:mm", System.Globalization.CultureInfo.InvariantCulture)

                If DateDiff(DateInterval.Minute, CDate(pri_strstart_invUp), CDate(nowday), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) >= 1440 Then
                    Call Fun_Appdef.pub_inv_ID()

                    If Not Me.BackgroundWorker4.IsBusy Then
                        Me.BackgroundWorker4.RunWorkerAsync()
                    End If
                    pri_strstart_invUp = Now.ToString("yyyy/MM/dd HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                    Call invMessage()
                End If
            End If
            ' Two-line clock label: month/day above, hours:minutes below.
            ToolStripLabel1.Text = Now.ToString("MM/dd", System.Globalization.CultureInfo.InvariantCulture) & strNewLine & Format(TimeOfDay, "HH:mm")
            ' The button's Tag holds the flash phase and flips every tick between dark grey and
            ' transparent. Once IntShowMsg passes 20 the flashing stops with Tag "1" and a dimmed
            ' text colour.
            If leShowMsg Then
                IntShowMsg += 1
                If ToolStripButton5.Tag = "1" Then
                    ToolStripButton5.Tag = "0"
                    ToolStripButton5.BackColor = Color.DarkGray
                Else
                    ToolStripButton5.Tag = "1"
                    ToolStripButton5.BackColor = Color.Transparent
                End If
                If IntShowMsg > 20 Then
                    leShowMsg = False
                    ToolStripButton5.Tag = "1"
                    ToolStripButton5.ForeColor = Color.FromArgb(210, 210, 210)
                End If
            End If

            ' While bolQMsg is set, the button alternates between two captions on every tick with
            ' no count limit. It stops only when bolQMsg is cleared, as Msg_TextClick does.
            If bolQMsg Then


                If ToolStripButton6.Tag = "1" Then
                    ToolStripButton6.Tag = "0"
                    ToolStripButton6.BackColor = Color.DarkGray

                    ToolStripButton6.Text = fw("問題")
                Else
                    ToolStripButton6.Tag = "1"
                    ToolStripButton6.BackColor = Color.Transparent
                    ToolStripButton6.Text = fw("已回")
                End If

            Else
                ToolStripButton6.Tag = "1"
                ToolStripButton6.BackColor = Color.Transparent
                ToolStripButton6.Text = fw("諮詢")
            End If

            ' ToolData.Tag is the phase flag for btnPay's colour. The flashing ends after
            ' IntPayMsg exceeds 21 and leaves the button transparent.
            If bolPay Then
                IntPayMsg += 1
                If ToolData.Tag = "1" Then
                    ToolData.Tag = "0"
                    btnPay.BackColor = Color.Transparent
                Else
                    ToolData.Tag = "1"
                    btnPay.BackColor = Color.LemonChiffon
                End If
                If IntPayMsg > 21 Then
                    bolPay = False
                    ToolData.Tag = "1"
                    btnPay.BackColor = Color.Transparent
                End If
            End If

            ' This runs on every tick while bolQMsg is true. So the INI options are re-read, the
            ' chime may play and show_leftmsg is called once per tick until the flag is cleared.
            If bolQMsg Then
                '音效
                Try
                    puAutoAudio = FunPOut(Ini_Key_get(Apppath & "\" & puMyININame, "OPTION", "901"))
                    puAutoMsg = FunPOut(Ini_Key_get(Apppath & "\" & puMyININame, "OPTION", "902"))


                Catch ex As Exception
                    ' If the INI read fails, the defaults are no sound and puAutoMsg "1". "1"
                    ' falls into the Case Else branch below, which gives the 900-tick reminder
                    ' interval.
                    puAutoAudio = "0"
                    puAutoMsg = "1"
                End Try
                If puAutoAudio = "1" Then
                    Try

                        My.Computer.Audio.Play("CHIMES.WAV", AudioPlayMode.Background)
                    Catch ex As Exception
                    End Try
                End If

                Call show_leftmsg(False, strQMsg, "DorroVia Msg")

            End If

            ' Reminders run only when the interval counter below has set leMsgLoad. Finally clears
            ' it again, so each interval produces at most one query pass.
            If leMsgLoad And PuC162 = "B" Then
                Dim myTable As New DataTable
                Dim strtime1 As String
                Dim strtime2 As String


                Dim nowymdhm As String
                Dim nexttime As String
                Dim nexttime2 As String

                ' Two windows are built: the current hour (HH:00 to HH:59) and the next hour. For
                ' example, at 14:20 the first query covers 14:21–14:59 because of the A01 > now
                ' test, and the second covers 15:00–15:59. The comparisons are text comparisons,
                ' so they match only A01 values stored in this same yyyy/MM/dd HH:mm form.
                strtime1 = FormatDay(Now, "yyyy/MM/dd HH:00")
                strtime2 = FormatDay(Now, "yyyy/MM/dd HH:59")

                nowymdhm = FormatDay(Now, "yyyy/MM/dd HH:mm")
                nexttime = FormatDay(DateAdd(DateInterval.Hour, 1, Now), "yyyy/MM/dd HH:00")
                nexttime2 = FormatDay(DateAdd(DateInterval.Hour, 1, Now), "yyyy/MM/dd HH:59")
                Try
                    Dim zstr As String = ""
                    Dim strMsg1 As String
                    Dim strMsg2 As String
                    '檢查是否有倉管人員
                    Dim leckhMWh As Boolean
                    ' When ck_tba007wh reports true for PuWarehouse, the queries add a join on
                    ' TBA007WH that limits the rows to that warehouse. Apostrophes in the
                    ' warehouse value are doubled for the SQL literal.
                    leckhMWh = ck_tba007wh(PuWarehouse)
                    If leckhMWh Then
                        strexc = " select distinct right(a.A01,5) as time1,b.C02+' '+rtrim(a.C01) as C02 from (TBB149 a inner join TBA007 b on a.A02=b.A01 ) "
                        strexc = strexc & " inner join TBA007WH c on a.A02=c.A02"
                        strexc = strexc & " where b.C22='' and a.C02 not in ('A','B') "
                        strexc = strexc & " and a.A01 > " & SqlInsert(nowymdhm, False)
                        strexc = strexc & " and a.A01 between " & SqlInsert(strtime1, False) & " and " & SqlInsert(strtime2, False)
                        strexc = strexc & " and c.A01 ='" & Replace(PuWarehouse, "'", "''") & "'"
                    Else
                        strexc = " select distinct right(a.A01,5) as time1,b.C02+' '+rtrim(a.C01) as C02 from TBB149 a "
                        strexc = strexc & " inner join TBA007 b on a.A02=b.A01 "
                        strexc = strexc & " where b.C22='' and a.C02 not in ('A','B') "
                        strexc = strexc & " and a.A01 > " & SqlInsert(nowymdhm, False)
                        strexc = strexc & " and a.A01 between " & SqlInsert(strtime1, False) & " and " & SqlInsert(strtime2, False) & ""
                    End If

                    AdoConn1.objCmd.CommandText = strexc
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    AdoConn1.objAdapt.Fill(myTable)
                    For i As Integer = 0 To myTable.Rows.Count - 1
                        ' Each row becomes "time name" followed by "、". The trailing separator is
                        ' then cut off, so two rows give "14:30 A、14:45 B".
                        zstr = zstr & myTable.Rows(i)("time1") & " " & myTable.Rows(i)("C02") & "、"
                    Next
                    If myTable.Rows.Count > 0 Then
                        zstr = Strings.Left(zstr, Len(zstr) - 1)
                    End If
                    If zstr.Trim <> "" Then
                        ' The current-hour text ends with a line break so the next-hour list
                        ' starts on its own line in the combined message.
                        zstr = zstr & "，有預約客。" & strNewLine
                    End If
                    strMsg1 = zstr

                    zstr = ""
                    ' The same DataTable is emptied and reused for the next-hour query.
                    myTable.Clear()
                    If leckhMWh Then
                        strexc = " select distinct right(a.A01,5) as time1,b.C02+' '+rtrim(a.C01) as C02 from( TBB149 a inner join TBA007 b on a.A02=b.A01 ) "
                        strexc = strexc & " inner join TBA007WH c on a.A02=c.A02"
                        strexc = strexc & " where b.C22='' and a.C02 not in ('A','B') "
                        strexc = strexc & " and a.A01 > " & SqlInsert(nowymdhm, False)
                        strexc = strexc & " and a.A01 between " & SqlInsert(nexttime, False) & " and " & SqlInsert(nexttime2, False)
                        strexc = strexc & " and c.A01 ='" & Replace(PuWarehouse, "'", "''") & "'"
                    Else
                        strexc = " select distinct right(a.A01,5) as time1,b.C02+' '+rtrim(a.C01) as C02 from TBB149 a inner join TBA007 b on a.A02=b.A01 "
                        strexc = strexc & " where b.C22='' and a.C02 not in ('A','B') "
                        strexc = strexc & " and a.A01 > " & SqlInsert(nowymdhm, False)
                        strexc = strexc & " and a.A01 between " & SqlInsert(nexttime, False) & " and " & SqlInsert(nexttime2, False) & ""
                    End If

                    AdoConn1.objCmd.CommandText = strexc
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    AdoConn1.objAdapt.Fill(myTable)
                    For i As Integer = 0 To myTable.Rows.Count - 1
                        zstr = zstr & myTable.Rows(i)("time1") & " " & myTable.Rows(i)("C02") & "、"
                    Next
                    If myTable.Rows.Count > 0 Then
                        zstr = Strings.Left(zstr, Len(zstr) - 1)

                    End If
                    If zstr.Trim <> "" Then
                        zstr = zstr & "，有預約客。"

                    End If
                    ' The combined message holds the current-hour list first, then the next-hour
                    ' list. If both are empty, no notifier appears.
                    strMsg2 = strMsg1 & zstr

                    myTable.Clear()


                    If Trim(strMsg2) <> "" Then
                        Try
                            puAutoAudio = FunPOut(Ini_Key_get(Apppath & "\" & puMyININame, "OPTION", "901"))
                            puAutoMsg = FunPOut(Ini_Key_get(Apppath & "\" & puMyININame, "OPTION", "902"))


                        Catch ex As Exception
                            puAutoAudio = "0"
                            puAutoMsg = "1"
                        End Try
                        If puAutoAudio = "1" Then
                            Try
                                My.Computer.Audio.Play("CHIMES.WAV", AudioPlayMode.Background)
                            Catch ex As Exception
                            End Try
                        End If

                        With taskbarNotifier1

                            .CloseButtonClickEnabled = True
                            .TitleClickEnabled = False
                            ' Text clicks are enabled so Notifier_TextClick can open the
                            ' reservation form from this pop-up.
                            .TextClickEnabled = True
                            .DrawTextFocusRect = True
                            .KeepVisibleOnMouseOver = True
                            .ReShowOnMouseOver = False


                            .Show("預約通知", strMsg2, Int32.Parse(500), Int32.Parse(15000), Int32.Parse(500))
                        End With
                    End If
                Catch ex As Exception

                Finally
                    ' Errors from the queries or the notifier are swallowed, but the flag is still
                    ' cleared, so a failing query is retried only at the next interval.
                    leMsgLoad = False
                End Try

            End If
            ' puAutoMsg chooses how many ticks pass between reminder passes: "2" gives 600, "3"
            ' gives 300, "4" gives 60, and anything else gives 900. With "4", leMsgLoad is set on
            ' every 60th tick. puAutoMsg is refreshed only where the INI is read above, so
            ' otherwise it keeps its last value.
            intMsgTimes += 1
            Select Case puAutoMsg
                Case "2"
                    If intMsgTimes >= 600 Then
                        intMsgTimes = 0
                        leMsgLoad = True
                    End If
                Case "3"
                    If intMsgTimes >= 300 Then
                        intMsgTimes = 0
                        leMsgLoad = True
                    End If
                Case "4"
                    If intMsgTimes >= 60 Then
                        intMsgTimes = 0
                        leMsgLoad = True
                    End If

                Case Else
                    If intMsgTimes >= 900 Then
                        intMsgTimes = 0
                        leMsgLoad = True
                    End If

            End Select
            Select Case PubDBType
                Case "MSSQL"

                    ' A zero counter means a check is due. Any non-zero value counts up to 7200
                    ' and wraps to 0, so the process check runs once every 7200 ticks.
                    If intDownImageTimes <> 0 Then
                        intDownImageTimes += 1
                        If intDownImageTimes >= 7200 Then
                            intDownImageTimes = 0
                        End If

                    ElseIf System.Diagnostics.Process.GetProcessesByName("EZGetImage").Length >= 1 Then
                        ' When the helper process is already running, the cardhome table is
                        ' queried for this account, system ID and both identifiers. The process is
                        ' killed when a matching row comes back whose account field is blank.
                        Dim cmd1 As ClassMSDB = Nothing
                        Dim pRs1 As New DataTable
                        Dim tmpException As String = ""
                        Try


                            strexc = " select 企業帳號 from cardhome.dbo.EZ授權電腦 "
                            strexc = strexc & " where 最後下載日<開始下載日"
                            strexc = strexc & " and 企業帳號={0} and 系統ID={1} and 有效='Y'"
                            strexc = strexc & " and 識別一={2} and 識別二={3}"
                            strexc = String.Format(strexc, SqlInsert(PubMSCompUser, False), SqlInsert(PubMS_SysKEY, False), SqlInsert(PubMS_SerNumber, False), SqlInsert(PubMS_ProId, False))

                            If AccToServerTB(cmd1, strexc, pRs1, tmpException) Then
                                If pRs1.Rows.Count > 0 AndAlso Trim(pRs1.Rows(0)("企業帳號")) = "" Then

                                    Kill_process("EZGetImage")
                                End If
                            End If

                            ' The counter is set only if the block got this far without an
                            ' exception. After an exception it stays 0, so the check runs again on
                            ' the next tick.
                            intDownImageTimes = 1

                        Catch ex As Exception

                        End Try

                    Else
                        Dim cki1 As Boolean = False

                        ' The counter is set before the launch attempts, so a failed start waits
                        ' the full 7200-tick cycle before trying again.
                        intDownImageTimes = 1
                        Try
                            call_process(Apppath & "\EZGetImage.exe")
                        Catch ex As Exception
                            Try
                                ' Fallback order: call_process first, then Shell with the quoted
                                ' full path, then Shell with the bare program name. Each one is
                                ' tried only if the one before it threw.
                                Shell("""" & Apppath & "\EZGetImage.exe" & """", AppWinStyle.NormalNoFocus)
                                cki1 = True
                            Catch ex2 As Exception
                                cki1 = False

                            End Try

                            If Not cki1 Then
                                Try

                                    Shell("EZGetImage ", AppWinStyle.NormalNoFocus)

                                    cki1 = True
                                Catch ex2 As Exception
                                    cki1 = False

                                End Try
                            End If

                        End Try

                    End If


                Case "ACCESS"


                    ' For Access, the option program is considered only when it is not already
                    ' running, test mode is off, data exists, the connection string names that
                    ' database file, and leEZTooLOption is still set.
                    If System.Diagnostics.Process.GetProcessesByName("DorroViaOption").Length < 1 Then

                        If Pub_TestMode = False Then

                            If Pub_access_havedata = True Then
                                If InStr_fw(AdoConn1.Cn.ConnectionString, "hieasy.mdf") <> 0 Then

                                    If leEZTooLOption Then
                                        '如果有就跳-充錢
                                        If CDBL_X(AdoConn1.GetData(AdoConn1, "select count(*) from TBB009 ", False)) > 0 Then
                                            ' The launch happens when TBB009 has rows and either
                                            ' the pay-user check has not completed, or both
                                            ' pay-user flags are false.
                                            If MLogin.Pub_PayUser_Already = False Or _
                                             (MLogin.Pub_PayUser = False And MLogin.Pub_PayUser_mode = False) Then
                                                Try
                                                    prvfunLoadExe("DorroViaOption", PubMyID & "/END")
                                                Catch ex As Exception

                                                End Try
                                            End If
                                        End If
                                        ' The flag is cleared after the first full check, whatever
                                        ' its result, so this launch is attempted at most once
                                        ' until something sets the flag again.
                                        leEZTooLOption = False
                                    End If

                                End If

                            End If

                        End If

                    End If

                Case Else

            End Select

        Catch ex As Exception
        Finally
            ' Turning the timer back on in Finally keeps the ticks going even after an exception
            ' in any block above.
            Timer1.Enabled = True

            If PuC764 = "A" Then


                ' With PuC764 "A" and only this form open, focus goes back to TxtBackDay. This
                ' happens every second tick on which the box does not already have focus.
                If Application.OpenForms.Count <= 1 Then
                    If TxtBackDay.Focused = False Then
                        IntTimer6X += 1
                        If IntTimer6X >= 2 Then
                            IntTimer6X = 0

                            TxtBackDay.Focus()
                        End If
                    End If
                End If
            End If

        End Try
    End Sub

    Private Sub ToolHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' If the convenience-store waybill printing worker is still busy, the user must confirm a
    ''' forced close, and any answer but Yes leaves the form open.
    ''' </summary>
    Private Sub TooLExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TooLExit.Click

        If Me.BackgrWorkprn.IsBusy Then
            If MsgBox_fw("便利商店貨運單,正在列印中,建議等待 " & vbCrLf2 & "請問是否【強制關閉】系統?", MsgBoxStyle.YesNo, "") <> MsgBoxResult.Yes Then
                Exit Sub

            End If
        End If

        Me.Close()

    End Sub

    Private Sub Notifier_CloseButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles taskbarNotifier1.CloseButtonClick

    End Sub

    Private Sub Notifier_TitleClick(ByVal sender As Object, ByVal e As EventArgs) Handles taskbarNotifier1.TitleClick

    End Sub

    ''' <summary>
    ''' Clicking the reminder text opens one reservation form owned by this form. While objReserve
    ''' is set, further clicks only show a message saying it is already open.
    ''' </summary>
    Private Sub Notifier_TextClick(ByVal sender As Object, ByVal e As EventArgs) Handles taskbarNotifier1.TextClick
        Dim notifier As TaskBarNotifier = DirectCast(sender, TaskBarNotifier)

        If notifier.Equals(taskbarNotifier1) Then
            If objReserve Is Nothing Then


                objReserve = New frmReserve
                objReserve.Owner = Me
                objReserve.Show()
            Else
                MsgBox_fw("預約已開啟。", MsgBoxStyle.OkOnly, "")
            End If

        End If

    End Sub


    ''' <summary>
    ''' The action depends on the pop-up text. A message-count notice clears bolQMsg, which ends the
    ''' tick's flashing and chimes. It then marks answered messages read for this system ID and
    ''' opens the conversation form modally. A promotion notice opens a web page instead.
    ''' </summary>
    Private Sub Msg_TextClick(ByVal sender As Object, ByVal e As EventArgs) Handles taskbarMsg1.TextClick


        Dim notifier As TaskBarMsg = DirectCast(sender, TaskBarMsg)

        If notifier.Equals(taskbarMsg1) Then
            Dim strExc As String
            Dim ki As Boolean
            Dim cmd As ClassMSDB = Nothing
            Dim tmpException As String = ""

            If InStr_fw(taskbarMsg1.ContentText, "則留言") <> 0 Then
                bolQMsg = False

                strExc = " Update cardhome.dbo.留言版  Set 已讀='Y'"
                strExc = strExc & " where 回應='Y'"
                strExc = strExc & " and 系統ID ='" & Replace(PubMyID, "'", "''") & "'"
                ' Both branches make the same AccToServerEXEC call. Its result in ki is not
                ' checked, so the dialog opens even if the update fails.
                If PubDBType = "MSSQL" Then
                    ki = Fun_Days.AccToServerEXEC(cmd, strExc, tmpException)
                Else
                    ki = Fun_Days.AccToServerEXEC(cmd, strExc, tmpException)
                End If

                objConver = New frmConver2
                objConver.Owner = Me

                DIMSUB(objConver)
                objConver.ButtonS1.Checked = True
                objConver.ShowDialog()

                ' Focus returns to TxtBackDay after the modal dialog closes.
                TxtBackDay.Focus()

            ElseIf InStr_fw(taskbarMsg1.ContentText, "促銷") <> 0 Then
                Dim data66 As String = ""

                ' The busid query parameter is appended only when a company account is set.
                ' Otherwise the page opens without it.
                If PubMSCompUser <> "" Then
                    data66 = "" & "&busid=" & PubMSCompUser & ""
                End If
                GetWeb("https://www.vendor-shop.example/products.aspx?cid=XYZ005" & data66, False)

            End If


        End If
    End Sub

End Class
