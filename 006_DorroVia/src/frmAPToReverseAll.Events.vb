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

    ''' <summary>The table behind a grid of documents to tick (SV "V" = ticked): DGV1 mydt, DGV4 mydt4, and the source grids DGV5 mydt5 and
    ''' DGV6 mydtDV6 (column 4 the amount to pay, defAmt what is still open).</summary>
    Private Function pri_SelDt(ByVal dg As DataGridView) As DataTable
        Return If(dg Is DGV1, mydt, If(dg Is DGV4, mydt4, If(dg Is DGV5, mydt5, mydtDV6)))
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

    ''' <summary>全選 ticks and 取消 unticks every row: 進貨單 (LinkLabel1 全選, LinkLabel2 取消) and 銷售退回 (LinkLabel4 全選, LinkLabel3 取消),
    ''' as frmARToReverseAll's LinkLabel1-4 do, and DGV5 (LinkLabel6 全選, LinkLabel5 取消) and DGV6 (LinkLabel8 全選, LinkLabel7 取消).</summary>
    Private Sub LinkLabelSel_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked, LinkLabel2.LinkClicked, LinkLabel3.LinkClicked, LinkLabel4.LinkClicked, LinkLabel5.LinkClicked, LinkLabel6.LinkClicked, LinkLabel7.LinkClicked, LinkLabel8.LinkClicked
        Dim dg As DataGridView = If(sender Is LinkLabel1 OrElse sender Is LinkLabel2, DGV1, If(sender Is LinkLabel3 OrElse sender Is LinkLabel4, DGV4, If(sender Is LinkLabel5 OrElse sender Is LinkLabel6, DGV5, DGV6)))
        For i As Integer = 0 To pri_SelDt(dg).Rows.Count - 1
            pri_Tick(dg, i, sender Is LinkLabel1 OrElse sender Is LinkLabel4 OrElse sender Is LinkLabel6 OrElse sender Is LinkLabel8)
        Next
        SamMoney(False, 0)
    End Sub

    ''' <summary>
    ''' 確認付款: the batch payment, as frmARToReverseAll's 確認收款 saves a batch receipt. Once the date is open and 準備付款 equals
    ''' 確定付款, in one transaction: the payment (TBB100AP: cash C02, discount C03, remittance C04 from bank C05, site C08, memo C09,
    ''' unpaid taken as income C10, cheques C11, purchase returns set off C12, fee C13, prepayments set off C15), a line (TBB101AP) for
    ''' each ticked document with its kind (purchases A, sales-return refunds B as the cash report reads them, other expenses D,
    ''' purchase deposits 採購訂金), the income lines (TBB102AP), returns (TBB106AP), cheques (TBB103AP, with their payable cheques)
    ''' and prepayments (TBB184AP) set off; what each document has been paid rises by its line (fun_付款沖帳欄), then the voucher.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        If mydt.Rows.Count + mydt4.Rows.Count + mydt5.Rows.Count + mydtDV6.Rows.Count = 0 Then Exit Sub
        For Each g As DataGridView In {DataGridView2, DataGridView3, DataGridView6, DataGridView7, DGV1, DGV4, DGV5, DGV6}
            g.EndEdit()
        Next
        For Each t As TextBox In {TxtC02, TxtC03, TxtC04, TxtC10, TxtC11, TxtC12, TxtC13, TxtC15}
            If Not IsNumeric(t.Text) Then t.Text = "0"
        Next
        Dim msg As String = ChackFun.ChackDay(TxtC01.Text, "付款日", True), diff As Double = 0
        If msg = "" AndAlso Not SamMoney(False, diff) Then msg = fw("「準備付款」必須與「確定付款」相等。") & vbCrLf2 & fw("「付款差額」 ") & FormatRound(diff, False, False)
        Dim docs As New List(Of Object()), wh As String = ""
        If msg = "" Then
            For Each s In {New With {.dt = mydt, .amt = 7, .party = 8, .kind = "A", .wh = ComboC18}, New With {.dt = mydt4, .amt = 3, .party = 5, .kind = "B", .wh = ComboC43},
                           New With {.dt = mydt5, .amt = 4, .party = 6, .kind = AdoConn1.puAllPay_OutCode_採購訂金, .wh = ComboC09}, New With {.dt = mydtDV6, .amt = 4, .party = 6, .kind = "D", .wh = ComboC04}}
                For Each r As DataRow In s.dt.Rows
                    If Trim(r("SV") & "") <> "V" OrElse CDBL_X(r(s.amt)) <= 0 Then Continue For
                    docs.Add(New Object() {Trim(r("A01") & ""), Trim(r(s.party) & ""), CDBL_X(r(s.amt)), s.kind})
                    wh = Trim(s.wh.SelectedValue & "")
                Next
            Next
        End If
        If msg = "" AndAlso docs.Count = 0 Then msg = fw("請選擇可付款的(應付款項)或(銷售退回.退款)(採購訂金)(其他支出)。")
        If msg = "" AndAlso CDBL_X(TxtC04.Text) + CDBL_X(TxtC11.Text) + CDBL_X(TxtC13.Text) <> 0 AndAlso Trim(ComboC05.SelectedValue & "") = "" Then msg = fw("有【匯款付款】或【支票付款】,請選擇銀行。")
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        fun_收付款_WHID(wh)
        Dim no As String = "", bank As String = Trim(ComboC05.SelectedValue & ""), voucher As String = ""
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            no = NumberMY(AdoConn1, "TBB100AP", "A01", TxtC01.Text, False)
            SqlExecP(AdoConn1, "insert into TBB100AP (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15) values (?,?,?,?,?,?,'','',?,?,?,?,?,?,0,?)",
                     no, TxtC01.Text, CDBL_X(TxtC02.Text), CDBL_X(TxtC03.Text), CDBL_X(TxtC04.Text), bank, wh, Strings.Left(TxtC09.Text, 1000),
                     CDBL_X(TxtC10.Text), CDBL_X(TxtC11.Text), CDBL_X(TxtC12.Text), CDBL_X(TxtC13.Text), CDBL_X(TxtC15.Text))
            For i As Integer = 0 To docs.Count - 1
                Dim d() As Object = docs(i)
                SqlExecP(AdoConn1, "insert into TBB101AP (A01,A02,C01,C02,C03,C04,C05) values (?,?,?,?,?,?,'')", no, i + 1, d(0), d(1), d(2), d(3))
                Dim t() As String = fun_付款沖帳欄(AdoConn1, d(3))
                SqlExecP(AdoConn1, "update " & t(0) & " set " & t(1) & "=" & Ft_IIF_Isnull(t(1), "0") & "+? where A01=?", d(2), d(0))
            Next
            For Each r As DataRow In mydt2.Select("A02<>''")
                If CDBL_X(r("C01")) <> 0 Then SqlExecP(AdoConn1, "insert into TBB102AP (A01,A02,C01,C02) values (?,?,?,?)", no, Trim(r("A02") & ""), CDBL_X(r("C01")), Trim(r("C02") & ""))
            Next
            Dim n As Integer = 0
            For Each r As DataRow In mydt3.Select("A01<>''")
                If CDBL_X(r("C11")) <= 0 Then Continue For
                n += 1
                SqlExecP(AdoConn1, "insert into TBB106AP (A01,A02,C01,C02,C03,C04,C05) values (?,?,?,?,?,'A','')", no, n, Trim(r("A01") & ""), Trim(r("C02") & ""), CDBL_X(r("C11")))
                SqlExecP(AdoConn1, "update TBB016 set C12=" & Ft_IIF_Isnull("C12", "0") & "+? where A01=?", CDBL_X(r("C11")), Trim(r("A01") & ""))
            Next
            For Each r As DataRow In mydt6.Select("A02<>''")
                If CDBL_X(r("C08")) > 0 Then SqlExecP(AdoConn1, "insert into TBB103AP (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10) values (?,?,?,'',?,?,'','','',?,'A','')",
                                                       no, Trim(r("A02") & ""), TxtC01.Text, Trim(r("C03") & ""), Trim(r("C04") & ""), CDBL_X(r("C08")))
            Next
            For Each r As DataRow In mydt7.Select("A01<>''")
                If CDBL_X(r("C09")) <= 0 Then Continue For
                SqlExecP(AdoConn1, "insert into TBB184AP (A01,A02,C01,C02) values (?,?,?,?)", no, Trim(r("A01") & ""), Trim(r("C02") & ""), CDBL_X(r("C09")))
                SqlExecP(AdoConn1, "update TBB183 set C09=" & Ft_IIF_Isnull("C09", "0") & "+? where A01=?", CDBL_X(r("C09")), Trim(r("A01") & ""))
            Next
            If mydt6.Select("A02<>''").Length > 0 AndAlso Not fun_付款_應付票據(AdoConn1, no, TxtC01.Text, wh, bank, TxtC09.Text, msg) Then Throw New Exception(msg)
            If Not fun_傳票_付款_Add(AdoConn1, no, wh, voucher, msg) Then Throw New Exception(msg)
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "", False)
            Exit Sub
        End Try
        MsgBox_fw(fw("付款成功，付款單號：") & no, MsgBoxStyle.OkOnly, "")
        PrleOK = True : PrNo = no
        TxtC09.Text = ""
        Button3_Click(Button3, EventArgs.Empty)
    End Sub
End Class
