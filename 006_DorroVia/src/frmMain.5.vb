' Handles the main window's toolbar and button clicks, a timed guided tour, the login and logout
' flow, and the layout of the main buttons. Most click handlers open a child form, either as a new
' modal dialog or as one cached instance held in a field, then return focus to TxtBackDay and
' sometimes refresh the summary figures. The tour runs in three steps: BackgroundWorker1's DoWork
' calls teachstart, which reports numbered steps with pauses between them; ProgressChanged turns
' each step number into a tescho call on the UI thread; RunWorkerCompleted hides the callouts and
' offers the setting wizard. CHVIS_畫面處理 reads the shared Pu* configuration flags to choose which
' buttons are visible, their captions and which label slots they sit on, so the order of its rules
' decides the final layout.
Imports System.ComponentModel
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bound only to taskbarMsg1, so the title it sets always belongs to that control; the text
    ''' comes from fw applied to the fixed phrase.
    ''' </summary>
    Private Sub Msg_MouseEnter(sender As Object, e As System.EventArgs) Handles taskbarMsg1.MouseEnter
        Dim senderMsg As TaskBarMsg = sender
        taskbarMsg1.TitleText = fw("指標釘住訊息")
    End Sub
    ''' <summary>
    ''' Step is assigned before PerformStep because PerformStep advances by the current Step value;
    ''' for example, degree 10 on a bar at 30 moves it to 40. Any exception is caught and ignored,
    ''' so callers carry on even if the bar cannot be updated.
    ''' </summary>
    Private Sub ShowProgress(ByVal degree As Integer)
        Try
            frmLogImage.ProgressBar1.Step = degree
            frmLogImage.ProgressBar1.PerformStep()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the user closes the dialog; the form is then closed and disposed
    ''' here, and focus goes back to TxtBackDay.
    ''' </summary>
    Private Sub ButtonPrn3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPrn3.Click
        Dim aa As New frmMainAC
        aa.ShowDialog()
        aa.Close()
        aa.Dispose()
        TxtBackDay.Focus()
    End Sub

    ''' <summary>
    ''' objCusomer keeps a single modeless instance: the first click creates it, sets this form as
    ''' Owner and shows it; while the field is still set, later clicks only restore its WindowState
    ''' to Normal instead of opening a second window.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs)
        If objCusomer Is Nothing Then
            objCusomer = New frmCusomer
            objCusomer.Owner = Me
            objCusomer.Show()
        Else
            objCusomer.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' The figures are refreshed only after the modal dialog returns, so anything entered in it
    ''' appears on the main screen: SHOW_TBB009L for today's sales, then every_month_sale.
    ''' </summary>
    Private Sub ButtonPro1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPro1.Click
        Dim aa As New frmDailySale
        aa.Owner = Me
        aa.ShowDialog()
        TxtBackDay.Focus()
        SHOW_TBB009L()
        every_month_sale()
    End Sub

    ''' <summary>
    ''' Follows the same single-instance pattern as the customer window, this time using
    ''' objCardMain.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs)
        '會員卡系統
        If objCardMain Is Nothing Then
            objCardMain = New frmCardMain
            objCardMain.Owner = Me
            objCardMain.Show()
        Else
            objCardMain.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Hides the main form instead of closing it, so its state and child forms stay alive and it
    ''' can be shown again.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles Toolsmall.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The permission check with code "F04" runs first, and a False result leaves before any form
    ''' is built. The form is created as a plain Form so it can be passed to DIMSUB, then cast to
    ''' frmMainprnSale2 so ButtonS1 can be preselected before the modal show.
    ''' </summary>
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPrn2.Click
        If MLogin.pro_mode_all("F04", True, True, "") = False Then Exit Sub

        Dim aa As Form = New frmMainprnSale2
        Dim bb As frmMainprnSale2
        DIMSUB(aa)
        bb = aa
        bb.ButtonS1.Checked = True
        bb.ShowDialog()
        TxtBackDay.Focus()
    End Sub

    ''' <summary>
    ''' Either PuC872 or PuC836 equal to "B" sends the click to frmOtherDS.gHelp with mode "0" and
    ''' exits. Only when neither flag is "B" does the frmPayment dialog open. Example: PuC872 = "A"
    ''' and PuC836 = "B" takes the second branch.
    ''' </summary>
    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPro2.Click
        If PuC872 = "B" Then
            Dim bb As New frmOtherDS
            bb.Owner = Me
            bb.gHelp("0", "", "", "", "", "", "", "")
            Exit Sub
        End If
        If PuC836 = "B" Then
            Dim bb As New frmOtherDS
            bb.Owner = Me
            bb.gHelp("0", "", "", "", "", "", "", "")
            Exit Sub
        End If
        Dim a As New frmPayment
        a.ShowDialog()
        a.Close()
        a.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same flag routing as the payment button but calls gHelp with mode "1"; when neither
    ''' flag is "B", frmOtherDS1 is shown modally and then disposed.
    ''' </summary>
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPro3.Click
        If PuC872 = "B" Then
            Dim bb As New frmOtherDS
            bb.Owner = Me
            bb.gHelp("1", "", "", "", "", "", "", "")
            Exit Sub
        End If
        If PuC836 = "B" Then
            Dim bb As New frmOtherDS
            bb.Owner = Me
            bb.gHelp("1", "", "", "", "", "", "", "")
            Exit Sub
        End If
        Dim a As New frmOtherDS1
        a.ShowDialog()
        a.Close()
        a.Dispose()
    End Sub

    ''' <summary>
    ''' After the modal dialog closes, main_open_AR_AP is called so the main screen reflects any
    ''' changes made in it.
    ''' </summary>
    Private Sub Button15_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPrn4.Click
        Dim aa As New frmMainAR
        aa.Owner = Me
        aa.ShowDialog()
        TxtBackDay.Focus()
        main_open_AR_AP()
    End Sub

    ''' <summary>
    ''' Builds the same print form as the ButtonPrn2 handler but without the "F04" permission check.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs)
        Dim aa As Form = New frmMainprnSale2
        Dim bb As frmMainprnSale2
        DIMSUB(aa)
        bb = aa
        bb.ButtonS1.Checked = True
        bb.ShowDialog()
        TxtBackDay.Focus()
    End Sub

    ''' <summary>
    ''' After the modal form closes, main_open_pur is called so the main screen reflects changes
    ''' made in it.
    ''' </summary>
    Private Sub Button16_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPro4.Click
        Dim aa As New frmMainInvtry
        aa.Owner = Me
        aa.ShowDialog()
        TxtBackDay.Focus()
        main_open_pur()
    End Sub

    ''' <summary>
    ''' Creates objEmployee and shows it modally. If the field is still set on a later click, only
    ''' its WindowState is reset to Normal and the dialog is not shown again.
    ''' </summary>
    Private Sub TooLEmp_Click(sender As System.Object, e As System.EventArgs) Handles TooLEmp.Click
        If objEmployee Is Nothing Then
            objEmployee = New frmEmployee
            objEmployee.Owner = Me
            objEmployee.ShowDialog()
            TxtBackDay.Focus()
        Else
            objEmployee.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Uses the same cached modal pattern as the employee button, with objPhraseAll.
    ''' </summary>
    Private Sub ToolFlag_Click(sender As System.Object, e As System.EventArgs) Handles ToolFlag.Click
        If objPhraseAll Is Nothing Then
            objPhraseAll = New frmPhraseAll
            objPhraseAll.Owner = Me
            objPhraseAll.ShowDialog()
            TxtBackDay.Focus()
        Else
            objPhraseAll.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Uses the same cached modal pattern, holding a frmSaleCode2 instance in objSaleCode.
    ''' </summary>
    Private Sub ToolSale_Click(sender As System.Object, e As System.EventArgs) Handles ToolSale.Click
        If objSaleCode Is Nothing Then
            objSaleCode = New frmSaleCode2
            objSaleCode.Owner = Me
            objSaleCode.ShowDialog()
            TxtBackDay.Focus()
        Else
            objSaleCode.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' The tray icon is hidden while the database tool is open and restored after the Select. Any
    ''' PubDBType other than "ACCESS" or "MSSQL" only toggles the icon off and on.
    ''' </summary>
    Private Sub ToolData_Click(sender As System.Object, e As System.EventArgs) Handles ToolData.Click
        NotifyIcon1.Visible = False
        Select Case PubDBType
            Case "ACCESS"
                Dim zz As New frmSqlMainA
                zz.Owner = Me
                zz.ShowDialog()
                TxtBackDay.Focus()
            Case "MSSQL"
                Dim cn1 As ClassMSDB = Nothing
                Dim strerr As String = ""
                Try
                    ' A failed open copies strerr into Err.Description and raises, so control
                    ' jumps to Catch, where ShowMsg reports the message. Finally closes cn1
                    ' whenever a connection object was created.
                    If OpenDB(cn1, strerr) = False Then Err.Description = strerr : Err.Raise(1)
                    Dim zz As New frmSqlMain
                    zz.Owner = Me
                    zz.gHelp(cn1)
                    zz.Close()
                    zz.Dispose()
                Catch ex As Exception
                    ShowMsg(Me, ex, Err, "", False)
                Finally
                    If cn1 Is Nothing = False Then
                        cn1.Close()
                    End If
                End Try
        End Select
        NotifyIcon1.Visible = True
    End Sub

    ''' <summary>
    ''' Uses the same cached modal pattern, holding a frmItem instance in objItem.
    ''' </summary>
    Private Sub ToolItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolItem.Click
        If objItem Is Nothing Then
            objItem = New frmItem
            objItem.Owner = Me
            objItem.ShowDialog()
            TxtBackDay.Focus()
        Else
            objItem.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' The contact URL is built from pubhttpMain plus PubMyID as cNo. chrome.exe is tried first; if
    ''' Process.Start throws, Iexplore.exe is tried. An exception from that second attempt is also
    ''' caught, so the click never raises.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As System.EventArgs)
        Dim chrome_ok As Boolean = False
        Try
            Process.Start("chrome.exe", pubhttpMain + "contact.aspx?cNo=" + PubMyID)
            chrome_ok = True
        Catch ex As Exception
            chrome_ok = False
        End Try
        If chrome_ok = False Then
            Try
                Process.Start("Iexplore.exe", pubhttpMain + "contact.aspx?cNo=" + PubMyID)
            Catch ex As Exception
                chrome_ok = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' leShowMsg is cleared and the button is reset to the light-bulb image with Tag "1" and a
    ''' transparent background. DoEvents repaints the button before the browser launch, which uses
    ''' the same two-step fallback as the contact button.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        Dim chrome_ok As Boolean = False
        leShowMsg = False
        ToolStripButton5.Image = My.Resources.Lightbulb
        ToolStripButton5.Tag = "1"
        ToolStripButton5.BackColor = Color.Transparent
        Application.DoEvents()
        Try
            Process.Start("chrome.exe", pubhttpMain + "systemMsg.aspx?sys=Y")
            chrome_ok = True
        Catch ex As Exception
            chrome_ok = False
        End Try
        If chrome_ok = False Then
            Try
                Process.Start("Iexplore.exe", pubhttpMain + "systemMsg.aspx?sys=Y")
            Catch ex As Exception
                chrome_ok = True
            End Try
        End If
    End Sub

    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        Dim strSql As String = ""
        Dim strErr As String = ""
        Dim cn As ClassMSDB = Nothing
        ' Single quotes in PubMyID are doubled so the value stays inside the SQL string literal;
        ' for example O'Neil becomes O''Neil.
        strSql = " Update cardhome.dbo.留言版  Set 已讀='Y' where 回應='Y' and 系統ID ='" + Replace(PubMyID, "'", "''") + "'"
        If PubDBType = "MSSQL" Then
            ' Both database types run the same update through AccToServerEXEC, and its result does
            ' not change what follows.
            If AccToServerEXEC(cn, strSql, strErr) = True Then

            End If
        Else
            AccToServerEXEC(cn, strSql, strErr)
        End If
        ' After the messages are marked as read, bolQMsg is cleared and a new frmConver2 is stored
        ' in objConver, prepared by DIMSUB with ButtonS1 checked, and shown modally.
        bolQMsg = False
        objConver = New frmConver2
        objConver.Owner = Me
        DIMSUB(objConver)
        objConver.ButtonS1.Checked = True
        objConver.ShowDialog()
        TxtBackDay.Focus()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and only reports step numbers, which act as tour step indexes
    ''' rather than percentages. Steps 0–4 are each followed by sleep1(2.5) and steps 5–7 by
    ''' sleep1(3). In test mode step 8 adds sleep1(4); ProgressChanged has no case for 8, so the
    ''' step 7 callout stays on screen during that pause.
    ''' </summary>
    Private Sub teachstart()
        Const a As Double = 2.5
        Const b As Double = 3
        Me.BackgroundWorker1.ReportProgress(0) : Call sleep1(a)
        Me.BackgroundWorker1.ReportProgress(1) : Call sleep1(a)
        Me.BackgroundWorker1.ReportProgress(2) : Call sleep1(a)
        Me.BackgroundWorker1.ReportProgress(3) : Call sleep1(a)
        Me.BackgroundWorker1.ReportProgress(4) : Call sleep1(a)
        Me.BackgroundWorker1.ReportProgress(5) : Call sleep1(b)
        Me.BackgroundWorker1.ReportProgress(6) : Call sleep1(b)
        Me.BackgroundWorker1.ReportProgress(7) : Call sleep1(b)
        If Pub_TestMode = True Then
            Me.BackgroundWorker1.ReportProgress(8) : Call sleep1(4)
        End If
    End Sub
    ''' <summary>
    ''' Passing AA01 and AA03 with both flags False and empty text leaves every callout hidden.
    ''' </summary>
    Private Sub teachend()
        Call tescho(AA01, False, AA03, False, "")
    End Sub
    ''' <summary>
    ''' All twelve callout controls are hidden first, then only p1 and l1 take the requested
    ''' visibility, so at most one picture and label pair shows at a time; l1.Text is always
    ''' overwritten with ltxt.
    ''' </summary>
    Private Sub tescho(ByRef p1 As PictureBox, ByVal ptf As Boolean, ByRef l1 As Label, ByVal ltf As Boolean, ByVal ltxt As String)
        AA01.Visible = False
        AA02.Visible = False
        AA03.Visible = False
        AA04.Visible = False
        AA05.Visible = False
        AA06.Visible = False
        AA07.Visible = False
        AA08.Visible = False
        LL01.Visible = False
        LL02.Visible = False
        LL11.Visible = False
        LL12.Visible = False

        p1.Visible = ptf : l1.Visible = ltf : l1.Text = ltxt
    End Sub

    ''' <summary>
    ''' Cancellation is checked once, before the tour begins; teachstart itself never checks
    ''' CancellationPending.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If Me.BackgroundWorker1.CancellationPending Then
            '工作中止的處理程序
            e.Cancel = True
            Exit Sub
        End If
        Call teachstart()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the controls can be changed here. Steps 0–4 show fixed callouts.
    ''' Steps 5–7 first move LL11 to 3 px below the top of the target button and LL12 to 3 px below
    ''' LL11. For example, ButtonHELP at Y = 400 puts LL11 at 403 and LL12 at 406.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Select Case e.ProgressPercentage
            Case Is = 0
                Call tescho(AA01, False, AA03, True, "【使用前需知】")
            Case Is = 1
                Call tescho(AA01, True, AA04, True, "資料設定區")
            Case Is = 2
                Call tescho(AA07, True, AA05, True, "主流程區")
            Case Is = 3
                Call tescho(AA02, True, AA06, True, "周邊功能區")
            Case Is = 4
                Call tescho(LL01, True, LL02, True, "本系統詳細設定")
            Case Is = 5
                LL11.Location = New Point(LL11.Location.X, ButtonHELP.Location.Y + 3)
                LL12.Location = New Point(LL12.Location.X, LL11.Location.Y + 3)
                Call tescho(LL11, True, LL12, True, "常見問題，能在此找到解答")
            Case Is = 6
                LL11.Location = New Point(LL11.Location.X, btnData.Location.Y + 3)
                LL12.Location = New Point(LL12.Location.X, LL11.Location.Y + 3)
                Call tescho(LL11, True, LL12, True, "即將為您啟動 → 設定精靈" + strNewLine)
            Case Is = 7
                LL11.Location = New Point(LL11.Location.X, ButtonTeach.Location.Y + 3)
                LL12.Location = New Point(LL12.Location.X, LL11.Location.Y + 3)
                Call tescho(LL11, True, LL12, True, "如需要再一次引導，請按此" + strNewLine)
        End Select
    End Sub

    ''' <summary>
    ''' The callouts are cleared before the prompt. Only a True answer from funMsgbox opens
    ''' frmAutoSetting, shown modelessly with show_msg1 set, so the main form stays usable.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Call teachend()
        Dim ss As String = ""
        ss = "不用耗費時間上課、閱讀上百頁操作手冊" & strNewLine2 & _
            strNewLine + "即可上線"
        If MsgBox1.funMsgbox(ss, "OtherOK", "", "設定精靈", "", False, True) = True Then
            Dim setting As New frmAutoSetting
            setting.show_msg1 = True
            setting.Owner = Me
            Call setting.Show()

        End If
    End Sub
    '----------------------------------set
    Private Sub ToolSup_Click(sender As System.Object, e As System.EventArgs) Handles ToolSup.Click
        ' Shows the supplier form modally, then returns focus to TxtBackDay.
        Dim aa As New frmMainSupplier
        aa.Owner = Me
        aa.ShowDialog()
        TxtBackDay.Focus()
    End Sub

    ''' <summary>
    ''' An account can only be set up once a valid store email exists. An empty PuStoreMail, or one
    ''' that fails CheckEmailTXT, produces a notice and opens frmSetValue keyed "email" in both Text
    ''' and Tag; frmUser opens only on a later click once the address passes.
    ''' </summary>
    Private Sub ToolACC_Click(sender As System.Object, e As System.EventArgs) Handles ToolUser.Click
        If PuStoreMail = "" Then
            MsgBox_fw(fw("若要設定帳號，設定 Email") & vbCrLf2 & _
                      fw("做為日後忘記密碼時的寄送信箱。"), MsgBoxStyle.OkOnly, "")
            Dim frm1 As New frmSetValue
            frm1.Labelname.Text = "email"
            frm1.Labelname.Tag = "email"
            frm1.ShowDialog()
        Else
            If CheckEmailTXT(PuStoreMail) = False Then
                MsgBox_fw(fw("您的Email格式錯誤，請填上正確的Email") & vbCrLf2 & _
                          fw("做為日後忘記密碼時的寄送信箱。"), MsgBoxStyle.OkOnly, "")
                Dim frm1 As New frmSetValue
                frm1.Labelname.Text = "email"
                frm1.Labelname.Tag = "email"
                frm1.ShowDialog()
            Else
                frmUser.ShowDialog()
                TxtBackDay.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The layout is rebuilt with CHVIS_畫面處理 and show_vis only when gHelp on the options form
    ''' returns True.
    ''' </summary>
    Private Sub subOpenOption()
        Dim frmoption As New FrmOption
        Dim cc As Boolean = frmoption.gHelp("", "")
        If cc = True Then
            CHVIS_畫面處理()
            show_vis()
        End If

    End Sub
    ''' <summary>
    ''' Logging out hides the main form, clears both credential boxes and shows the login modally.
    ''' The screen is then rebuilt in order: show_vis, pri_open登入畫面(False), show_tit, SetFontSize
    ''' and finally visible again.
    ''' </summary>
    Private Sub ToolOUT_Click(sender As System.Object, e As System.EventArgs) Handles ToolOUT.Click
        Dim frm As New frmLogin
        frm.Owner = Me
        frm.UsernameTextBox.Text = ""
        frm.PasswordTextBox.Text = ""
        Me.Visible = False
        frm.ShowDialog()
        TxtBackDay.Focus()
        show_vis()
        ' Passing False skips a second login prompt but still reloads permissions and module
        ' databases for the newly signed-in user.
        pri_open登入畫面(False)
        show_tit(PubMyID)
        SetFontSize(Me)
        Me.Visible = True
        ' POS auto-start happens only when ToolPos is visible and enabled and PuC145 is "A". The
        ' wait text is painted through DoEvents, the enabled state is saved in
        ' my_le_ToolPos_Enebled, and Timer_auto_POS then takes over.
        If ToolPos.Visible And ToolPos.Enabled And PuC145 = "A" Then
            AA03.Text = "啟動POS中請稍後......"
            AA03.Visible = True
            Application.DoEvents()
            my_le_ToolPos_Enebled = ToolPos.Enabled
            Timer_auto_POS.Start()
        End If
        SHOW_ALL()
        btnPay.Visible = True
        ' btnPay stays visible only when PuUC06 is exactly "Y".
        If PuUC06 <> "Y" Then
            btnPay.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' The row count of TBA002 decides whether login is in use. With one or more rows, the logout
    ''' button is shown, permissions are loaded and, if show1 is True, the login dialog runs; a
    ''' False result from gHelp calls END1. The module databases are opened and ck_user_state runs
    ''' in both cases.
    ''' </summary>
    Private Sub pri_open登入畫面(Optional show1 As Boolean = True)
        Dim mytable2 As New DataTable
        Dim cc As String = ""
        cc = Fun_GetData(AdoConn1, "select count(*) from TBA002", False)
        ' A non-numeric result counts as zero; for example "" or "abc" gives 0 and hides ToolOUT,
        ' while "3" turns login on.
        If IsNumeric(cc) = False Then cc = 0
        If Convert.ToInt32(cc) >= 1 Then
            ToolOUT.Visible = True
            If show1 = True Then
                NotifyIcon1.Visible = False
                Dim frml As New frmLogin
                frml.Owner = Me
                Dim cc1 As Boolean
                cc1 = frml.gHelp()
                If cc1 = False Then
                    END1(False, "", Nothing)
                End If
            End If
            NotifyIcon1.Visible = True
            Call MLogin.funFrom權限表(Me) '開啟權限資料庫
        Else
            ToolOUT.Visible = False
        End If
        Call MLogin.funFrom一般模組開啟(Me) '開啟各模組的資料庫
        Call ck_user_state(AdoConn1) '檢查使用者出問題的地方
        mytable2.Dispose()
    End Sub

    ''' <summary>
    ''' Applies the configuration flags to the main screen. Rules run top to bottom and later ones
    ''' read the visibility and locations set by earlier ones, so moving a block changes the final
    ''' layout.
    ''' </summary>
    Private Sub CHVIS_畫面處理()
        LinkAP.Text = ""
        LinkAR.Text = ""
        If PuC764 = "A" Then
            panOut.Visible = True
            ToolInWork.Visible = True
        Else
            panOut.Visible = False
            ToolInWork.Visible = False
        End If
        ' The caption depends on both flags; for example puStoreSaleType = "B" with PuC26 = "B"
        ' gives the sales transaction caption, while PuC26 = "A" always gives the shipping
        ' caption.
        If puStoreSaleType = "A" Then
            If PuC26 = "A" Then
                ButtonPro1.Text = fw("銷售出貨")
            Else
                ButtonPro1.Text = fw("營業收入")
            End If
        Else
            If PuC26 = "A" Then
                ButtonPro1.Text = fw("銷售出貨")
            Else
                ButtonPro1.Text = fw("銷售交易")
            End If
        End If
        If PuC26 = "A" Then
            ButtonPro0.Visible = True : PictureBoxGR.Visible = True
        Else
            ButtonPro0.Visible = False : PictureBoxGR.Visible = False
        End If
        '---------------------------
        If PuC877 = "C" Then
            ButtonPro6.Visible = True
            ButtonPro7.Visible = True
            ButtonPro6.Text = "導入蝦皮訂單"
            ButtonPro7.Text = "蝦皮平台資料處理"
            ButtonPro6.Tag = "" : ButtonPro7.Tag = "" 'dll 報價單才會用到tag
        Else
            ButtonPro6.Text = "報價單"
            ButtonPro7.Text = "國外報價單"
            ButtonPro6.Tag = "1051" : ButtonPro7.Tag = "1073" 'dll 報價單才會用到tag
            If PuC107 = "A" Then
                ButtonPro6.Visible = True
                If ButtonPro0.Visible = True Then
                    PictureBoxGU.Visible = True
                Else
                    PictureBoxGU.Visible = False
                End If
            Else
                ButtonPro6.Visible = False
                PictureBoxGU.Visible = False
            End If
            ' For the quotation buttons there are four cases. A/A stacks ButtonPro7 (50×120) under
            ' ButtonPro6. A/B moves ButtonPro7 onto ButtonPro6's spot at 80×120 with its image,
            ' and the check below then hides ButtonPro6. B/A hides ButtonPro7. Any other pair
            ' hides ButtonPro7 and the connector picture.
            If PuC766 = "A" And PuC107 = "A" Then
                ButtonPro7.Visible = True
                ButtonPro7.Top = ButtonPro6.Top + ButtonPro6.Height
                ButtonPro7.Height = 50 : ButtonPro7.Width = 120
                ButtonPro7.BackgroundImage = My.Resources.Button_home_4
            ElseIf PuC766 = "A" And PuC107 = "B" Then
                ButtonPro7.Visible = True : ButtonPro6.Visible = True
                PictureBoxGU.Visible = True
                ButtonPro7.Location = ButtonPro6.Location
                ButtonPro7.Height = 80 : ButtonPro7.Width = 120
                ButtonPro7.BackgroundImage = ButtonPro6.BackgroundImage
            ElseIf PuC766 = "B" And PuC107 = "A" Then
                ButtonPro7.Visible = False
            Else
                ButtonPro7.Visible = False : PictureBoxGU.Visible = False
            End If
            If PuC766 = "A" And PuC107 = "B" Then
                ButtonPro6.Visible = False
            End If
            If ButtonPro6.Visible = False Then
                PictureBoxGU.Visible = False
            End If
        End If
        '---------------------------
        If Pub_TestMode = True Then
            ToolTest.Visible = True
            ToolStripUp.Visible = False : ToolData.Visible = False : ButtonTeach.Visible = True : btnData.Visible = True
        Else
            ToolTest.Visible = False
            If PubDBType = "ACCESS" Then  ' 正式環境才有 網站上傳 功能
                ToolStripUp.Visible = True
            Else
                ToolStripUp.Visible = False
            End If
            ToolData.Visible = True
        End If
        If PuC161 = "A" Then
            Pub_ValueCard_name = fw("儲值號碼")
        Else
            Pub_ValueCard_name = fw("儲值號碼")
        End If
        ' The button slots are the label locations. Example: ButtonPro0 hidden with ButtonPro6 and
        ' ButtonPro7 both hidden puts ButtonPrn2 on Label5; ButtonPro0 visible with either
        ' quotation button shown puts it on Label4; every other case uses Label1.
        If ButtonPro0.Visible = False And ButtonPro6.Visible = True Then
            ButtonPro6.Location = Label5.Location
        Else
            ButtonPro6.Location = Label1.Location
        End If
        If ButtonPro0.Visible = False And ButtonPro6.Visible = False And ButtonPro7.Visible = False Then
            ButtonPrn2.Location = Label5.Location
        ElseIf ButtonPro0.Visible = True And (ButtonPro6.Visible = True Or ButtonPro7.Visible = True) Then
            ButtonPrn2.Location = Label4.Location
        Else
            ButtonPrn2.Location = Label1.Location
        End If

        ' If ButtonPro0 is hidden but a quotation button still sits on Label1, for example
        ' ButtonPro7 after taking ButtonPro6's spot, it is moved to Label5 and the connector
        ' picture is hidden.
        If (ButtonPro0.Visible = False And ButtonPro6.Visible = True And ButtonPro6.Location = Label1.Location) Then
            ButtonPro6.Location = Label5.Location : PictureBoxGU.Visible = False
        End If
        If (ButtonPro0.Visible = False And ButtonPro7.Visible = True And ButtonPro7.Location = Label1.Location) Then
            ButtonPro7.Location = Label5.Location : PictureBoxGU.Visible = False
        End If
        ' Whenever both quotation buttons are visible, ButtonPro7 is stacked again under
        ' ButtonPro6's final position at 50×120.
        If (ButtonPro6.Visible = True And ButtonPro7.Visible = True) Then
            ButtonPro7.Top = ButtonPro6.Top + ButtonPro6.Height
            ButtonPro7.Height = 50
            ButtonPro7.Width = 120
        End If
        ' The summary figures are refreshed before the link labels are placed under their buttons.
        Call new1()
        '------
        LinkLabelpur.Location = New Point(ButtonPro4.Location.X, ButtonPro4.Location.Y + ButtonPro4.Height + 2)
        LinkAR.Location = New Point(ButtonPrn4.Location.X, ButtonPrn4.Location.Y + ButtonPrn4.Height + 2)
        LinkAP.Location = New Point(LinkAR.Location.X, LinkAR.Location.Y + LinkAR.Height + 2)
        '----  suggest use DPI 以螢幕顯示大小 125%(1600x900) or 100%(1366x768) 144DPI/96DPI
        Dim HH As Integer = 0 : Dim ww As Integer = 0
        ' get_WH fills ww and HH by reference. A screen height of 720 or less shows the scaling
        ' warning and starts Timermsg2, and 768 or less moves the three bottom links to Y = 555.
        ' So 768 moves the links without the warning, while 720 triggers both.
        Call Fun_App.get_WH(ww, HH)
        If HH <= 720 Then
            LinkLabelDPI.Text = fw("請變更您的螢幕設定，避免部份畫面被裁切")
            LinkLabelDPI.Visible = True
            Timermsg2.Enabled = True
        End If
        If HH <= 768 Then
            LinkLabel_PAY.Location = New Point(LinkLabel_PAY.Location.X, 555)
            LinkLabelTEST.Location = New Point(LinkLabelTEST.Location.X, 555)
            LinkLabelSALES.Location = New Point(LinkLabelSALES.Location.X, 555)
        End If
        '-------------------
        If PubDBType = "MSSQL" Then
            ' On MSSQL with Pub_access_havedata set and Pub_comppu_user False, the tour button is
            ' hidden and the help, pay and data buttons shift into the label slots it frees.
            If Pub_access_havedata AndAlso Pub_comppu_user = False Then
                ButtonTeach.Visible = False
                ButtonHELP.Location = LabelPLAY.Location
                btnPay.Location = LabelQUS.Location
                btnData.Location = LabelPAY.Location
            End If
        End If


        ' PuC836 = "B" shows only ButtonPrn4. Otherwise ButtonPrn3 is shown and ButtonPrn5 follows
        ' PuC872 being "A".
        If PuC836 = "B" Then
            ButtonPrn4.Visible = True
            ButtonPrn3.Visible = False
            ButtonPrn5.Visible = False
        Else
            ButtonPrn4.Visible = False
            ButtonPrn3.Visible = True
            If PuC872 = "A" Then
                ButtonPrn5.Visible = True
            Else
                ButtonPrn5.Visible = False
            End If
        End If

        ' ButtonPrn2 is checked once more at the end: if it sits on Label5 while ButtonPro0 is
        ' visible, it moves to Label4 when a quotation button shows, or to Label1 when none does.
        If ButtonPrn2.Location = Label5.Location And ButtonPro0.Visible = True Then
            If ButtonPro6.Visible = True Or ButtonPro7.Visible = True Then
                ButtonPrn2.Location = Label4.Location
            Else
                ButtonPrn2.Location = Label1.Location
            End If
        End If

    End Sub
    ''' <summary>
    ''' Refreshes the main screen's summaries in a fixed order: today's, this month's and this
    ''' year's sales, then orders and unhandled orders, as the inline comments name them.
    ''' </summary>
    Private Sub new1()
        Call SHOW_TBB009L() '本日銷售
        Call SHOW_TBB009Q() '本月銷售
        Call SHOW_TBB009QEN() '年銷售
        Call ShowTrack() '訂單
        Call ShowRemind() '未處理訂單
    End Sub
    ''' <summary>
    ''' Shows prnSaleYearGroup modally through its form-name instance rather than a new object, so
    ''' it stays the same instance across clicks unless that instance is disposed.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)
        prnSaleYearGroup.ShowDialog()

    End Sub

End Class
