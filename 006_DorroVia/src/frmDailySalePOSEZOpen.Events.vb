Partial Public Class frmDailySalePOSEZOpen

    ' Handlers of the seat screen, as frmDailySalePOSEZ (the sale screen it opens) has the same menus.

    Private Sub frmDailySalePOSEZOpen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MeCaption = Me.Text
        lblTime.Text = Format(Now, "yyyy/MM/dd HH:mm")
    End Sub

    ' as in frmACS.vb
    Private Sub frmDailySalePOSEZOpen_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        SubAutoFromX(Me, PrevResizeX, PrevResizeY)
    End Sub

    ''' <summary>The clock (Timer1 ticks each minute).</summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        lblTime.Text = Format(Now, "yyyy/MM/dd HH:mm")
    End Sub

    ''' <summary>A seat: the sale screen opens on it (frmDailySalePOSEZ keeps the seat in LabelTBID and hides itself when done).</summary>
    Private Sub a001_Click(sender As Object, e As EventArgs) Handles a001.Click, a002.Click, a003.Click, a004.Click, a005.Click, a006.Click, a007.Click, a008.Click, a009.Click, a010.Click, a011.Click, a012.Click, a013.Click, a014.Click, a015.Click, a016.Click, a017.Click, a018.Click, a019.Click, a020.Click, a021.Click, a022.Click, a023.Click, a024.Click, a025.Click
        frmDailySalePOSEZ1.LabelTBID.Text = CType(sender, Button).Name
        frmDailySalePOSEZ1.Owner = Me
        frmDailySalePOSEZ1.ShowDialog()
    End Sub

    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    ' as in frmdailysalePOSEZ.5.vb; FrmOptionPos opens its POS page for this owner with auto_index "D".
    Private Sub 設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 設定ToolStripMenuItem.Click
        Dim FX As New FrmOptionPos
        FX.Owner = Me
        FX.auto_index = "D"
        FX.gHelp()
    End Sub

    ' as in frmdailysalePOSEZ.5.vb
    Private Sub 原始銷售單據ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 原始銷售單據ToolStripMenuItem.Click
        Dim f As New frmDailySale
        f.Owner = Me
        f.ShowDialog()
    End Sub

    ' as 原始銷退單據ToolStripMenuItem1 in frmDailySalePOSEZ.8.vb
    Private Sub 銷退單據ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 銷退單據ToolStripMenuItem.Click
        Dim objfrm As New frmReturnSale
        objfrm.Owner = Me
        objfrm.ShowDialog()
        objfrm.Close() : objfrm.Dispose()
    End Sub

    ''' <summary>櫃台支出 ("0") and 其他收入 ("1"), as in frmDailySalePOSEZ.9.vb.</summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click, 其他收入ToolStripMenuItem.Click
        Dim frm_OTHER2 As New frmOtherDS
        frm_OTHER2.Owner = Me
        frm_OTHER2.gHelp_POS(If(sender Is 其他收入ToolStripMenuItem, "1", "0"), True, "[_pos]")
        frm_OTHER2.Close()
        frm_OTHER2.Dispose()
    End Sub

    ' as 交接班ToolStripMenuItem in frmDailySalePOSEZ.9.vb
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Dim frm_OTHER1 As New frmHandover
        frm_OTHER1.gHelp(Fun_Days.PuWarehouse)
        frm_OTHER1.Close()
        frm_OTHER1.Dispose()
    End Sub

    ' as 報表StripMenuItem1 in frmDailySalePOSEZ.12.vb
    Private Sub 報表StripMenuItem3_Click(sender As Object, e As EventArgs) Handles 報表StripMenuItem3.Click
        If MLogin.pro_mode_all("F04", True, True, "") = False Then Return
        Dim f1 As New frmMainprnSale2
        f1.Owner = Me
        Fun_Days.DIMSUB(f1)
        f1.ButtonS1.Checked = True
        f1.ShowDialog()
    End Sub

    ' as in frmDailySalePOSEZ.8.vb: the orders to pick up in store, a month either side of today.
    Private Sub 店取ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 店取ToolStripMenuItem.Click
        Dim objfrmA As New frmCustOrderIn2
        objfrmA.Owner = Me
        objfrmA.gHelp(Me.Name, "", Now.AddMonths(-1).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture), Now.AddMonths(1).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture), True, "", "1")
        objfrmA.Close()
    End Sub

    ''' <summary>The lessons (教學), with the codes of frmDailySalePOSEZ.7.vb's 位置教學 items.</summary>
    Private Sub 打單ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 打單ToolStripMenuItem.Click, 換位ToolStripMenuItem.Click, 拆位ToolStripMenuItem.Click, 併位ToolStripMenuItem.Click, 保留ToolStripMenuItem.Click, 消費時間限制ToolStripMenuItem.Click, 提醒ToolStripMenuItem.Click
        Dim items() As ToolStripMenuItem = {打單ToolStripMenuItem, 換位ToolStripMenuItem, 拆位ToolStripMenuItem, 併位ToolStripMenuItem, 保留ToolStripMenuItem, 消費時間限制ToolStripMenuItem, 提醒ToolStripMenuItem}
        Dim i As Integer = Array.IndexOf(items, sender)
        frmHelp.gHelp(If(i = 0, "P-02", "P-02-" & i))
    End Sub

    ' as in frmDailySalePOSEZ.Added2.vb and frmDailySalePOSEZ.7.vb (交接班ToolStripMenuItem1).
    Private Sub 教學ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 教學ToolStripMenuItem.Click
        frmHelp.gHelp("P-01")
    End Sub

    Private Sub 交接班ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 交接班ToolStripMenuItem.Click
        frmHelp.gHelp("P-00")
    End Sub

    ''' <summary>The seat actions (打單, 換位, 拆位, 併位, 保留, 提醒) take the look of RbP_CheckedChanged in frmDailySalePOSEZ.4.vb.</summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        rb.FlatStyle = If(rb.Checked, FlatStyle.Standard, FlatStyle.Popup)
        rb.ForeColor = If(rb.Checked, Color.DarkRed, Color.Black)
    End Sub

End Class
