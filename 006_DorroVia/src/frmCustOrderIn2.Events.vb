Partial Public Class frmCustOrderIn2

    ''' <summary>
    ''' When the date box filters on the shipping date (ckDateL tag "B"), its caption follows the
    ''' chosen status: waiting orders by their shipping date, shipped ones by the day they shipped.
    ''' </summary>
    Private Sub ComboC45_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC45.SelectionChangeCommitted
        If ckDateL.Tag = "B" Then
            ckDate.Text = IIf(Trim(ComboC45.SelectedValue & "") = "1", fw("出貨日期"), fw("已出貨日"))
        End If
    End Sub

    ''' <summary>The X button of the panOut panel closes that panel.</summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        panOut.Visible = False
    End Sub

    ''' <summary>The X button of the panOut1 panel closes that panel (Button2_Click closes the form for Cancel).</summary>
    Private Sub Button2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        panOut1.Visible = False
    End Sub

    ''' <summary>The stage of the stock allotment running in BackgroundWorkerBKCk; the controls it locks come back in RunWorkerCompleted.</summary>
    Private Sub BackgroundWorkerBKCk_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerBKCk.ProgressChanged
        Dim sec As Integer = CInt(Now.Subtract(mytimeBegin).TotalSeconds)
        Select Case e.ProgressPercentage
            Case 1
                Button3.Enabled = False : Cancel.Enabled = False : LinkLabsppAPI.Enabled = False
                CheckBox1.Enabled = False : LinkLabel3.Enabled = False
                DataGridView1.Enabled = False : DataGridView2.Enabled = False : DataGridView3.Enabled = False
                Button3.Text = fw("配貨中")
            Case 2
                myTime配貨 = sec
                Button3.Text = fw("排序中")
            Case 3
                myTime排序 = sec - myTime配貨
                Button3.Text = fw("變色中")
        End Select
        Button3.Refresh()
    End Sub

    ''' <summary>After an order is edited (ShowGrid2 with mainEditup) the stock is allotted again, as BackgroundWorkerBKCk does.</summary>
    Private Sub BackgroundWorkerEdit_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerEdit.DoWork
        Dim fbiz As New EZTSlogic.Business
        mytimeBegin = Now
        If CC45X <> "3" Then
            fbiz.pubItemAllotP3(mydt2, mydt, myTBB005, PuC153)
        Else
            fbiz.pubItemAllotP4(mydt2, mydt, myTBB005, PuC153)
        End If
    End Sub

    ''' <summary>流程: the shipping and printing steps (panPRN_O); the function panel closes.</summary>
    Private Sub btnOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOut.Click
        panPRN_O.Visible = Not panPRN_O.Visible
        If panPRN_O.Visible Then panPRN.Visible = False : panPRN_O.BringToFront()
    End Sub

    ''' <summary>功能: reports, batch invoice, batch delete, new order, SMS (panPRN).</summary>
    Private Sub btnPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrn.Click
        panPRN.Visible = Not panPRN.Visible
    End Sub

    Private Sub panPRN_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panPRN.VisibleChanged
        If panPRN.Visible Then panPRN_O.Visible = False : panPRN.BringToFront()
    End Sub

    Private Sub Button16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button16.Click
        panPRN_O.Visible = False
    End Sub

    Private Sub btnBC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBC.Click
        panB.Visible = False
    End Sub

    ''' <summary>The grid stays disabled while panOut or panB is shown, as panB_VisibleChanged does.</summary>
    Private Sub panOut_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panOut.VisibleChanged
        DataGridView1.Enabled = Not (panOut.Visible Or panB.Visible)
    End Sub

    ''' <summary>
    ''' Ticks the orders as LinkLabel7 sets: every order (Tag "A") or only those that can ship (not
    ''' shipped, intState not 2-4, as RunWorkerCompleted pre-ticks), at most TxtMaxQty; unticking clears all.
    ''' Button3 clears it with le出貨更新 set, which leaves the ticks alone.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If le出貨更新 Then Exit Sub
        DataGridView1.EndEdit()
        Dim nMax As Double = CDBL_X(TxtMaxQty.Text), n As Integer = 0
        For i As Integer = 0 To mydt.Rows.Count - 1
            Dim ck As Boolean = CheckBox1.Checked AndAlso n < nMax
            If ck AndAlso LinkLabel7.Tag <> "A" Then
                ck = Strings.Left(mydt.Rows(i)("C14") & "", 1) <> "3" AndAlso Not {"2", "3", "4"}.Contains(Trim(mydt.Rows(i)("intState") & ""))
            End If
            mydt.Rows(i)("CK") = IIf(ck, 1, 0)
            If ck Then n += 1
            If i < DataGridView1.RowCount Then
                DataGridView1.Rows(i).DefaultCellStyle.ForeColor = IIf(ck, Color.Navy, Color.Black)
                DataGridView1.Rows(i).DefaultCellStyle.SelectionForeColor = IIf(ck, Color.Navy, Color.Black)
            End If
        Next
    End Sub

    ''' <summary>The invoice way is kept in the ini file, where Load reads it back.</summary>
    Private Sub ComboinvType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboinvType.SelectionChangeCommitted
        ini_rw("frmCustOrderIn2", "ComboinvType", ComboinvType.SelectedValue & "", True, True)
    End Sub

    ''' <summary>The invoice choices show only when an invoice is to be made on shipping.</summary>
    Private Sub ckinv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckinv.CheckedChanged
        ComboinvType.Visible = ckinv.Checked
        Comboinv.Visible = ckinv.Checked
    End Sub

    ''' <summary>The logistics number is scanned in (txtB2) only when 刷入物流單號 is ticked; FormClosed saves the choice (C169).</summary>
    Private Sub ck169_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ck169.CheckedChanged
        txtB2.Visible = ck169.Checked
        PuC169 = IIf(ck169.Checked, "A", "B")
    End Sub

    ''' <summary>The date range filters only while its box is ticked.</summary>
    Private Sub ckDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckDate.CheckedChanged
        TxtC01L.Enabled = ckDate.Checked
        TxtC01R.Enabled = ckDate.Checked
    End Sub

    Private Sub txtKW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        If e.KeyChar = Chr(13) Then Button3_Click(Button3, EventArgs.Empty)
    End Sub

    ''' <summary>Shows the items and services of the clicked order, as RunWorkerCompleted does for the first.</summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt.Rows.Count Then Exit Sub
        If mydt.Rows(e.RowIndex)("A01") & "" = grid_order_no Then Exit Sub
        grid_index = e.RowIndex
        grid_order_no = mydt.Rows(e.RowIndex)("A01") & ""
        ShowGrid2(grid_order_no, "A", mydt.Rows(e.RowIndex)("出貨倉庫") & "", False, False)
        ShowGrid3(grid_order_no, "A", False)
    End Sub

    ''' <summary>A click in the tick column ticks the row (with Shift, the rows between, GRIDCK_SHIFT); 拆單 (GC11) opens the order's split
    ''' (frmCustOrderOpen) and queries the list again after a split.</summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = GC11 Then
            Dim f As New frmCustOrderOpen With {.Owner = Me}
            If f.gHelp(mydt.Rows(e.RowIndex)("A01") & "", mydt.Rows(e.RowIndex)("訂單倉庫") & "") Then Button3_Click(Button3, EventArgs.Empty)
            Exit Sub
        End If
        If e.RowIndex < 0 OrElse e.ColumnIndex <> GCK Then Exit Sub
        DataGridView1.EndEdit()
        If mydt.Rows(e.RowIndex)("CK") & "" = "1" Then
            GRIDCK_SHIFT(DataGridView1, e, GCK, "1", Color.Navy)
        Else
            GRIDCK_SHIFT(DataGridView1, e, GCK, "0", Color.Black)
        End If
    End Sub

    ''' <summary>A ticked order is shown in navy.</summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If e.RowIndex < 0 OrElse e.ColumnIndex <> GCK Then Exit Sub
        Dim c As Color = IIf(DataGridView1.Rows(e.RowIndex).Cells(GCK).Value & "" = "1", Color.Navy, Color.Black)
        DataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = c
        DataGridView1.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = c
    End Sub

    ''' <summary>A right click makes the row under the mouse the current one.</summary>
    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        If e.Button <> MouseButtons.Right OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
        DataGridView1_CellClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.Shift Then key_shift = True
    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        If Not e.Shift Then key_shift = False
    End Sub

    Private gvHome As New Dictionary(Of DataGridView, Rectangle)

    ''' <summary>Double-clicking a header fills the form with the grid; again puts it back (reGVitem, as frmCustOrderOpen).</summary>
    Private Sub DataGridView_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick, DataGridView2.ColumnHeaderMouseDoubleClick
        Dim gv As DataGridView = sender
        Dim iPic As Integer = IIf(gv Is DataGridView2, ItemColImage, 0)
        gv.BringToFront()
        If gvHome.ContainsKey(gv) Then
            Dim r As Rectangle = gvHome(gv)
            gvHome.Remove(gv)
            reGVitem(gv, r.Y, r.Width, r.Height, PuImageHight, iPic, False)
            gv.Left = r.X
        Else
            gvHome(gv) = gv.Bounds
            reGVitem(gv, 0, Me.ClientSize.Width, Me.ClientSize.Height, PuBigImageHight, iPic, True)
        End If
    End Sub

    Private Sub DataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError, DataGridView2.DataError, DataGridView3.DataError
        e.ThrowException = False
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>其他篩選: the extra filters (panOut1), which its X button closes.</summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        panOut1.Visible = Not panOut1.Visible
        If panOut1.Visible Then panOut1.BringToFront()
    End Sub

    ''' <summary>
    ''' 取得蝦皮物流單號(API): each ticked Shopee order (C86 "(shopee_API)", its order number and shop in the first two "€"
    ''' fields) gets the tracking number Shopee holds for it written back as its shipping number (C60); failures are listed.
    ''' </summary>
    Private Sub LinkLabsppAPI_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabsppAPI.LinkClicked
        DataGridView1.EndEdit()
        Dim sb As New System.Text.StringBuilder, n As Integer = 0
        For Each r As DataRow In mydt.Rows
            Dim f() As String = Trim(r("C86") & "").Split("€"c), no As String = "", msg As String = ""
            If CDBL_X(r("CK")) <> 1 OrElse f.Length < 2 OrElse String.Join("", f).IndexOf("(shopee_API)") < 0 Then Continue For
            If fun_蝦皮物流單號(CLng(Val(f(1))), f(0), no, msg) AndAlso no <> "" Then
                SqlP_Exec(AdoConn1, "update TBB009L set C60=? where A01=?", no, Trim(r("A01") & ""))
                n += 1
            Else
                sb.AppendLine(fw("訂單單號:") & r("A01") & " " & msg)
            End If
        Next
        If sb.Length > 0 Then fun_sbTxtopen(fw("以下訂單無法取得蝦皮物流單號"), sb)
        MsgBox_fw(fw("已取得蝦皮物流單號 ") & n, MsgBoxStyle.OkOnly, "")
        If n > 0 Then ShowGrid(True)
    End Sub

    ''' <summary>The help link goes with the Shopee link.</summary>
    Private Sub LinkLabsppAPI_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabsppAPI.VisibleChanged
        lkHelp.Visible = LinkLabsppAPI.Visible
    End Sub

    Private Sub lkSortX_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSortX.LinkClicked
        lkSortX_sub()
    End Sub

    Private Sub frmCustOrderIn2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Fun_App.Power_show(Me, True, myFromID)
    End Sub

    Private Sub frmCustOrderIn2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width : PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        AA03.Left = CInt(DataGridView1.Width / 2 - AA03.Width / 2)
    End Sub

    ''' <summary>
    ''' After the labels were printed (Button6 starts this), the orders printed (pub_dt_PDF_印出貨單成功)
    ''' count one more logistics print in the list, as the C44X column shows it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        If Not myle_auto_upgd列印數 Then Exit Sub
        myle_auto_upgd列印數 = False
        For Each r As DataRow In pub_dt_PDF_印出貨單成功.Rows
            For Each o As DataRow In mydt.Select("A01='" & Replace(r("OrderID") & "", "'", "''") & "'")
                o("C61") = CDBL_X(o("C61")) + 1
                o("C44X") = IIf(CDBL_X(o("C44")) = 0, "", fw("出貨") & CInt(CDBL_X(o("C44"))) & " ") & fw("物流") & CInt(CDBL_X(o("C61")))
            Next
        Next
        pub_dt_PDF_印出貨單成功.Clear()
    End Sub

    ''' <summary>出貨: opens the shipping choices (panOut: date, invoice, logistics number, notices), whose 出貨 button ships.</summary>
    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        If DataGridView1.Rows.Count = 0 Then
            MsgBox_fw(fw("請先查詢"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        panPRN_O.Visible = False
        panOut.Visible = True
        panOut.BringToFront()
    End Sub

    Private Sub txtOutD_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOutD.DoubleClick
        txtOutD.Text = ShowHelp.SelectDate(txtOutD.Text, "", False, False, False)
    End Sub

    Private Sub lkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkHelp.LinkClicked
        MsgBox_fw("勾選蝦皮訂單後，按【取得蝦皮物流單號(API)】" & strNewLine2 & "系統會向蝦皮取得物流單號，並寫回訂單", MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>條碼出貨: the scan panel (panB); each order number scanned into txtB1 is ticked for 出貨.</summary>
    Private Sub btnBout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBout.Click
        If DataGridView1.Rows.Count = 0 Then
            MsgBox_fw(fw("請先查詢"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        panPRN_O.Visible = False
        panB.Visible = True
        panB.BringToFront()
        txtB1.Focus()
    End Sub

    ''' <summary>Enter after a scanned order number ticks that order (CK), coloured as CheckBox1 colours a tick.</summary>
    Private Sub txtB1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtB1.KeyPress
        If e.KeyChar <> Chr(13) OrElse txtB1.Text.Trim = "" Then Exit Sub
        e.Handled = True
        Dim found As Boolean = False
        For i As Integer = 0 To mydt.Rows.Count - 1
            If Trim(mydt.Rows(i)("A01") & "") <> txtB1.Text.Trim Then Continue For
            mydt.Rows(i)("CK") = 1 : found = True
            If i < DataGridView1.RowCount Then
                DataGridView1.Rows(i).DefaultCellStyle.ForeColor = Color.Navy
                DataGridView1.Rows(i).DefaultCellStyle.SelectionForeColor = Color.Navy
            End If
        Next
        If Not found Then MsgBox_fw(fw("找不到訂單：") & txtB1.Text.Trim, MsgBoxStyle.OkOnly, "")
        txtB1.Text = ""
        txtB1.Focus()
    End Sub

    ''' <summary>直接出貨: the shipping choices (panOut) straight from the tool row, as 流程's 出貨 opens them.</summary>
    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click
        Button11_Click(sender, e)
    End Sub

    ''' <summary>條碼: the barcode shipping panel straight from the tool row, as 流程's 條碼出貨 opens it.</summary>
    Private Sub Button13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button13.Click
        btnBout_Click(sender, e)
    End Sub

    ''' <summary>物流單匯入: the logistics numbers of the orders from a sheet (afrmTExcel3, on this screen's layouts); the list is queried again after an update.</summary>
    Private Sub Button15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim upOK As Boolean = False
        Dim f As New afrmTExcel3 With {.Owner = Me}
        f.gHelp(Me.Name, upOK)
        If upOK Then Button3_Click(Button3, EventArgs.Empty)
    End Sub

    ''' <summary>核對訂單內的商品: the ticked orders' items are checked by scanning them (frmCustOrderInChack), 依商品 (Button9) all
    ''' together, 依訂單號碼 (Button14) one order at a time after its number is scanned.</summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click, Button14.Click
        DataGridView1.EndEdit()
        Dim nos() As Object = (From r In mydt.AsEnumerable Where CDBL_X(r("CK")) = 1 Select CObj(Trim(r("A01") & ""))).Distinct.ToArray
        If nos.Length = 0 Then MsgBox_fw(fw("尚未勾選任何資料"), MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim byOrder As Boolean = sender Is Button14
        Try
            Dim dt As DataTable = SqlP_Table(AdoConn1, "select " & If(byOrder, "f.A01", "''") & " as 訂單號碼,f.C01 as 商品代碼,max(g.C01) as 商品名稱," &
                "max(" & Ft_IIF_Isnull("g.C30", "''") & ") as 條碼,sum(f.C02) as 數量 from TBB011L f left join TBA011 g on f.C01=g.A01 where f.A01 in (" &
                String.Join(",", nos.Select(Function(x) "?")) & ") group by " & If(byOrder, "f.A01,", "") & "f.C01 order by " & If(byOrder, "f.A01,", "") & "f.C01", nos)
            panPRN_O.Visible = False
            Dim f As New frmCustOrderInChack With {.Owner = Me}
            f.gHelp(dt, byOrder)
            f.Dispose()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>訂單報表: the order reports (訂單明細), as the order screen opens them.</summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        panPRN.Visible = False
        Dim frm As New frmMainprnOrder With {.Owner = Me}
        frm.ShowDialog()
    End Sub

    ''' <summary>整批開立發票: the invoice batch work (frmDSInvoiceBatch), as the invoice screen opens it.</summary>
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        panPRN.Visible = False
        Dim frm As New frmDSInvoiceBatch With {.Owner = Me, .Text = fw("整批作業")}
        frm.ShowDialog()
    End Sub

    ''' <summary>簡訊通知: the SMS notice of the ticked orders, as 簡訊 sends it.</summary>
    Private Sub linkC170_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC170.LinkClicked
        BtnSM_Click(sender, e)
    End Sub

    ''' <summary>刷入物流單號: Enter after a scanned logistics number writes it to the current order (C60), as the Kerry numbering does.</summary>
    Private Sub txtB2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtB2.KeyPress
        If e.KeyChar <> Chr(13) OrElse txtB2.Text.Trim = "" Then Exit Sub
        e.Handled = True
        If grid_index < 0 OrElse grid_index >= mydt.Rows.Count Then Exit Sub
        Try
            SqlExecP(AdoConn1, "update TBB009L set C60=? where A01=?", txtB2.Text.Trim, mydt.Rows(grid_index)("A01") & "")
            mydt.Rows(grid_index)("SNO") = txtB2.Text.Trim
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
        txtB2.Text = ""
        txtB2.Focus()
    End Sub

    ''' <summary>
    ''' 出貨: the ticked orders not yet shipped are marked shipped (C45 '3') on the shipping date (txtOutD when 依指定日期出貨
    ''' is ticked, else today), as the order screen ships one; then the ticked mail and SMS notices go out and the list is
    ''' queried again.
    ''' </summary>
    Private Sub btnOut2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOut2.Click
        DataGridView1.EndEdit()
        Dim outD As String = If(CKODay.Checked, txtOutD.Text.Trim, Cdays())
        Dim msg As String = ChackFun.ChackDay(outD, "出貨日期", True)
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim ids As List(Of String) = (From r In mydt.AsEnumerable Where CDBL_X(r("CK")) = 1 Select Trim(r("A01") & "")).Distinct.ToList
        If ids.Count = 0 Then MsgBox_fw(fw("尚未勾選任何資料"), MsgBoxStyle.OkOnly, "") : Exit Sub
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                For Each id As String In ids
                    SqlP_Exec(AdoConn1, "update TBB009L set C45='3',C68=? where A01=? and A02='A' and C45<>'3'", outD, id)
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            If ckMail.Checked Then subSendMail(False)
            If ckC170.Checked Then call_sm(True, 1)
            panOut.Visible = False
            Button3_Click(Button3, EventArgs.Empty)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>撿貨列印 (Button10: the ticked orders' items summed per item) / 貨運商分類計算表 (Button19: the ticked orders counted per
    ''' carrier C59), as an Excel sheet.</summary>
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click, Button19.Click
        DataGridView1.EndEdit()
        Dim nos() As Object = (From r In mydt.AsEnumerable Where CDBL_X(r("CK")) = 1 Select CObj(Trim(r("A01") & ""))).Distinct.ToArray
        If nos.Length = 0 Then MsgBox_fw(fw("尚未勾選任何資料"), MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim inList As String = " in (" & String.Join(",", nos.Select(Function(x) "?")) & ")"
        Dim sql As String
        If sender Is Button10 Then
            sql = "select f.C01 as 商品代碼,max(g.C01) as 商品名稱,max(" & Ft_IIF_Isnull("u.C01", "''") & ") as 單位,sum(f.C02) as 數量" &
                " from (TBB011L f left join TBA011 g on f.C01=g.A01) left join TBA105 u on g.C07=u.A01 where f.A01" & inList & " group by f.C01 order by f.C01"
        Else
            sql = "select a.C59 as 貨運商代碼,max(" & Ft_IIF_Isnull("c.C01", "''") & ") as 貨運商,count(*) as 訂單數 from TBB009L a left join TBA103 c on a.C59=c.A01" &
                " where a.A02='A' and a.A01" & inList & " group by a.C59 order by a.C59"
        End If
        Try
            Dim dt As DataTable = SqlP_Table(AdoConn1, sql, nos)
            If dt.Rows.Count = 0 Then MsgBox_fw(fw("查無資料"), MsgBoxStyle.OkOnly, "") Else pub_DtToExcel(dt, "《 " & CType(sender, Button).Text & " 》")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

End Class
