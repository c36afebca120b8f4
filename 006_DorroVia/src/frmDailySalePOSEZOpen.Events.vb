Partial Public Class frmDailySalePOSEZOpen

    ' Handlers of the seat screen, as frmDailySalePOSEZ (the sale screen it opens) has the same menus.

    Private Sub frmDailySalePOSEZOpen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MeCaption = Me.Text
        lblTime.Text = Format(Now, "yyyy/MM/dd HH:mm")
        lflgtable.Text = "" : Lb1.Text = "1" : Lb2.Text = "1"
        ShowAreas()
        b01_Click(b01, EventArgs.Empty)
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

    ''' <summary>The seats of TBB009TB as the last refresh read them.</summary>
    Private mySeats As New DataTable
    Private Const AreasOnPage As Integer = 8, SeatsOnPage As Integer = 25

    ''' <summary>The seat of button b: the area chosen (Labelarea) and its number on the area's seat pages (Label3), as 03-027.</summary>
    Private Function SeatID(ByVal b As Button) As String
        Return Labelarea.Text & "-" & Format((CInt(Val(Label3.Text)) - 1) * SeatsOnPage + CInt(Val(b.Name.Substring(1))), "000")
    End Function

    ''' <summary>The area buttons of the area page Lb1 (of Lb2): b01..b08 are the areas (page - 1) * 8 + 1 ..; the chosen one in dark red.</summary>
    Private Sub ShowAreas()
        Dim first As Integer = (CInt(Val(Lb1.Text)) - 1) * AreasOnPage
        For Each b As Button In {b01, b02, b03, b04, b05, b06, b07, b08}
            Dim area As String = Format(first + CInt(b.Name.Substring(1)), "00")
            b.Text = fw("區域") & " " & area : b.Tag = area
            b.ForeColor = If(area = Labelarea.Text, Color.DarkRed, Color.Black)
        Next
    End Sub

    ''' <summary>An area: its seats from the first page.</summary>
    Private Sub b01_Click(sender As Object, e As EventArgs) Handles b01.Click, b02.Click, b03.Click, b04.Click, b05.Click, b06.Click, b07.Click, b08.Click
        Labelarea.Text = CType(sender, Button).Tag & ""
        Label3.Text = "1" : Label5.Text = "1" : lflgtable.Text = ""
        ShowAreas()
        Timer2_Tick(Timer2, EventArgs.Empty)
    End Sub

    ''' <summary>上一頁/下一頁 of the areas (btnAPu/btnAPd, Lb1 of Lb2) and of the seats (btnTPu/btnTPd, Label3 of Label5); the next page
    ''' is always there, and counts from then on.</summary>
    Private Sub btnAPu_Click(sender As Object, e As EventArgs) Handles btnAPu.Click, btnAPd.Click, btnTPu.Click, btnTPd.Click
        Dim areas As Boolean = sender Is btnAPu OrElse sender Is btnAPd
        Dim page As Label = If(areas, Lb1, Label3), pages As Label = If(areas, Lb2, Label5)
        Dim n As Integer = CInt(Val(page.Text)) + If(sender Is btnAPd OrElse sender Is btnTPd, 1, -1)
        If n < 1 Then Exit Sub
        page.Text = n.ToString
        If n > CInt(Val(pages.Text)) Then pages.Text = n.ToString
        If areas Then ShowAreas() Else Timer2_Tick(Timer2, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A seat, as the action chosen says: 打單 opens the sale screen on it (frmDailySalePOSEZ keeps the seat in LabelTBID and hides itself
    ''' when done); 保留 holds a free seat (C01 保留) or frees a held one; 提醒 sets the minutes a taken seat may stay (C03), after which its
    ''' picture turns to timeUp. 換位, 拆位 and 併位 take the taken seat first (kept in lflgtable), then the other: 換位 moves its guests to a
    ''' free seat, 拆位 opens a free seat on the same sale, time and limit, 併位 joins them, with their sale, to a taken seat and frees theirs.
    ''' </summary>
    Private Sub a001_Click(sender As Object, e As EventArgs) Handles a001.Click, a002.Click, a003.Click, a004.Click, a005.Click, a006.Click, a007.Click, a008.Click, a009.Click, a010.Click, a011.Click, a012.Click, a013.Click, a014.Click, a015.Click, a016.Click, a017.Click, a018.Click, a019.Click, a020.Click, a021.Click, a022.Click, a023.Click, a024.Click, a025.Click
        Dim seat As String = SeatID(CType(sender, Button))
        If RadioButton1.Checked Then
            frmDailySalePOSEZ1.LabelTBID.Text = seat
            frmDailySalePOSEZ1.Owner = Me
            frmDailySalePOSEZ1.ShowDialog()
            Exit Sub
        End If
        Dim row As DataRow = mySeats.Select("A01='" & seat.Replace("'", "''") & "'").FirstOrDefault
        Dim msg As String = ""
        Try
            If RadioButton5.Checked Then
                If row Is Nothing Then
                    SqlExecP(AdoConn1, "insert into TBB009TB (A01,C01,C02,C03) values (?,?,?,0)", seat, fw("保留"), Format(Now, "yyyy/MM/dd HH:mm"))
                ElseIf Trim(row("C01") & "") = fw("保留") Then
                    SqlExecP(AdoConn1, "delete from TBB009TB where A01=?", seat)
                Else
                    msg = fw("位置已有客人:") & " " & seat
                End If
            ElseIf RadioButton6.Checked Then
                If row Is Nothing Then
                    msg = fw("位置沒有客人:") & " " & seat
                Else
                    Dim mins As String = InputBox(fw("請輸入消費時間限制(分鐘)"), RadioButton6.Text & " " & seat, CDBL_X(row("C03")).ToString).Trim
                    If mins <> "" Then SqlExecP(AdoConn1, "update TBB009TB set C03=? where A01=?", CDBL_X(mins), seat)
                End If
            ElseIf lflgtable.Text = "" Then
                If row Is Nothing Then msg = fw("請先點選有客人的位置") Else lflgtable.Text = seat : msg = seat & " → " & fw("請點選要") & Panel1.Controls.OfType(Of RadioButton).First(Function(x) x.Checked).Text & fw("的位置")
            Else
                Dim src As String = lflgtable.Text
                lflgtable.Text = ""
                If src = seat Then
                ElseIf RadioButton4.Checked Then
                    Dim sale As String = mySeats.Select("A01='" & src.Replace("'", "''") & "'").Select(Function(x) Trim(x("C01") & "")).FirstOrDefault & ""
                    If row Is Nothing Then
                        msg = fw("位置沒有客人:") & " " & seat
                    Else
                        If sale <> "" AndAlso sale <> fw("保留") Then SqlExecP(AdoConn1, "update TBB009TB set C01=? where A01=?", sale, seat)
                        SqlExecP(AdoConn1, "delete from TBB009TB where A01=?", src)
                    End If
                ElseIf row IsNot Nothing Then
                    msg = fw("位置已有客人:") & " " & seat
                ElseIf RadioButton2.Checked Then
                    SqlExecP(AdoConn1, "update TBB009TB set A01=? where A01=?", seat, src)
                Else
                    SqlExecP(AdoConn1, "insert into TBB009TB (A01,C01,C02,C03) select ?,C01,C02,C03 from TBB009TB where A01=?", seat, src)
                End If
            End If
        Catch ex As Exception
            msg = ex.Message
        End Try
        If msg = "" OrElse lflgtable.Text = "" Then Timer2_Tick(Timer2, EventArgs.Empty)
        If msg <> "" Then LabLoadmsg.Text = msg : LabLoadmsg.Visible = True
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

    ' as in frmDailySalePOSEZ.Added.vb and frmDailySalePOSEZ.7.vb (交接班ToolStripMenuItem1).
    Private Sub 教學ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 教學ToolStripMenuItem.Click
        frmHelp.gHelp("P-01")
    End Sub

    Private Sub 交接班ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 交接班ToolStripMenuItem.Click
        frmHelp.gHelp("P-00")
    End Sub

    ''' <summary>The seat actions (打單, 換位, 拆位, 併位, 保留, 提醒) take the look of RbP_CheckedChanged in frmDailySalePOSEZ.4.vb.</summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        lflgtable.Text = "" : LabLoadmsg.Visible = False
        rb.FlatStyle = If(rb.Checked, FlatStyle.Standard, FlatStyle.Popup)
        rb.ForeColor = If(rb.Checked, Color.DarkRed, Color.Black)
    End Sub

    ''' <summary>The seats (TBB009TB: A01 the seat, C01 the sale or 保留, C02 opened at, C03 minutes allowed) every 5 seconds: a taken seat of
    ''' the page shows when it was opened (and when its time ends) in the font of Labelfontc with its picture (UnChecked, or time/timeUp
    ''' with a time limit); a free one its number in the font of Labelfonto. The pages counted (Label5, Lb2) reach the last seat taken.</summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Try
            Dim dt As DataTable = SqlTableP(AdoConn1, "select A01,C01,C02,C03 from TBB009TB")
            mySeats = dt
            For Each r As DataRow In dt.Rows
                Dim id() As String = Trim(r("A01") & "").Split("-"c)
                If id.Length <> 2 Then Continue For
                If CInt(Val(id(0))) > AreasOnPage * CInt(Val(Lb2.Text)) Then Lb2.Text = ((CInt(Val(id(0))) - 1) \ AreasOnPage + 1).ToString
                If id(0) = Labelarea.Text AndAlso CInt(Val(id(1))) > SeatsOnPage * CInt(Val(Label5.Text)) Then Label5.Text = ((CInt(Val(id(1))) - 1) \ SeatsOnPage + 1).ToString
            Next
            For Each b As Button In GroupBox2.Controls.OfType(Of Button)()
                Dim r() As DataRow = dt.Select("A01='" & SeatID(b).Replace("'", "''") & "'")
                Dim look As Label = If(r.Length = 0, Labelfonto, Labelfontc)
                b.Font = look.Font : b.ForeColor = look.ForeColor
                b.Text = SeatID(b) : b.Image = Nothing
                If r.Length = 0 Then Continue For
                If Trim(r(0)("C01") & "") = fw("保留") Then b.Text &= vbCrLf & fw("保留")
                Dim opened As Date = CDate(r(0)("C02")), mins As Double = CDBL_X(r(0)("C03"))
                b.Text &= vbCrLf & Format(opened, "HH:mm") & If(mins > 0, " - " & Format(opened.AddMinutes(mins), "HH:mm"), "")
                b.Image = ImageList1.Images(If(mins <= 0, "UnChecked.jpg", If(Now >= opened.AddMinutes(mins), "timeUp.png", "time.png")))
            Next
            LabLoadmsg.Visible = lflgtable.Text <> ""
        Catch ex As Exception
            ' Without the database the seats cannot be read: the refresh stops and says why.
            Timer2.Enabled = False
            LabLoadmsg.Text = ex.Message : LabLoadmsg.Visible = True
        End Try
    End Sub

    ''' <summary>The employee card message goes away after its time (as Timer3 of frmDailySalePOSEZ).</summary>
    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        Timer3.Enabled = False
        LabelEmpLoad.Visible = False
        LabelEmpLoad.Text = ""
    End Sub

    ''' <summary>With employee cards in use (PuC764 "A") a swipe goes into the hidden box TxtBackDay while the seat screen has the focus.</summary>
    Private Sub Timercard_Tick(sender As Object, e As EventArgs) Handles Timercard.Tick
        If PuC764 <> "A" Then Timercard.Enabled = False : Exit Sub
        If Me.ContainsFocus AndAlso Not TxtBackDay.Focused Then TxtBackDay.Focus()
    End Sub

    ''' <summary>An employee card swiped (Enter) clocks the employee in (fun_EmpCardin) and shows who, as sub_EmpCard of
    ''' frmDailySalePOSEZ does.</summary>
    Private Sub TxtBackDay_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBackDay.KeyPress
        If e.KeyChar <> vbCr Then Exit Sub
        e.Handled = True
        Dim card As String = TxtBackDay.Text.Trim
        TxtBackDay.Text = ""
        If PuC764 <> "A" OrElse card = "" Then Exit Sub
        Dim er As String = ""
        Dim xa() As String = fun_EmpCardin(AdoConn1, card, er).Split("|"c)
        If er <> "" Then
            LabelEmpLoad.Text = fw("刷卡失敗 原因:" + er)
        Else
            GP員工碼 = xa(0).Trim : GP員工姓名 = xa(1).Trim
            LabelEmpLoad.Text = PuWarehouse_Name.Trim & vbCrLf & xa(2).Trim & " " & xa(3).Trim & vbCrLf & vbCrLf & GP員工碼 & " " & GP員工姓名 & vbCrLf
            LabelEmpLoad.BackColor = UnLockColor
        End If
        LabelEmpLoad.Visible = True
        Timer3.Interval = 1500
        Timer3.Enabled = True
    End Sub

    ''' <summary>計時收費: its lesson, P-08 (the one code of the P series the POS lessons leave free).</summary>
    Private Sub 計時收費ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 計時收費ToolStripMenuItem.Click
        frmHelp.gHelp("P-08")
    End Sub

End Class
