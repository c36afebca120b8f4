Imports System.IO
Imports EZTDLL
Imports EZTSlogic.ClassSTRING
Imports DorroVia.Fun_WebG
Imports DorroVia.Fun_frmAuto
Imports DorroVia.fun_Module1
Imports DorroVia.Fun_GoogleDrive
Imports DorroVia.Fun_App
Imports DorroVia.Fun_Days
Imports System.Text
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the warning text in strMsgXX in two passes: first folder existence, then free space.
    ''' It does work only when Pu_BK_C06 is "Y"; otherwise strMsgXX ends up empty. Blank paths are
    ''' skipped in both passes.
    ''' </summary>
    Private Sub BKCk()
        ' Collects one line per problem path. It is cleared and reused for the free-space pass, so
        ' the two warning blocks never mix.
        Dim notexist As String = ""
        ' Cleared first so a warning from an earlier call does not linger for whoever reads
        ' strMsgXX.
        strMsgXX = ""

        '整理本機的資料
        If Pu_BK_C06 = "Y" Then
            '自動自備
            '先判斷路徑是否存在
            '資料備份路徑 1,2,3、圖片備份路徑
            If Pu_BK_C02.Trim <> "" Then
                ' Each of the four paths is checked on its own, so the message lists every missing
                ' folder, not just the first.
                If Not Directory.Exists(Pu_BK_C02) Then
                    notexist = notexist + "資料備份路徑 " & Pu_BK_C02 & " 不存在" & strNewLine2
                End If
            End If
            If Pu_BK_C03.Trim <> "" Then
                If Not Directory.Exists(Pu_BK_C03) Then
                    notexist = notexist + "資料備份路徑 " & Pu_BK_C03 & " 不存在" & strNewLine2
                End If
            End If
            If Pu_BK_C04.Trim <> "" Then
                If Not Directory.Exists(Pu_BK_C04) Then
                    notexist = notexist + "資料備份路徑 " & Pu_BK_C04 & " 不存在" & strNewLine2
                End If
            End If
            If Pu_BK_C11.Trim <> "" Then
                If Not Directory.Exists(Pu_BK_C11) Then
                    notexist = notexist + "圖片備份路徑 " & Pu_BK_C11 & " 不存在" & strNewLine2
                End If
            End If
            ' The header and the advice line are added only when at least one path was reported.
            If notexist <> "" Then
                strMsgXX = "警告!!以下路徑不存在：" & strNewLine2 & notexist & strNewLine2 & "請重新設定，以免停止備份。" & strNewLine2
            End If


            '判斷備份空間是否足夠
            notexist = ""

            ' Each path gets a pair of values: the string is the formatted MB figure shown to the
            ' user, and the Double is what gets compared with the threshold.
            Dim MCCount1 As Double = 0.0
            Dim MCCount2 As String = ""
            Dim MCCount3 As Double = 0.0
            Dim MCCount4 As String = ""
            Dim MCCount5 As Double = 0.0
            Dim MCCount6 As String = ""
            Dim MCCount7 As Double = 0.0
            Dim MCCount8 As String = ""
            ' Each path has its own Try so that a GetDriveInfo failure, such as a bad path or a
            ' drive that is not ready, silently skips only that path.
            Try


                ' Paths starting with \\ are skipped because DriveInfo cannot describe UNC shares,
                ' so network backup targets get no space check.
                If Pu_BK_C02.Trim <> "" And Strings.Left(Pu_BK_C02.Trim, 2) <> "\\" Then
                    ' TotalFreeSpace is in bytes, and dividing twice by 1024 gives MB. For
                    ' example, 524,288,000 bytes → 500 → "500.00".
                    MCCount2 = (My.Computer.FileSystem.GetDriveInfo(Pu_BK_C02.Trim).TotalFreeSpace / 1024 / 1024).ToString("#.#0")
                    MCCount1 = CDbl(MCCount2)
                    ' The threshold is inclusive: exactly 800.00 MB free still produces a warning.
                    If MCCount1 <= 800 Then
                        notexist = notexist & "資料備份路徑 " & Pu_BK_C02 & " 可用空間只餘 " & MCCount2 & " MB" & strNewLine
                    End If
                End If
            Catch ex As Exception

            End Try
            Try
                If Pu_BK_C03.Trim <> "" And Strings.Left(Pu_BK_C03.Trim, 2) <> "\\" Then
                    MCCount4 = (My.Computer.FileSystem.GetDriveInfo(Pu_BK_C03.Trim).TotalFreeSpace / 1024 / 1024).ToString("#.#0")
                    MCCount3 = CDbl(MCCount4)
                    If MCCount3 <= 800 Then
                        notexist = notexist & "資料備份路徑 " & Pu_BK_C03 & " 可用空間只餘 " & MCCount4 & " MB" & strNewLine
                    End If
                End If
            Catch ex As Exception

            End Try
            Try
                If Pu_BK_C04.Trim <> "" And Strings.Left(Pu_BK_C04.Trim, 2) <> "\\" Then
                    MCCount6 = (My.Computer.FileSystem.GetDriveInfo(Pu_BK_C04.Trim).TotalFreeSpace / 1024 / 1024).ToString("#.#0")
                    MCCount5 = CDbl(MCCount6)
                    If MCCount5 <= 800 Then
                        notexist = notexist & "資料備份路徑 " & Pu_BK_C04 & " 可用空間只餘 " & MCCount6 & " MB" & strNewLine
                    End If
                End If
            Catch ex As Exception

            End Try
            Try
                If Pu_BK_C11.Trim <> "" And Strings.Left(Pu_BK_C11.Trim, 2) <> "\\" Then
                    MCCount8 = (My.Computer.FileSystem.GetDriveInfo(Pu_BK_C11.Trim).TotalFreeSpace / 1024 / 1024).ToString("#.#0")
                    MCCount7 = CDbl(MCCount8)
                    If MCCount7 <= 800 Then
                        notexist = notexist & "圖片備份路徑 " & Pu_BK_C11 & " 可用空間只餘 " & MCCount8 & " MB" & strNewLine
                    End If
                End If
            Catch ex As Exception

            End Try
            If notexist <> "" Then
                ' Appended after any missing-folder warning, so strMsgXX can hold both blocks.
                strMsgXX = strMsgXX & strNewLine2 & "警告!!以下路徑空間不足 800 MB：" & strNewLine & notexist & strNewLine & "請重新設定，以免資料備份失敗。" & strNewLine
            End If

        End If
    End Sub
    ''' <summary>
    ''' While auto backup is on, the first close starts BackgroundWorkerBKP and cancels the close.
    ''' TimerCLOSE then keeps calling Close, and each call re-enters here until no backup worker is
    ''' busy.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Pu_BK_C06 = "Y" Then
            '自動自備
            If bk_flg = False Then
                '還沒自動執行過
                If Not BackgroundWorkerBKP.IsBusy Then
                    ' The flag is set before the worker starts, so later re-entries from
                    ' TimerCLOSE do not start a second run. The close-time backup runs at most
                    ' once per session.
                    bk_flg = True
                    ' The timer is what retries the close. Without it, the cancelled close would
                    ' leave the program waiting for the user to close it again.
                    TimerCLOSE.Enabled = True
                    BackgroundWorkerBKP.RunWorkerAsync()
                End If


            End If


            ' Any one of the three workers being busy is enough to cancel. That includes
            ' BackgroundWorkerBKD, which main_accessbk may have started at startup.
            If BackgroundWorkerBK.IsBusy = True Or BackgroundWorkerBKP.IsBusy = True Or BackgroundWorkerBKD.IsBusy = True Then
                TL1.Visible = True
                TL1.Refresh()
                TL1.Text = fw("資料備份中..." & strNewLine2 & "稍後會自行關閉程式。" & strNewLine & " ")
                TL1.Refresh()
                ' Cancelling keeps the form and its workers alive. A close goes through only when
                ' all three workers are idle.
                e.Cancel = True
            Else

                TL1.Visible = False
                TL1.Refresh()
                e.Cancel = False
            End If


        End If
        ' The password prompt here uses show_close = False. TimerALL_Tick shows the same form with
        ' show_close = True under the same MSSQL, Pub_BUG and Pu_main_acc conditions.
        If PuB_must_Pw <> 0 Then
            If PubDBType = "MSSQL" Then
                If Pub_BUG = "Y" Then
                    If Pu_main_acc Then
                        MsgBox_fw("請務必更新您的【企業帳號的密碼】，加強資訊安全", , "")
                        With New frmPassword()
                            .show_close = False
                            .Owner = Me
                            .ShowDialog()
                        End With
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Once the close-time backup has started, the window is hidden so it looks closed while
    ''' FormClosing keeps cancelling. Close is retried on every tick.
    ''' </summary>
    Private Sub TimerCLOSE_Tick(sender As Object, e As EventArgs) Handles TimerCLOSE.Tick
        If bk_flg = True Then
            Me.Hide()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the startup sequence once. The timer is disabled first so the many modal dialogs below
    ''' cannot let the next tick re-enter.
    ''' </summary>
    Private Sub TimerALL_Tick(sender As Object, e As EventArgs) Handles TimerALL.Tick
        TimerALL.Enabled = False
        '判斷用戶狀態
        ck_user()
        ck_open_pro()
        ck_msg()
        ' When PuC764 is "A", the to-do panel is shown, and focus passes through it before
        ' returning to TxtBackDay.
        If PuC764 = "A" Then
            '主畫面右邊列出待辦事項:[ 主畫面顯示待辦事項 您是否要顯示在主畫面 Y 是 N 否]
            panOut.Visible = True
            panOut.Focus()
            TxtBackDay.Focus()

        End If
        ' A visible pay link means the upgrade help is shown modally in objfrmweb1 with
        ' pay_help_str as its text.
        If LinkLabel_PAY.Visible = True Then
            '            請先至主畫面上方功能列【升級】，付款後再解鎖本功能。謝謝～

            objfrmweb1.Label2.Text = pay_help_str
            objfrmweb1.Label13.Text = "https://www.vendor.example/VerDiff.aspx"
            objfrmweb1.ShowDialog()
            TxtBackDay.Focus()
        End If


        ' Font and DPI adjustment happens only in "B" mode. SetFontSize is skipped when
        ' pubfontSizeflag itself is "B".
        If PuCBIG = "B" Then
            Call dpi_set(pubfontSizeflag)


            If Not pubfontSizeflag = "B" Then
                Call SetFontSize(Me)
            End If
        End If
        '判斷是否產生  每月統計銷售對象表
        every_month_sale()
        '計算 買即折抵的 手機ID 扣除點數 END
        sub_積點倒扣_通知()

        get_dbyn()

        If PubDBType = "MSSQL" Then
            If Pub_BUG = "Y" Then
                If Pu_main_acc Then
                    MsgBox_fw("您已有很長一段時間沒有更新過【企業帳號的密碼】" & strNewLine2 & "為提升資訊安全，請更新密碼後再使用", , "")
                    With New frmPassword()
                        .show_close = True
                        .Owner = Me
                        .ShowDialog()
                    End With

                End If
            End If
        End If
        ' first.txt is deleted at the very end, after every prompt in this pass has run.
        If My.Computer.FileSystem.FileExists(Apppath & "\first.txt") Then
            My.Computer.FileSystem.DeleteFile(Apppath & "\first.txt")

        End If

    End Sub
    ''' <summary>
    ''' Reads two row counts in one round trip through AdoConn1 and stores them in Pub_itemcount and
    ''' Pub_servicecount. Any error is swallowed, so both globals keep their previous values.
    ''' </summary>
    Private Sub ck_user_state(ByRef DB As EZTSlogic.ClassDB)
        Try
            ' Each derived table yields one count row, and the comma join of the two gives one row
            ' holding both counts as co1 and co2.
            Dim strSql As String = "select top 1 a.co1,b.co2 from ( select count(*" & ") as co1 from TBA011 ) as a, ( select count(*" & ") as co2 from TBA037 ) as b"


            Dim myData As New DataTable
            If Fun_GetData(AdoConn1, strSql, myData) Then
                ' An empty result also leaves the globals unchanged.
                If myData.Rows.Count <> 0 Then
                    Pub_itemcount = CDBL_X(myData.Rows(0)("co1").ToString)
                    Pub_servicecount = CDBL_X(myData.Rows(0)("co2").ToString)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Both branches reset the four POS_* flags before opening the POS form, so it always starts
    ''' from a closed state. PuC121 = "A" selects the simple variant.
    ''' </summary>
    Private Sub ToolPos_Click(sender As Object, e As EventArgs) Handles ToolPos.Click
        If PuC121 = "A" Then
            '簡易模式
            POS_P_OPEN = False
            POS_P_OPEN_GP = False
            POS_S_OPEN = False
            POS_PU_OPEN = False
            With New frmDailySalePOSEZOpen()


                .Owner = Me
                .ShowDialog()
                ' Forms shown with ShowDialog are not disposed when they close, so they are
                ' disposed explicitly here.
                .Close()
                .Dispose()
            End With
            TxtBackDay.Focus()
        Else
            POS_P_OPEN = False
            POS_P_OPEN_GP = False
            POS_S_OPEN = False
            POS_PU_OPEN = False
            With New frmDailySalePOSEZ

                .Owner = Me
                .ShowDialog()
                .Close()
                .Dispose()
            End With
            TxtBackDay.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens a database connection for frmSQLModeSHOP. The Finally block closes the connection
    ''' whether the form ran or an error was reported.
    ''' </summary>
    Private Sub btnPay_Click(sender As Object, e As EventArgs) Handles btnPay.Click
        Dim DB1 As ClassMSDB = Nothing
        Dim strMsg As String = ""
        Try
            If OpenDB(DB1, strMsg) = False Then
                ' The failure text is put into Err before raising, so ShowMsg reports the reason
                ' returned by OpenDB.
                Err.Description = strMsg
                '請分析原因並重按「數據連接」。謝謝～"
                Err.Raise(1)
            End If

            With New frmSQLModeSHOP()
                .gHelp(DB1)
                .Close()
                .Dispose()
            End With

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        Finally
            If Not (DB1 Is Nothing) Then
                DB1.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets toolbar visibility from setting flags. PuC162 and PuC110 work in reverse: "A" hides
    ''' their buttons.
    ''' </summary>
    Private Sub show_vis()
        ' With no PubMSCompUser, the teaching button replaces the pay button, and btnData moves to
        ' where LabelPAY sits.
        If PubMSCompUser = "" Then
            ButtonTeach.Visible = True
            btnPay.Visible = False
            btnData.Location = LabelPAY.Location
        End If

        If PuC22 = "A" Then
            '啟用 條碼功能
            ToolCard.Visible = True
        Else
            ToolCard.Visible = False
        End If
        '基本資料
        If PuC118 = "A" Then
            ToolPos.Visible = True
        Else
            ToolPos.Visible = False
        End If
        '第三部份(店務 )、功能設定 : 不是設定畫面
        If PuC162 = "A" Then
            ToolDat.Visible = False
        Else
            ToolDat.Visible = True
        End If
        '進銷金管理
        If PuC110 = "A" Then
            ToolSale.Visible = False
        Else
            ToolSale.Visible = True
        End If


        ' ToolStripEC is set here first, but the PuC26 block below always overrides it. In the end
        ' it is visible only when PuC26 and PuC876 are both "A".
        If PuC876 = "A" Then
            ToolStripEC.Visible = True
        Else
            ToolStripEC.Visible = False
        End If
        If PuC26 = "A" Then
            If PuC876 = "A" Then
                ToolStripEC.Visible = True
                ' ToolStripSP additionally needs PuC877 to be "A" or "C".
                If PuC877 = "A" Or PuC877 = "C" Then
                    ToolStripSP.Visible = True
                Else
                    ToolStripSP.Visible = False
                End If
            Else
                ToolStripEC.Visible = False
                ToolStripSP.Visible = False
            End If

        Else
            ToolStripEC.Visible = False
            ToolStripSP.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Asks for the store details only on a first login, when next1 is True, for an unpaid user,
    ''' and when all four store fields are empty.
    ''' </summary>
    Private Sub ck_system_data()
        '第一次登入
        If ck_first_times(PubMyID) Then
            '不是第一次登入
        Else
            '第一次登入
            If next1 Then
                If MLogin.Pub_PayUser = False Then
                    If PuStoreName = "" And PuStoreAddess = "" And PuStoreMail = "" And PuStorePhone = "" Then
                        MsgBox_fw("您好，請在【設定】內至少輸入以下資料:" & strNewLine2 & "【公司名稱】【Email】。")
                        With New FrmOption
                            .Owner = Me
                            ' The screen and toolbar are refreshed only when the options form
                            ' reports that it saved.
                            If .gHelp("", "") Then
                                Call CHVIS_畫面處理()
                                Call show_vis()
                            End If
                        End With
                    End If

                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Only detects the barcode font. Installing it is left to the user, who is shown the file in
    ''' Explorer.
    ''' </summary>
    Private Sub main_ck_barcode()
        Dim strRTN As String = ""
        Dim WK_FILE As String = "IDAutomationHC39M.ttf"
        If barcodeInstall(strRTN, "IDAutomationHC39M", WK_FILE) = False Then
            If MsgBox_fw("偵測到您未安裝條碼字型，請至安裝目錄:" & Apppath & strNewLine2 & "找到檔案【" & WK_FILE & "】，點擊【滑鼠右鍵】按【安裝】" & strNewLine2 & "請問現在是否進行安裝?", vbYesNo) = vbYes Then
                MsgBox_fw("稍後會出現【檔案總管畫面】，請點擊【滑鼠右鍵】，按【安裝】")
                ' The "/select," switch opens Explorer with the font file already highlighted.
                Process.Start("explorer.exe", "/select, " & Application.StartupPath & "\" & "IDAutomationHC39M.ttf")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Stores the registry check in PubNet4, and when it fails shows the installation help modally.
    ''' </summary>
    Private Sub main_ck_net()
        If GetVersionFromRegistry() Then
            PubNet4 = True
        Else
            PubNet4 = False
            Dim objNetIntall As New frmNetIntall
            objNetIntall.ShowDialog()
            TxtBackDay.Focus()

        End If
    End Sub
    ''' <summary>
    ''' check1 marks that the program should close for expiry, and check3 marks that an expiry lock
    ''' message was shown. As coded, check2 ends up True on every branch, so closing depends on
    ''' check1.
    ''' </summary>
    Private Sub main_ck_money()

        Dim check1 As Boolean = False
        Dim check2 As Boolean = True
        Dim check3 As Boolean = False

        If Pub_PayUser_Already = True Then
            check2 = True
        Else
            '自動續扣
            If Pub_frist_TBB009_date <> "" Then
                Dim [cstr] As String
                Dim mCount As Double
                Dim d1 As Date
                Dim d2 As Date

                d1 = CDate(Pub_frist_TBB009_date)
                d2 = Today()
                ' Counts whole days from the first TBB009 date to today, so a first date seven or
                ' more days back gives mCount ≥ 7.
                [cstr] = DateDiff(DateInterval.Day, d1, d2)
                mCount = CDBL_X([cstr])
                If (mCount >= 7) Then
                    '如果發生多月
                    check2 = True


                Else
                    '注意第一期費用
                    check2 = True
                End If
            Else
                '注意第一期費用
                check2 = True
            End If


        End If

        ' On MSSQL, expiry always locks. On other database types it is waived only when
        ' Pub_lifelong is "Y" and the mode is "XYZ005".
        If PubDBType = "MSSQL" Then
            If pub到期 Then
                check3 = True
                '到期系統將關閉
                MsgBox_fw(msglock)
                check1 = True
            End If
        Else
            If pub到期 Then

                If Not (Pub_lifelong = "Y" And Pub_lifelong_MODE = "XYZ005") Then
                    check3 = True
                    '到期系統將關閉
                    MsgBox_fw(msglock)
                    check1 = True
                End If

            End If
        End If

        ' Skipped when MSSQL has already expired, so that case does not get the payment messages
        ' on top of the lock.
        If Not ((PubDBType = "MSSQL" And pub到期) = True) Then
            '美容版不顯示到期訊息

            If bolPay = True Then
                '系統有注意
                If ck_date_pay() Then
                    msglock = Fun_frmAuto.fw("親愛的用戶，感謝您的申裝" & strNewLine2 & "敬請支付第一期費用" & strNewLine2 & "感謝您")
                    check1 = True
                    pub到期 = True
                    MsgBox_fw(msglock)
                Else
                    If Pub_lifelong <> "Y" Then
                        MsgBox_fw(msglock)
                    End If
                End If
                If msglock <> "" Then
                    ' The message is shown again when msglock contains the text fw returns for
                    ' that literal and PubMod001 is set.
                    If (InStr(msglock, fw("多元"))) <> 0 Then
                        If PubMod001 Then
                            MsgBox_fw(msglock)
                        End If
                    End If
                End If
            End If
        End If


        ' This is the single point where expiry leads to closing.
        If check1 And check2 Then
            Call sub期限到期關閉(pub到期, True)
        End If
        ' Applies only when check3 was set, meaning a lock message was shown, and PubMSCompQty is
        ' "99".
        If check3 And (PubMSCompQty = "99") Then
            Dim msg1 As String = ""
            If pub到期 Then
                msg1 = fw("雲市集方案期限已到期，敬請在右上角支付費用或將資料轉至標準版")
            Else
                msg1 = fw("雲市集方案期限快到期，敬請在右上角支付費用或將資料轉至標準版")
            End If
            ' A True return from funMsgbox, meaning the first button was chosen, leads to the
            ' instructions for moving data to the standard edition.
            If MsgBox1.funMsgbox(msg1, "Other", "", "轉入標準版", "關閉") Then
                MsgBox_fw("請至【主畫面】上方【管理】【資料 轉出 標準版】，將資料轉入標準版。")

            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs only for ACCESS. It loads the backup settings, schedules TimerBK, may suggest the data
    ''' accelerator, and starts BackgroundWorkerBKD.
    ''' </summary>
    Private Sub main_accessbk()
        If PubDBType = "ACCESS" Then
            '單機版備份設定 備份間隔 Interval="60000"
            Dim tmp_option As String = ""
            Dim pubFuncType_IN As String = ""

            If LOAD_BK_DATA(AdoConn1, pubFuncType_IN) Then
                If Pu_BK_C06 = "Y" Then
                    ' Pu_BK_C01 is in minutes. For example, 30 → 1,800,000 ms. Values above about
                    ' 35,791 minutes overflow CInt.
                    TimerBK.Interval = CInt(Pu_BK_C01 * 60000)
                    TimerBK.Enabled = True
                Else
                    TimerBK.Enabled = False
                End If
                ' email_bk runs whenever the settings load, even with auto backup off.
                Call email_bk()
            Else
                TimerBK.Enabled = False
            End If

            Select Case PubDBType
                Case "ACCESS"

                    ' OPTION/600 in the INI holds a date. When it is missing or not a date, today
                    ' is written instead, so the 30-day count starts from the first run.
                    tmp_option = Fun_App10.Trim(Ini_Key_get(Apppath & "\" & puMyININame, "OPTION", "600"))
                    If tmp_option.Trim <> "" Then
                        '正式
                        If IsDate(tmp_option.Trim) Then
                            Dim pubCount As Integer = 30

                            ' Math.Abs makes a stored date 30 or more days away from Cdays trigger
                            ' the prompt in either direction.
                            If Math.Abs(DateDiff(DateInterval.Day, CDate(tmp_option), CDate(Cdays))) >= pubCount Then
                                ' The reminder is only shown when the database actually holds
                                ' data.
                                If Pub_access_havedata Then
                                    If MsgBox_fw("您已超過" & pubCount.ToString & "天未執行【資料加速器】" & strNewLine2 & "為確保系統執行效能，建議執行【資料加速器】" & strNewLine & strNewLine & "是否現在執行?", vbYesNo) = MsgBoxResult.Yes Then
                                        With New frmDataBackUp
                                            .Owner = Me
                                            .ShowDialog()
                                            TxtBackDay.Focus()
                                        End With
                                    End If
                                End If
                            End If

                        Else
                            Ini_Key_Put(Apppath & "\" & puMyININame, "OPTION", "600", FormatDay(Now(), "yyyy/MM/dd"))
                        End If

                    Else
                        Ini_Key_Put(Apppath & "\" & puMyININame, "OPTION", "600", FormatDay(Now(), "yyyy/MM/dd"))

                    End If

            End Select
            If Pu_BK_C06 = "Y" Then
                ' Starting only an idle worker avoids the error RunWorkerAsync raises when the
                ' worker is already busy. FormClosing waits on this same worker.
                If Not BackgroundWorkerBKD.IsBusy Then
                    BackgroundWorkerBKD.RunWorkerAsync()
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when any of TBB009, TBA037 or TBA011 has a row with a non-empty A01. Any query
    ''' error counts all three as empty and gives False.
    ''' </summary>
    Private Function access_havedata() As Boolean
        access_havedata = False
        Dim i_data1 As String = ""
        Dim i_data2 As String = ""
        Dim i_data3 As String = ""
        Dim STR_SQL As New StringBuilder
        Try
            STR_SQL.Clear()
            STR_SQL.AppendLine(" select top 1 A01 from TBB009 where A01<>''")
            i_data1 = Fun_Days.Fun_GetData(AdoConn1, STR_SQL.ToString).Trim

            STR_SQL.Clear()
            STR_SQL.AppendLine(" select top 1 A01 from TBA037 where A01<>''")
            i_data2 = Fun_Days.Fun_GetData(AdoConn1, STR_SQL.ToString).Trim

            STR_SQL.Clear()
            STR_SQL.AppendLine(" select top 1 A01 from TBA011 where A01<>''")
            i_data3 = Fun_Days.Fun_GetData(AdoConn1, STR_SQL.ToString).Trim
        Catch ex As Exception
            i_data1 = ""
            i_data2 = ""
            i_data3 = ""
        End Try

        If Fun_App10.Trim(i_data1) = "" And Fun_App10.Trim(i_data2) = "" And Fun_App10.Trim(i_data3) = "" Then
            access_havedata = False
        Else
            access_havedata = True
        End If

    End Function

    Private Sub indau()
        Dim msg1 As String = "是否引導您使用本系統?" & strNewLine2 & "(我們會引導您，並設置成符合您使用的系統)"
        ' The first button ("引導") runs the welcome setup and then starts the background first-run
        ' work.
        If MsgBox1.funMsgbox(msg1, "Other", "", "引導", "不引導") Then
            first_times_pro2()
            first_times_pro3()
        End If
    End Sub
    Private Sub first_times_pro3()
        ' Guarded like BKD above, so calling it twice does not raise an error.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub first_times_pro2()
        If can_set Then
            ' The screen and toolbar are refreshed only when the welcome form returns True.
            If New frmWellcome().gHelp Then
                Call CHVIS_畫面處理()
                Call show_vis()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs only outside MSSQL and test mode. next1 is set True and then cleared for paying users,
    ''' and for returning unpaid users whose database is empty, so the caller can skip later
    ''' first-run steps.
    ''' </summary>
    Private Sub first_times_pro1(ByRef next1 As Boolean)
        '選單引導
        Dim msg1 As String = ""
        Dim msg2 As String = ""

        If PubDBType <> "MSSQL" Then
            If Pub_TestMode = False Then
                next1 = True
                msg1 = "請問是否第一次使用 DorroVia ?"
                If MsgBox1.funMsgbox(msg1, "YesNo") Then
                    Pub_first_user = True
                    msg1 = "請問是否觀看系統導入簡介"
                    If MsgBox1.funMsgbox(msg1, "YesNo") Then
                        frmHelp.gHelp("F01")
                    End If

                Else
                    Pub_first_user = False
                    msg1 = "是否為付費用戶?"
                    If MsgBox1.funMsgbox(msg1, "YesNo") Then
                        Pub_first_user_pay = True
                        msg2 = "請按【主畫面】上方功能列【升級】，" & strNewLine2 & "輸入您的帳號及密碼。"
                        next1 = False
                    Else
                        Pub_first_user_pay = False
                        If Pub_access_havedata = False Then
                            ' Tells returning users with an empty database to restore a backup or
                            ' copy the old ralsalio.mdf into this folder.
                            msg2 = "※注意" & strNewLine2 & "目前系統內的資料庫為全新、空的資料庫。" & strNewLine2 & "如您是舊用戶請將您的備份資料還原。" & strNewLine2 & "或將原安裝目錄內的 ralsalio.mdf 這個檔案覆蓋到本安裝目錄。" & strNewLine2 & "有關資料備份還原請參考請參考官網【快速上手】【資料備份、異常問題】【試用版資料備份】。"
                            next1 = False
                        End If
                    End If
                    If msg2 <> "" Then
                        MsgBox_fw(msg2)
                    End If

                End If
            End If

        End If

    End Sub

    Private Sub btnData_Click(sender As Object, e As EventArgs) Handles btnData.Click
        With New frmAutoSetting()
            .Owner = Me
            ' Docks the settings window to the right edge of the primary screen, level with the
            ' main form's top. For example, a 1920-pixel screen and a 400-pixel form give X =
            ' 1520.
            .Location = New Point(Screen.PrimaryScreen.Bounds.Width - .Width, .Owner.Location.Y)
            .show_msg1 = False
            ' Show, not ShowDialog, so the main window stays usable while the settings form is
            ' open.
            .Show()
        End With
    End Sub

End Class
