Partial Public Class frmAPToReverseAll

    ''' <summary>整批付款: the stores of the four sources and the paying bank accounts (TBA166), the date ranges from a month back, then the first search (Button3).</summary>
    Private Sub frmAPToReverseAll_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        AddHandler ckBC.CheckedChanged, AddressOf ckBC_CheckedChanged
        If frm_open Then StartPosition = FormStartPosition.Manual : Location = New Point(frm_LO_X, frm_LO_Y)
        Try
            For Each cb As ComboBox In {ComboC18, ComboC43, ComboC09, ComboC04}
                ComboLists(cb, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                cb.SelectedValue = PuWarehouse
            Next
            ComboLists(ComboC05, "select A01 as cNo,rtrim(C01)+' '+C02 as cText from TBA166 where C10=''", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC18_SelectionChangeCommitted(ComboC18, EventArgs.Empty)
            Dim dL As String = FormatDay(DateAdd(DateInterval.Month, -1, CDate(CDays())), "yyyy/MM/dd")
            For Each t As TextBox In {TxtC01L, TxtC01L2, TxtC01L3, TxtC01L4}
                t.Text = dL
            Next
            For Each t As TextBox In {TxtC01R, TxtC01R2, TxtC01R3, TxtC01R4, TxtC01}
                t.Text = CDays()
            Next
            Button3_Click(Button3, EventArgs.Empty)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>The table behind a source grid (SV "V" = ticked, column 4 the amount to pay, defAmt what is still open).</summary>
    Private Function pri_SelDt(ByVal dg As DataGridView) As DataTable
        Return If(dg Is DGV5, mydt5, mydtDV6)
    End Function

    ''' <summary>Ticks or unticks row i of a source grid, in the colours of DGV1, and counts again.</summary>
    Private Sub pri_Tick(ByVal dg As DataGridView, ByVal i As Integer, ByVal v As Boolean)
        pri_SelDt(dg).Rows(i)("SV") = If(v, "V", "")
        dg.Rows(i).DefaultCellStyle.ForeColor = If(v, GridSelectColor, GridUnSelectColor)
        dg.Rows(i).DefaultCellStyle.SelectionForeColor = dg.Rows(i).DefaultCellStyle.ForeColor
    End Sub

    Private Sub pri_Toggle(ByVal dg As DataGridView, ByVal i As Integer)
        If i < 0 OrElse i >= pri_SelDt(dg).Rows.Count Then Exit Sub
        pri_Tick(dg, i, Trim(pri_SelDt(dg).Rows(i)("SV") & "") <> "V")
        SamMoney(False, 0)
    End Sub

    ''' <summary>A click on the tick column ticks or unticks the row.</summary>
    Private Sub DGVSel_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV5.CellClick, DGV6.CellClick
        If e.ColumnIndex = G5SV Then pri_Toggle(sender, e.RowIndex)
    End Sub

    ''' <summary>The 動作 button (A01) ticks or unticks its row as well.</summary>
    Private Sub DGVSel_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV5.CellContentClick, DGV6.CellContentClick
        If e.ColumnIndex = G5A01 Then pri_Toggle(sender, e.RowIndex)
    End Sub

    ''' <summary>The amount (G5Amt) is typed in place.</summary>
    Private Sub DGVSel_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV5.CellEnter, DGV6.CellEnter
        Dim dg As DataGridView = sender
        If e.RowIndex < 0 OrElse e.ColumnIndex <> G5Amt Then Exit Sub
        dg(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
        dg.BeginEdit(True)
    End Sub

    Private Sub DGVSel_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV5.CellLeave, DGV6.CellLeave
        If e.RowIndex >= 0 Then CType(sender, DataGridView)(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
    End Sub

    ''' <summary>The amount must be a number and no more than is still open (defAmt).</summary>
    Private Sub DGVSel_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DGV5.CellValidating, DGV6.CellValidating
        Dim dg As DataGridView = sender, dt As DataTable = pri_SelDt(dg)
        If e.RowIndex < 0 OrElse e.RowIndex >= dt.Rows.Count OrElse e.ColumnIndex <> G5Amt OrElse (e.FormattedValue & "").Trim = "" Then Exit Sub
        Dim msg As String = ""
        If Not IsNumeric_X(e.FormattedValue & "") Then
            msg = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
        ElseIf CDBL_X(e.FormattedValue) > CDBL_X(dt.Rows(e.RowIndex)(G5defAmt)) Then
            msg = fw("金額不可大於未付金額") & " " & FormatRound(CDBL_X(dt.Rows(e.RowIndex)(G5defAmt)), False, False)
        End If
        If msg = "" Then Exit Sub
        dg.Rows(e.RowIndex).ErrorText = msg
        e.Cancel = True
        dg.CancelEdit()
        MsgBox_fw(msg, vbOKOnly, "")
    End Sub

    Private Sub DGVSel_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV5.CellValidated, DGV6.CellValidated
        If e.RowIndex >= 0 Then CType(sender, DataGridView).Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>A changed amount counts again (a blank one is 0).</summary>
    Private Sub DGVSel_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV5.CellValueChanged, DGV6.CellValueChanged
        Dim dt As DataTable = pri_SelDt(sender)
        If e.RowIndex < 0 OrElse e.RowIndex >= dt.Rows.Count OrElse e.ColumnIndex <> G5Amt Then Exit Sub
        If Not IsNumeric(dt.Rows(e.RowIndex)(G5Amt)) Then dt.Rows(e.RowIndex)(G5Amt) = 0
        SamMoney(False, 0)
    End Sub

    ''' <summary>A typed value is handed to the table at once, so the totals follow it.</summary>
    Private Sub DGVSel_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGV5.CurrentCellDirtyStateChanged, DGV6.CurrentCellDirtyStateChanged
        Dim dg As DataGridView = sender
        If dg.IsCurrentCellDirty Then dg.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub DGVSel_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DGV5.DataError, DGV6.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>Only digits, a point and a minus go into an amount.</summary>
    Private Sub DGVSel_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles DGV5.KeyPress, DGV6.KeyPress
        Dim dg As DataGridView = sender
        If dg.CurrentCell Is Nothing OrElse dg.CurrentCell.ColumnIndex <> G5Amt Then Exit Sub
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "." OrElse e.KeyChar = "-") Then e.Handled = True
    End Sub

    ''' <summary>取消 (LinkLabel5, LinkLabel7) unticks and 全選 (LinkLabel6, LinkLabel8) ticks every row of DGV5 and DGV6.</summary>
    Private Sub LinkLabelSel_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked, LinkLabel6.LinkClicked, LinkLabel7.LinkClicked, LinkLabel8.LinkClicked
        Dim dg As DataGridView = If(sender Is LinkLabel5 OrElse sender Is LinkLabel6, DGV5, DGV6)
        For i As Integer = 0 To pri_SelDt(dg).Rows.Count - 1
            pri_Tick(dg, i, sender Is LinkLabel6 OrElse sender Is LinkLabel8)
        Next
        SamMoney(False, 0)
    End Sub

    ''' <summary>進貨單 (LinkLabel1 全選, LinkLabel2 取消) and 銷售退回 (LinkLabel4 全選, LinkLabel3 取消): every row ticked or unticked, as
    ''' frmARToReverseAll's LinkLabel1-4 do.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked, LinkLabel2.LinkClicked, LinkLabel3.LinkClicked, LinkLabel4.LinkClicked
        Dim bills As Boolean = sender Is LinkLabel1 OrElse sender Is LinkLabel2
        Dim dg As DataGridView = If(bills, DGV1, DGV4), dt As DataTable = If(bills, mydt, mydt4)
        Dim v As Boolean = sender Is LinkLabel1 OrElse sender Is LinkLabel4
        For i As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(i)("SV") = If(v, "V", "")
            dg.Rows(i).DefaultCellStyle.ForeColor = If(v, GridSelectColor, GridUnSelectColor)
            dg.Rows(i).DefaultCellStyle.SelectionForeColor = dg.Rows(i).DefaultCellStyle.ForeColor
        Next
        SamMoney(False, 0)
    End Sub
End Class
