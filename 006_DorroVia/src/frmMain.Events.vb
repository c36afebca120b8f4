Partial Public Class frmMain

    Private Sub frmMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, False, "")
    End Sub

    ''' <summary>分析: the analysis menu (item console, sales, customers' after-sales).</summary>
    Private Sub ToolItemMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolItemMain.Click
        Panel1.Visible = True
        Panel1.BringToFront()
    End Sub

    Private Sub Button13_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button13.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>The analysis menu's screens: 商品主控台, 業績分析 and 顧客售後分析.</summary>
    Private Sub Button_Analysis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_1072.Click, Button_1111.Click, Button_1112.Click
        Panel1.Visible = False
        Dim f As Form
        If sender Is Button_1072 Then
            f = New frmItemMain
        ElseIf sender Is Button_1111 Then
            f = New frmStoreMain
        Else
            f = New frmCustMain
        End If
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
        TxtBackDay.Focus()
    End Sub

    ''' <summary>The receivable and payable amounts under 帳款 open the same screen as its button.</summary>
    Private Sub LinkARAP_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAR.LinkClicked, LinkAP.LinkClicked
        Button15_Click(ButtonPrn4, System.EventArgs.Empty)
    End Sub

    ''' <summary>An amount link shows only while it has an amount.</summary>
    Private Sub LinkARAP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkAR.TextChanged, LinkAP.TextChanged
        CType(sender, LinkLabel).Visible = CType(sender, LinkLabel).Text.Trim <> ""
    End Sub

    ''' <summary>採購建議: the purchase suggestions, then the count again.</summary>
    Private Sub LinkLabelpur_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelpur.LinkClicked
        Dim f As New frmPurchaseProposal
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
        main_open_pur()
    End Sub

    ''' <summary>The tray icon and its 開啟 item bring the window back.</summary>
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick, 開啟ToolStripMenuItem.Click
        Show()
        If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
        Activate()
    End Sub

    Private Sub 關閉ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 關閉ToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>Starts the POS screen once, shortly after the start, when it is set to start by itself.</summary>
    Private Sub Timer_auto_POS_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_auto_POS.Tick
        Timer_auto_POS.Stop()
        AA03.Visible = False
        If my_le_ToolPos_Enebled Then ToolPos_Click(ToolPos, System.EventArgs.Empty)
    End Sub

    ''' <summary>The screen-size warning goes away after its time.</summary>
    Private Sub Timermsg2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timermsg2.Tick
        Timermsg2.Enabled = False
        LinkLabelDPI.Visible = False
    End Sub

    ''' <summary>The guide's hint 系統主功能區 goes away when it is clicked.</summary>
    Private Sub AA05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AA05.Click
        AA05.Visible = False : AA07.Visible = False
    End Sub

    ''' <summary>Prints the waybills that frmMainprnSender handed over (pubdt_Main_prn貨運單), by the platform of pub_Main_prn貨運單Type.</summary>
    Private Sub BackgrWorkprn_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgrWorkprn.DoWork
        Dim dt As DataTable = pubdt_Main_prn貨運單
        Select Case pub_Main_prn貨運單Type
            Case "(shopee_API)" : e.Result = fun_prn_蝦皮_貨運單_V2(dt)
            Case "(ruten)" : e.Result = fun_prn_露天_貨運單(dt)
            Case "(bidyahoo)" : e.Result = fun_prn_雅虎拍賣_貨運單(dt)
            Case "(7-11)" : e.Result = fun_prn_711_貨運單(dt)
            Case "(shopee_API)(ruten)(bidyahoo)" : e.Result = fun_prn_蝦皮雅虎露天_貨運單(dt)
            Case "KERRY_API" : e.Result = fun_prn_大榮_貨運單(dt)
        End Select
    End Sub

    ''' <summary>The daily copy of the Access database, to the same two backup names as at the start.</summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        bk_accessdb(PuMyDBBackUp, PuMyDBBackUpZip)
    End Sub

    ''' <summary>刷天數: once a day the trial data moves up to today again, as at the start.</summary>
    Private Sub BackgroundWorker3_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        If PubDBType = "ACCESS" AndAlso Pub_TestMode Then subUpdateTestDate(AdoConn1)
    End Sub

    ''' <summary>The purchase suggestions (TBA011.C36, C37) worked out again; the count is reported.</summary>
    Private Sub BackgroundWorkerPur_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerPur.DoWork
        Dim I1 As Integer = 0, strmg1 As String = ""
        pub_Up_Pr_ITEMC36C37(AdoConn1, Cdays, "", "", "", "", True, True, "", "", strmg1, Nothing, Nothing, "", "", I1, "", "")
        BackgroundWorkerPur.ReportProgress(100, I1)
        e.Result = strmg1
    End Sub

    Private Sub BackgroundWorkerPur_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerPur.ProgressChanged
        LinkLabelpur.Text = fw("採購建議:" & CStr(e.UserState))
    End Sub

    Private Sub BackgroundWorkerPur_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerPur.RunWorkerCompleted
        If e.Error Is Nothing AndAlso CStr(e.Result & "") <> "" Then show_leftmsg(False, CStr(e.Result), fw("採購建議"))
        main_open_pur()
    End Sub

    ''' <summary>Debug狀態Main 訊息啟動: the main window's debug messages on or off.</summary>
    Private Sub ButTest2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButTest2.Click
        leMainDebug = Not leMainDebug
    End Sub

    ''' <summary>其他收支: the print of the other income (shown beside the other-expense screens when PuC872 is "A").</summary>
    Private Sub ButtonPrn5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrn5.Click
        Dim aa As New frmOtherDS1prn
        aa.Owner = Me
        aa.ShowDialog()
        aa.Dispose()
        TxtBackDay.Focus()
    End Sub

    ''' <summary>儲值提醒: the prepayments to remind of (dtRemind), then the count again.</summary>
    Private Sub LKRemind_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKRemind.LinkClicked
        Dim f As New frmMainRemind
        f.Owner = Me
        f.gHelp(dtRemind)
        f.Dispose()
        TxtBackDay.Focus()
        ShowRemind()
    End Sub

    ''' <summary>The card-swipe message goes when it is clicked, or after Timermsg3's time.</summary>
    Private Sub LabelEmpLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelEmpLoad.Click, Timermsg3.Tick
        Timermsg3.Enabled = False
        LabelEmpLoad.Visible = False
    End Sub

    ''' <summary>The screen-size warning opens Windows' display settings.</summary>
    Private Sub LinkLabelDPI_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelDPI.LinkClicked
        Try
            call_process("desk.cpl")
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    ''' <summary>The e-invoice number notice stays up until it is closed.</summary>
    Private Sub LinkLabelSALES_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelSALES.LinkClicked
        show_leftmsg(True, LinkLabelSALES.Text, fw("電子發票"))
    End Sub

    ''' <summary>The orders to ship: the order screen, then the count again.</summary>
    Private Sub LinkLabelTBB009L_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelTBB009L.LinkClicked
        Dim fr As New frmCustOrder
        fr.Owner = Me
        fr.ShowDialog()
        fr.Dispose()
        TxtBackDay.Focus()
        SHOW_TBB009L()
    End Sub

    ''' <summary>The open quotations: the quotation screen, then the count again.</summary>
    Private Sub LinkLabelTBB009Q_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelTBB009Q.LinkClicked
        Dim fr As New frmQuotation
        fr.Owner = Me
        fr.ShowDialog()
        fr.Dispose()
        TxtBackDay.Focus()
        SHOW_TBB009Q()
    End Sub

    Private Sub LinkLabelTBB009QEN_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelTBB009QEN.LinkClicked
        Dim fr As New frmQuotationEn
        fr.Owner = Me
        fr.ShowDialog()
        fr.Dispose()
        TxtBackDay.Focus()
        SHOW_TBB009QEN()
    End Sub

    ''' <summary>清空資料，並切換【正式模式】: the same switch as the tool bar's 正式模式.</summary>
    Private Sub LinkLabelTEST_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelTEST.LinkClicked
        ToolTest_Click(ToolTest, System.EventArgs.Empty)
    End Sub

    ''' <summary>成為正式會員: the payment screen, as 支付費用.</summary>
    Private Sub LinkLabel_PAY_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_PAY.LinkClicked
        btnPay_Click(btnPay, System.EventArgs.Empty)
    End Sub

    ''' <summary>追蹤: the customers' follow-ups (顧客售後分析), then the count again.</summary>
    Private Sub lkTrack_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkTrack.LinkClicked
        Dim f As New frmCustMain
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
        TxtBackDay.Focus()
        ShowTrack()
    End Sub

    ''' <summary>The queued mails (mail_tb) and the batch mails (mail_tbtemp, queued by frmSMailSales) go out in the background when there are any.</summary>
    Private Sub TimerRunSendMail_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRunSendMail.Tick
        If mail_tb Is Nothing Then Exit Sub
        If mail_tb.Rows.Count > 0 AndAlso Not BackgroundWorkerMail.IsBusy Then BackgroundWorkerMail.RunWorkerAsync()
        If mail_tbtemp.Rows.Count > 0 AndAlso Not BackgroundWorkerMail_bitch.IsBusy Then BackgroundWorkerMail_bitch.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorkerMail_bitch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerMail_bitch.DoWork
        If BackgroundWorkerMail_bitch.CancellationPending Then e.Cancel = True : Return
        Send_Email(True)
    End Sub

    ''' <summary>
    ''' With employee cards in use (PuC764 "A") the main window keeps the focus in TxtBackDay: a card
    ''' swiped there (ending in Enter) clocks the employee in (fun_EmpCardin) and the card-swipe message
    ''' shows, as the POS does.
    ''' </summary>
    Private Sub TxtBackDay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBackDay.KeyPress
        If e.KeyChar <> ChrW(Keys.Return) Then Exit Sub
        e.Handled = True
        Dim card As String = TxtBackDay.Text.Trim
        TxtBackDay.Text = ""
        If PuC764 <> "A" OrElse card = "" Then Exit Sub
        Dim er As String = ""
        Dim xa() As String = fun_EmpCardin(AdoConn1, card, er).Split("|"c)
        If er <> "" Then
            LabelEmpLoad.Text = fw("刷卡失敗 原因:") & er
        Else
            LabelEmpLoad.Text = PuWarehouse_Name.Trim & vbCrLf & xa(2) & " " & xa(3) & vbCrLf & vbCrLf & Trim(xa(0)) & " " & Trim(xa(1))
        End If
        LabelEmpLoad.Visible = True : LabelEmpLoad.BringToFront()
        Timermsg3.Enabled = True
    End Sub

    ''' <summary>網購: the online shops' orders into the program (訂單資料匯入), then the count of orders again.</summary>
    Private Sub ToolStripEC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripEC.Click
        Dim f As New frmCustOrderInput
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
        TxtBackDay.Focus()
        SHOW_TBB009L()
    End Sub

    ''' <summary>A click on the window's background closes the analysis menu.</summary>
    Private Sub ToolStripContainer1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripContainer1.Click
        Panel1.Visible = False
        TxtBackDay.Focus()
    End Sub

    ''' <summary>蝦皮: the Shopee orders into the program, as the order button does.</summary>
    Private Sub ToolStripSP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSP.Click
        Dim fr1 As New EZRpWork.frmCustOrderInput_API_V2
        Dim strPara As String = PubLoginID.Trim() + "/a" + fun_truefalse01(pub_size_color) + "/a" + fun_truefalse01(Pub_USE_XYZ012) + "/a" +
            fun_truefalse01(Pub_USE_XYZ013) + "/a" + fun_truefalse01(XYZ013_SHOWMSG) + "/a" + fun_truefalse01(XYZ012_SHOWMSG)
        Dim strErr As String = ""
        If Not fr1.gHelp_EZ(AdoConn1, strPara, strErr) Then MsgBox_fw(strErr, MsgBoxStyle.OkOnly, "")
        fr1.Dispose()
        TxtBackDay.Focus()
        SHOW_TBB009L()
    End Sub

    ''' <summary>A click on the date and time brings the main window's figures up to date.</summary>
    Private Sub ToolStripLabel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        SHOW_ALL()
    End Sub

    ''' <summary>行動 (手機、平板跨平台功能): the maker's cloud app page for this account (LinkLabel1_LinkClicked).</summary>
    Private Sub Toolcell_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Toolcell.Click
        LinkLabel1_LinkClicked(sender, Nothing)
    End Sub

End Class
