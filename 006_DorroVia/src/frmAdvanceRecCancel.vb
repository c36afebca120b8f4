''' <summary>
''' Lists prepaid-payment records that have a refund date and a positive amount, lets the user tick
''' rows, and cancels the customer refund for every ticked row inside one database transaction.
''' gHelp shows the form modally, disposes it and returns whether at least one cancellation
''' succeeded. ShowGrid builds the query from the location, date and keyword filters, refills the
''' shared table mydt and binds it to the grid through myRS. Clicking column 0 toggles a row's
''' SValue mark, and Button1 reads those marks back from mydt, so a search must run before batch
''' processing can do anything.
''' </summary>
Public Class frmAdvanceRecCancel

    ''' <summary>
    ''' Holds the last query result; ShowGrid makes A01 its primary key so CellClick can find rows
    ''' by key.
    ''' </summary>
    Dim mydt As New DataTable
    ''' <summary>
    ''' Becomes True once any ticked row is cancelled without error; gHelp returns it.
    ''' </summary>
    Dim myleOK As Boolean = False
    Public Function gHelp(ByVal cHname As String) As Boolean
        Try
            Me.myleOK = False
            Me.ShowDialog()
        Catch ex As Exception
        Finally
            ' Dispose runs even if ShowDialog throws; the result is still read from the field
            ' afterwards.
            Me.Dispose()
        End Try
        Return Me.myleOK
    End Function

    Private Sub frmbillreceivableCancel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        Call Fun_frmAuto.SetFontSize(Me)

        ' The form name is added in brackets to the title only when titletype is on.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & Fun_frmAuto.fw("退款取消")

        Call Fun_Days.ComboLists(ComboC27, fun_ComboTSQL.fun_ComboWarehouseTSQL(""), "ADD")  '初始
        ComboC27.SelectedValue = Fun_Days.PuWarehouse
        If Fun_Days.PuC109 = "B" Then
            ComboC27.Visible = False
            LabC27.Visible = False
        End If
        If Fun_Days.PuC109 <> "B" Then  '營運據點不分店
            ComboC27.Enabled = Fun_Days.PuWarehouseNoLock '開放據點選擇?
        End If
        ComboC27.BackColor = Fun_Days.UnLockColor '據點色空白時，列入查詢說明
        ' The default window runs from two months back to one month ahead, formatted with the
        ' invariant culture so the separator is always "/", since ShowGrid compares these strings
        ' against C31.
        TxtC01L.Text = Now.AddMonths(-2).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
        TxtC01R.Text = Now.AddMonths(1).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
        TxtC01L.BackColor = Fun_Days.SelectColor
        TxtC01R.BackColor = Fun_Days.SelectColor
        txtKW.BackColor = Fun_Days.UnLockColor
        Call Fun_Days.ImeSet(Me)

        DataGridView1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            ' Only both boxes blank is rejected; with just one filled, ShowGrid drops the date
            ' filter entirely because it needs both.
            If TxtC01L.Text.Trim = "" And TxtC01R.Text.Trim = "" Then
                [Err].Description = "需輸入退款顧客日區間"
                ' Raise throws, so the Catch below shows the message and ShowGrid is skipped.
                [Err].Raise(1)
            End If
            Call ShowGrid()
        Catch ex As Exception
            Call Fun_Days.ShowMsg(Me, ex, Err)
        End Try
    End Sub

    Private Sub TxtC02L_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01L.DoubleClick
        TxtC01L.Text = ShowHelp.SelectDate(TxtC01L.Text)
        ' Picking a start date also sets the end date, giving a one-day range until the end is
        ' changed.
        TxtC01R.Text = TxtC01L.Text
    End Sub
    Private Sub TxtC02R_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = ShowHelp.SelectDate(TxtC01R.Text)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim ckey As String
        ' Nothing to toggle before a search has filled the table.
        If DataGridView1.Rows.Count <= 0 OrElse mydt.Rows.Count <= 0 Then Exit Sub
        ckey = ""
        If e.RowIndex >= 0 Then
            ' Column 1 holds A01; Find uses the primary key and IndexOf turns the row into the
            ' position myRS needs, so the row is located by key rather than by grid index.
            ckey = DataGridView1.Rows(e.RowIndex).Cells(1).Value
            myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(ckey))
            Dim intColIndex As Integer = e.ColumnIndex
            Select Case intColIndex
                Case 0 'Bool
                    ' SValue flips between "V" and blank, and the row colour is changed to match
                    ' so the selection state stays visible.
                    If mydt.Rows(myRS.Position)("SValue") = "V" Then
                        mydt.Rows(myRS.Position)("SValue") = ""
                        DataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Fun_Days.GridUnSelectColor
                        DataGridView1.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Fun_Days.GridUnSelectColor
                    Else
                        mydt.Rows(myRS.Position)("SValue") = "V"
                        DataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Fun_Days.GridSelectColor
                        DataGridView1.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Fun_Days.GridSelectColor
                    End If

            End Select
        End If
    End Sub

    '整批處理
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ckey As String
        Dim strT As New Text.StringBuilder
        Dim row As DataRow
        If mydt.Rows.Count > 0 Then
            ckey = ""
            Dim cmsg As String = ""
            Try
                ' Every cancellation runs on AdoConn1 under this single transaction, which is
                ' passed along with the connection.
                Fun_Days.AdoConn1.objCmd.Transaction = Fun_Days.AdoConn1.Cn.BeginTransaction()

                If mydt.Rows.Count <= 0 Then
                    [Err].Description = "請先查詢!!" & Fun_Days.vbCrLf2 & "已退款顧客的預收貨款單資料"
                    [Err].Raise(1)
                End If
                ' Counts the ticked rows through the view; the filter is cleared on both paths so
                ' the grid shows all rows again.
                mydt.DefaultView.RowFilter = " SValue='V'"
                If mydt.DefaultView.Count <= 0 Then
                    mydt.DefaultView.RowFilter = ""
                    [Err].Description = "請選擇!!" & Fun_Days.vbCrLf2 & "已退款顧客的預收貨款單資料"
                    [Err].Raise(1)
                End If
                mydt.DefaultView.RowFilter = ""

                For Each row In mydt.Rows
                    If Fun_App10.Trim(row("SValue").ToString) = "V" Then
                        Dim ckey1 As String = row("A01").ToString
                        ' A failure raises immediately, so the Catch rolls back every row
                        ' cancelled earlier in this batch too.
                        If Not Fun_App7.fun_預收款_顧客退回取消(Fun_Days.AdoConn1, ckey1, cmsg) Then
                            [Err].Description = cmsg
                            [Err].Raise(1)
                        End If
                        myleOK = True
                    End If
                Next

                ' Commit is reached only after every ticked row succeeded.
                Fun_Days.AdoConn1.objCmd.Transaction.Commit()
                Call Fun_Days.MsgBox_fw(Fun_frmAuto.fw("選取資料!!退款顧客取消完成。"), MsgBoxStyle.OkOnly, "")
                ' A reload error is swallowed here so it cannot reach the outer Catch and roll
                ' back an already committed transaction.
                Try
                    ShowGrid()
                Catch ex As Exception
                End Try

            Catch ex As Exception
                Fun_Days.AdoConn1.objCmd.Transaction.Rollback()
                Fun_Days.ShowMsg(Me, ex, Err)
            End Try
        End If
    End Sub

    Private Sub ShowGrid()
        Dim strT As New System.Text.StringBuilder
        strT.Clear()
        ' The column order fixes the grid indexes used below and in CellClick: 0 is the blank
        ' SValue mark, 1 the key A01, 2 the refund date.
        strT.AppendLine("Select ' ' as SValue ,a.A01,a.C31,a.C02,b.C02 as bC02,")

        ' The method label is built from the condition a.C32='A' with the two literal labels.
        strT.AppendLine(MLogin.Ft_IIF("a.C32='A'", "'現金'", "'匯款'") & " as C32,")
        strT.AppendLine("a.C30 as amoney")
        strT.AppendLine("from (TBB187 a")
        strT.AppendLine("left join TBA037 b On a.C02= b.A01)")
        ' Only rows with a positive amount and a non-empty refund date are listed.
        strT.AppendLine("where a.C30>0 and a.C31<>''")
        ' A blank location adds no filter, so all locations are searched.
        If Fun_App10.Trim(ComboC27.SelectedValue) <> "" Then strT.AppendLine(String.Format("and a.C03={0}", Fun_Days.SqlInsert(ComboC27.SelectedValue, False)))
        ' Dates are compared as strings, so the text must share the stored format to order
        ' correctly.
        If TxtC01L.Text.Trim <> "" And TxtC01R.Text.Trim <> "" Then strT.AppendLine(String.Format("and a.C31 between {0} and {1}", Fun_Days.SqlInsert(TxtC01L.Text, False), Fun_Days.SqlInsert(TxtC01R.Text, False)))
        ' The keyword conditions are ORed inside one parenthesis opened by "And(" and closed on
        ' the last line, so they combine with the earlier filters by AND.
        If txtKW.Text.Trim <> "" Then
            strT.AppendLine(MLogin.Ft_Like("And(", "a.A01", txtKW.Text))
            strT.AppendLine(MLogin.Ft_Like("or", "a.C29", txtKW.Text))
            strT.AppendLine(MLogin.Ft_Like("or", "b.A01", txtKW.Text))
            strT.AppendLine(MLogin.Ft_Like("or", "b.C01", txtKW.Text))
            strT.AppendLine(MLogin.Ft_Like("or", "b.C02", txtKW.Text))
            strT.AppendLine(MLogin.Ft_Like("or", "b.C08", txtKW.Text))
            strT.AppendLine(MLogin.Ft_Like("or", "b.C09", txtKW.Text))
            strT.AppendLine(MLogin.Ft_Like("or", "b.C19", txtKW.Text) & ")")
        End If
        strT.AppendLine(" order by a.A01 desc ")
        ' Clear removes rows but keeps the columns, so the schema and key survive a refill.
        mydt.Clear()
        Fun_Days.AdoConn1.objCmd.CommandText = strT.ToString
        Fun_Days.AdoConn1.objAdapt.SelectCommand = Fun_Days.AdoConn1.objCmd
        Fun_Days.AdoConn1.objAdapt.Fill(mydt)
        mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}

        myRS.DataSource = Me.mydt
        myRS.ResetBindings(False)

        DataGridView1.DataSource = myRS.DataSource
        With DataGridView1
            ' Tag marks that the header texts were set, so they are applied only on the first
            ' search.
            If .Tag = "" Then
                .Tag = "1"
                .Columns(0).HeaderText = Fun_frmAuto.fw("選取")
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(1).HeaderText = Fun_frmAuto.fw("預付貨款單號")
                .Columns(2).HeaderText = Fun_frmAuto.fw("退款日")
                .Columns(3).HeaderText = Fun_frmAuto.fw("顧客")
                .Columns(4).HeaderText = Fun_frmAuto.fw("顧客名稱")
                .Columns(5).HeaderText = Fun_frmAuto.fw("退款類別")
                .Columns(6).HeaderText = Fun_frmAuto.fw("退款金額")
            End If
            Dim liColWid As Integer = Int((DataGridView1.Width - 55) / 7)
            .RowHeadersWidth = 25 '起始列變窄'設定當寬
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' The customer code stays in the data but is hidden; the name column is shown instead.
            .Columns(3).Visible = False
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            ' Sorting is disabled so the grid keeps the A01 descending order from the query.
            For intc = 0 To .ColumnCount - 1
                .Columns(intc).SortMode = DataGridViewColumnSortMode.NotSortable
                If intc = 6 Then
                    ' Column 6 is the amount, shown with the shared numeric format and
                    ' right-aligned.
                    .Columns(intc).DefaultCellStyle.Format = Fun_Days.PubNumericGrid
                    .Columns(intc).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            Next
        End With

    End Sub

    Private Sub txtKW_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKW.KeyPress
        ' Enter starts a search only when a keyword is typed; an empty box ignores it.
        If txtKW.Text.Trim <> "" Then
            If e.KeyChar = Chr(13) Then
                Call Button3_Click(Button3, System.EventArgs.Empty)
            End If
        End If
    End Sub

End Class
