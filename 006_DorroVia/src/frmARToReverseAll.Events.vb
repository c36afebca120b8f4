Partial Public Class frmARToReverseAll

    ''' <summary>整批收款: the stores of the four sources and the receiving bank accounts (TBA166), the date ranges from a month back, then the first search (Button3).</summary>
    Private Sub frmARToReverseAll_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        If frm_open Then StartPosition = FormStartPosition.Manual : Location = New Point(frm_LO_X, frm_LO_Y)
        Try
            For Each cb As ComboBox In {ComboC43, ComboC13, ComboC63, ComboC04}
                ComboLists(cb, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                cb.SelectedValue = PuWarehouse
            Next
            ComboLists(ComboC05, "select A01 as cNo,rtrim(C01)+' '+C02 as cText from TBA166 where C10=''", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC43_SelectionChangeCommitted(ComboC43, EventArgs.Empty)
            mydefDayL = FormatDay(DateAdd(DateInterval.Month, -1, CDate(CDays())), "yyyy/MM/dd") : mydefDayR = CDays()
            For Each t As TextBox In {TxtC01L, TxtC01L2, TxtC01L3, TxtC01L4}
                t.Text = mydefDayL
            Next
            For Each t As TextBox In {TxtC01R, TxtC01R2, TxtC01R3, TxtC01R4, TxtC01}
                t.Text = mydefDayR
            Next
            Button3_Click(Button3, EventArgs.Empty)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>The table behind a source grid (SV "V" = ticked, column 3 the amount to take).</summary>
    Private Function pri_SelDt(ByVal dg As DataGridView) As DataTable
        Return If(dg Is DGV4, mydt4, If(dg Is DGV6, mydt6, mydt7))
    End Function

    ''' <summary>Ticks or unticks row i of a source grid, in the colours LinkLabel5/6 use, and counts again.</summary>
    Private Sub pri_Tick(ByVal dg As DataGridView, ByVal i As Integer, ByVal v As Boolean)
        pri_SelDt(dg).Rows(i)("SV") = If(v, "V", "")
        dg.Rows(i).DefaultCellStyle.ForeColor = If(v, GridSelectColor, GridUnSelectColor)
        dg.Rows(i).DefaultCellStyle.SelectionForeColor = dg.Rows(i).DefaultCellStyle.ForeColor
    End Sub

    ''' <summary>A click on the tick column of 進貨退回, 訂金應收 or 其他收入 ticks or unticks the row.</summary>
    Private Sub DGVSel_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV4.CellClick, DGV6.CellClick, DGV7.CellClick
        If e.ColumnIndex = G4SV Then pri_Toggle(sender, e.RowIndex)
    End Sub

    ''' <summary>The 動作 button (A01) ticks or unticks its row as well.</summary>
    Private Sub DGVSel_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV4.CellContentClick, DGV7.CellContentClick
        If e.ColumnIndex >= 0 AndAlso TypeOf CType(sender, DataGridView).Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then pri_Toggle(sender, e.RowIndex)
    End Sub

    Private Sub pri_Toggle(ByVal dg As DataGridView, ByVal i As Integer)
        If i < 0 OrElse i >= pri_SelDt(dg).Rows.Count Then Exit Sub
        pri_Tick(dg, i, Trim(pri_SelDt(dg).Rows(i)("SV") & "") <> "V")
        SamMoney(False, 0)
    End Sub

    ''' <summary>The amount (column 3) is typed in place, as in DataGridView2.</summary>
    Private Sub DGVSel_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV4.CellEnter, DGV7.CellEnter
        Dim dg As DataGridView = sender
        If e.RowIndex < 0 OrElse e.ColumnIndex <> G4Amt Then Exit Sub
        dg(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
        dg.BeginEdit(True)
    End Sub

    Private Sub DGVSel_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV4.CellLeave, DGV7.CellLeave
        If e.RowIndex >= 0 Then CType(sender, DataGridView)(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
    End Sub

    ''' <summary>The amount must be a number, and no more than is still open (DefAmt) where the source keeps it.</summary>
    Private Sub DGVSel_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DGV4.CellValidating, DGV6.CellValidating, DGV7.CellValidating
        Dim dg As DataGridView = sender, dt As DataTable = pri_SelDt(dg)
        If e.RowIndex < 0 OrElse e.RowIndex >= dt.Rows.Count OrElse e.ColumnIndex <> G4Amt OrElse (e.FormattedValue & "").Trim = "" Then Exit Sub
        Dim msg As String = ""
        If Not IsNumeric_X(e.FormattedValue & "") Then
            msg = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
        ElseIf dt.Columns.Contains("DefAmt") AndAlso CDBL_X(e.FormattedValue) > CDBL_X(dt.Rows(e.RowIndex)("DefAmt")) Then
            msg = fw("金額不可大於未收金額") & " " & FormatRound(CDBL_X(dt.Rows(e.RowIndex)("DefAmt")), False, False)
        End If
        If msg = "" Then Exit Sub
        dg.Rows(e.RowIndex).ErrorText = msg
        e.Cancel = True
        dg.CancelEdit()
        MsgBox_fw(msg, vbOKOnly, "")
    End Sub

    Private Sub DGVSel_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV4.CellValidated, DGV6.CellValidated, DGV7.CellValidated
        If e.RowIndex >= 0 Then CType(sender, DataGridView).Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>A changed amount counts again (a blank one is 0).</summary>
    Private Sub DGVSel_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV4.CellValueChanged, DGV6.CellValueChanged, DGV7.CellValueChanged
        Dim dt As DataTable = pri_SelDt(sender)
        If e.RowIndex < 0 OrElse e.RowIndex >= dt.Rows.Count OrElse e.ColumnIndex <> G4Amt Then Exit Sub
        If Not IsNumeric(dt.Rows(e.RowIndex)(G4Amt)) Then dt.Rows(e.RowIndex)(G4Amt) = 0
        SamMoney(False, 0)
    End Sub

    ''' <summary>A typed value is handed to the table at once, so the totals follow it.</summary>
    Private Sub DGV_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGV4.CurrentCellDirtyStateChanged, DGV7.CurrentCellDirtyStateChanged, DataGridView8.CurrentCellDirtyStateChanged
        Dim dg As DataGridView = sender
        If dg.IsCurrentCellDirty Then dg.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DGV4.DataError, DGV6.DataError, DGV7.DataError, DataGridView8.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>Only digits, a point and a minus go into an amount.</summary>
    Private Sub DGVSel_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles DGV4.KeyPress, DGV7.KeyPress
        Dim dg As DataGridView = sender
        If dg.CurrentCell Is Nothing OrElse dg.CurrentCell.ColumnIndex <> G4Amt Then Exit Sub
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "." OrElse e.KeyChar = "-") Then e.Handled = True
    End Sub

    ''' <summary>其他收入: 取消 unticks and 全選 ticks every row.</summary>
    Private Sub LinkLabel7_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked, LinkLabel8.LinkClicked
        For i As Integer = 0 To mydt7.Rows.Count - 1
            pri_Tick(DGV7, i, sender Is LinkLabel8)
        Next
        SamMoney(False, 0)
    End Sub

    ''' <summary>銷售單 (LinkLabel1 全選, LinkLabel2 取消) and 進貨退回 (LinkLabel4 全選, LinkLabel3 取消): every row ticked or unticked, as
    ''' LinkLabel6/5 do for 訂金應收.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked, LinkLabel2.LinkClicked, LinkLabel3.LinkClicked, LinkLabel4.LinkClicked
        Dim sales As Boolean = sender Is LinkLabel1 OrElse sender Is LinkLabel2
        Dim dg As DataGridView = If(sales, DGV1, DGV4), dt As DataTable = If(sales, mydt, mydt4)
        Dim v As Boolean = sender Is LinkLabel1 OrElse sender Is LinkLabel4
        For i As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(i)("SV") = If(v, "V", "")
            dg.Rows(i).DefaultCellStyle.ForeColor = If(v, GridSelectColor, GridUnSelectColor)
            dg.Rows(i).DefaultCellStyle.SelectionForeColor = dg.Rows(i).DefaultCellStyle.ForeColor
        Next
        SamMoney(False, 0)
    End Sub

    ''' <summary>收入費用: DL takes the fee line away (the last one is only blanked), as in DataGridView2.</summary>
    Private Sub DataGridView8_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView8.CellContentClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> G8DL OrElse e.RowIndex >= mydt8.Rows.Count Then Exit Sub
        If mydt8.Rows.Count = 1 AndAlso Trim(mydt8.Rows(0)(G8A02) & "") = "" Then Exit Sub
        If MsgBox_fw(LanguageText("1219", "") & strNewLine & mydt8.Rows(e.RowIndex)(G8A02) & "，[" & mydt8.Rows(e.RowIndex)(G8A02N) & "]", vbOKCancel, "") <> 1 Then Exit Sub
        If mydt8.Rows.Count = 1 Then
            mydt8.Rows(0)(G8A02) = "" : mydt8.Rows(0)(G8A02N) = "" : mydt8.Rows(0)(G8C01) = 0 : mydt8.Rows(0)(G8C02) = ""
        Else
            mydt8.Rows.RemoveAt(e.RowIndex)
        End If
        SamMoney(False, 0)
    End Sub

    Private Sub DataGridView8_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView8.CellValueChanged
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt8.Rows.Count OrElse e.ColumnIndex <> G8C01 Then Exit Sub
        If Not IsNumeric(mydt8.Rows(e.RowIndex)(G8C01)) Then mydt8.Rows(e.RowIndex)(G8C01) = 0
        SamMoney(False, 0)
    End Sub

    ''' <summary>The cash date (C04) follows the date the cheque was received (C03).</summary>
    Private Sub TxtG5C03_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtG5C03.TextChanged
        TxtG5C04.Text = TxtG5C03.Text
    End Sub

    ''' <summary>以預收顧客: the advance receipts (frmARAdRec) to set against the ticked sales, those already taken (mydt9) left out.</summary>
    Private Sub LinkLabC15_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabC15.LinkClicked
        If mydt.Select("SV='V'").Length = 0 Then MsgBox_fw(fw("請先勾選收款的資料!!"), MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim used As String = String.Join(",", mydt9.AsEnumerable().Where(Function(r) Trim(r("A01") & "") <> "").Select(Function(r) SqlInsert(r("A01") & "", False)))
        Dim aRet() As String = Nothing
        Dim f As New frmARAdRec
        If f.gHelp(aRet, used) Then Sale_預收貨款(aRet) : TabControl1.SelectedIndex = myTab_1_Index_預收貨款
        f.Close() : f.Dispose()
    End Sub
End Class
