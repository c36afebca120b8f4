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

End Class
