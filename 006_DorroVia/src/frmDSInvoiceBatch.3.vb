' Shows sale details for the batch invoice form and starts invoice issuing. Clicking a row of
' DataGridView1 filters mydt2 by that row's sale number into DataGridView2 through ShowGrid2.
' Clicking the sale-number link refreshes that row from the database, rebuilds strOrderA01 and
' reloads the detail data through getGrid2Data. The open_ methods share one sequence: they require
' a queried grid and check the invoice number of each ticked row. When myDataFlag is "1" they then
' validate every warehouse row of mydtWH before calling the matching issuing routine; when it is
' "0" they show the electronic invoice instead.
Imports EZTDLL
Imports EZInvoice

Partial Public Class frmDSInvoiceBatch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column index in DataGridView1 of the invoice number that each open_ method, except open_h,
    ''' passes to fun_chack_isRocInvoice for ticked rows.
    ''' </summary>
    Private Const GC43 As Integer = 11
    ''' <summary>
    ''' Column index read as the customer e-mail address when column 16 of a row is ticked, checked
    ''' only in open_電子_光貿.
    ''' </summary>
    Private Const GEmail As Integer = 17

    '#2.0.26.2.7.xx 品項修改（組合品）
    Private Sub ShowGrid2(ByVal byDailySaleNo As String, ByVal byStore As String)
        ' Nothing is shown until strOrderA01 has been built by the sale-number link handler; while
        ' it is empty, DataGridView2 keeps whatever it showed before.
        If strOrderA01 <> "" Then
        Else
            Exit Sub
        End If
        ' DATA GRID SET COLUMN ATTRIBUTES
        Dim vi_Idx As Int16 = 0
        Dim tmpdt As New DataTable
        Try
            Me.mydt2.DefaultView.RowFilter = ""
            ' Keeps only the detail rows whose 銷售單號 equals the clicked sale number, so the grid
            ' shows one sale's items at a time.
            Me.mydt2.DefaultView.RowFilter = "銷售單號='" & byDailySaleNo & "'"
            With DataGridView2
                .DataSource = mydt2.DefaultView
                .RowHeadersWidth = 25
                ' The header and visibility settings assume mydt2 has at least eight columns in
                ' this order. Column 7 is hidden below, so a narrower table throws and ends in the
                ' Catch.
                .Columns.Item(0).HeaderText = fw("單號")
                .Columns.Item(1).HeaderText = fw("項目類別代碼")
                .Columns.Item(2).HeaderText = fw("項目代碼")
                .Columns.Item(3).HeaderText = fw("項目名稱")
                .Columns.Item(4).HeaderText = fw("數量")
                .Columns.Item(5).HeaderText = fw("金額")

                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).Visible = False
                .Columns(3).Width = 250
                .Columns(4).Width = 80
                .Columns(5).Width = 80
                .Columns(7).Visible = False

                ' Every column is made non-sortable, so rows stay in the order of mydt2's view.
                ' Columns 4 and 5 (quantity, amount) get the PubNumericGrid format, centred, and
                ' column 3 is coloured by whether it is editable.
                For vi_Idx = 0 To CShort(.ColumnCount - 1)
                    .Columns.Item(vi_Idx).SortMode = DataGridViewColumnSortMode.NotSortable

                    Select Case vi_Idx
                        Case 4, 5
                            .Columns.Item(vi_Idx).DefaultCellStyle.Format = PubNumericGrid
                            .Columns.Item(vi_Idx).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case 3
                            If myDataFlag = "1" Then '可修改
                                .Columns.Item(vi_Idx).DefaultCellStyle.BackColor = UnLockColor
                                .Columns.Item(vi_Idx).DefaultCellStyle.SelectionBackColor = UnLockColor
                            Else
                                .Columns.Item(vi_Idx).DefaultCellStyle.BackColor = LockColor
                                .Columns.Item(vi_Idx).DefaultCellStyle.SelectionBackColor = LockColor
                            End If
                    End Select
                Next vi_Idx

                ' Only the item-name column can ever be edited, and only when myDataFlag is "1";
                ' quantity and amount stay read-only in both modes.
                If myDataFlag = "1" Then '可修改
                    .Columns(3).ReadOnly = False
                    .Columns(4).ReadOnly = True
                    .Columns(5).ReadOnly = True
                Else
                    .Columns(3).ReadOnly = True
                    .Columns(4).ReadOnly = True
                    .Columns(5).ReadOnly = True
                End If
            End With

        Catch ex As Exception
            tmpdt.Dispose()
            Err.Description = Err.Description
            ' Raises error 1 with the current description so the caller's ShowMsg reports the
            ' failure.
            Err.Raise(1)
        Finally
            ' Runs on success and on error, so after any refresh Panel1's visibility follows
            ' myDataFlag.
            If myDataFlag = "1" Then '可修改
                Me.Panel1.Visible = True
            Else
                Me.Panel1.Visible = False
            End If
        End Try
    End Sub

    '#2.0.26.2.7.xx 品項修改（組合品）
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim intX As Integer = e.ColumnIndex
        Dim ss1 As String

        If DataGridView1.RowCount > 0 Then
            ' Clicks on the column header row arrive with RowIndex -1 and are ignored.
            If e.RowIndex < 0 Then
                Exit Sub
            End If

            Try
                ' Column 1 holds the sale number; appending "" turns a DBNull cell into an empty
                ' string, which matches no detail rows.
                ShowGrid2(DataGridView1(1, e.RowIndex).Value & "", "A")
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Handling this event, even with an empty body, stops DataGridView from showing its default
    ''' error dialog, so invalid cell values are dropped silently.
    ''' </summary>
    Private Sub DataGridView2_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError

    End Sub

    Private Sub frmCustOrderIn2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            ' The first resize that is not a minimize only records the size. Later ones call
            ' SubAutoFromX only when the width changed by more than 10 pixels.
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
            Else
                If System.Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                    SubAutoFromX(Me, PrevResizeX)
                End If
            End If

            DataGridView1.Width = Me.Width - 25
            ' Each grid gets half of the height below DataGridView1's top after a 45-pixel margin.
            ' For example, height 645 and top 45 give (645-45-45)/4*2 = 277.5, which becomes 278
            ' when assigned to the Integer property.
            DataGridView1.Height = (Me.Height - DataGridView1.Top - 45) / 4 * 2

            ' Places DataGridView2 4 pixels below the first grid.
            DataGridView2.Top = DataGridView1.Top + DataGridView1.Height + 4
            DataGridView2.Width = Me.Width - 25
            DataGridView2.Height = (Me.Height - DataGridView1.Top - 45) / 4 * 2
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim sdaldr As New DataTable
        Dim ss As String
        Dim ss1 As String
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim intX As Integer = e.ColumnIndex
        ' Column 0 is the selection check box, column 1 the sale-number link and column 7 the date
        ' that can be changed.
        Select Case intX
            Case 0
                ' Commits the pending check-box edit, so the value read from mydt on the next line
                ' is the new state.
                DataGridView1.EndEdit()
                ' Reads mydt by the grid's row index, which holds only while the grid shows mydt
                ' rows in their table order.
                Dim V As String = mydt.Rows(DataGridView1.CurrentRow.Index).Item(0).ToString.Trim
                ' A ticked row (value 1) turns navy and an unticked one black, and GRIDCK_SHIFT
                ' receives the same flag and colour.
                If V = 1 Then  '已印過,則變色(藍色)="黑色
                    DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Navy
                    DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Color.Navy
                    GRIDCK_SHIFT(DataGridView1, e, 0, "1", Color.Navy)
                Else
                    DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Black
                    DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Color.Black
                    GRIDCK_SHIFT(DataGridView1, e, 0, "0", Color.Black)
                End If

            Case 1 '銷售單號 連結
                If Me.DataGridView1(1, e.RowIndex).Value <> "" Then
                    ' The row is refreshed only when gHelp returns True; otherwise the click does
                    ' nothing more.
                    If frmDailySale.gHelp(mydt.Rows(e.RowIndex).Item("A01"), True, False, "", "") Then
                    Else
                        Exit Sub
                    End If

                    ' Builds the filter from the row's A01 and a fixed A02 of "A", both passed
                    ' through SqlInsert, and appends it to the base query in sbGrid1Hand.
                    ss = String.Format(" and a.A01={0}", SqlInsert(mydt.Rows(e.RowIndex).Item("A01"), False))
                    ss &= String.Format(" and a.A02={0}", SqlInsert("A", False))

                    With AdoConn1
                        .objCmd.CommandText = sbGrid1Hand.ToString & ss
                        .objAdapt.SelectCommand = .objCmd
                        .objAdapt.Fill(sdaldr)

                        ' Copies the first result row into the clicked mydt row column by column.
                        ' An empty result or more result columns than mydt has throws here,
                        ' outside the Try.
                        For i As Integer = 0 To sdaldr.Columns.Count - 1
                            mydt.Rows(e.RowIndex).Item(i) = sdaldr.Rows(0).Item(i)
                        Next i
                    End With
                    Try
                        ' AA03 is shown while the data reloads, and DoEvents lets it paint before
                        ' the work starts.
                        Me.AA03.Visible = True
                        Application.DoEvents()

                        Dim ix As Integer = Me.DataGridView1.CurrentRow.Index
                        Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(0, ix)
                        '組strOrderA01字串
                        Me.strOrderA01 = ""
                        For ix = 0 To Me.mydt.Rows.Count - 1
                            ' Each A01 is followed by "','", so for A01 values X and Y the string
                            ' becomes "X','Y','", with a trailing separator.
                            Me.strOrderA01 &= Me.mydt.Rows(ix).Item("A01").ToString & "','"
                        Next

                        Me.getGrid2Data()

                        ' Resets the mode label and clears InvoName once the reload has finished,
                        ' the same steps the open_ methods take after issuing.
                        Me.TxtC04L.Text = fw("修改")
                        Me.InvoName = ""

                    Catch ex As Exception
                        ShowMsg(Me, ex, Err, "", False)
                    Finally
                        Me.AA03.Visible = False
                        Application.DoEvents()
                    End Try
                End If


            Case 7  '鎖定日期變更(eze_分批出貨)
                ' A date can be changed only when the cell is not empty and ComboC10 is not "Y".
                If DataGridView1(7, e.RowIndex).Value <> "" Then
                    If ComboC10.SelectedValue.ToString.Trim = "Y" Then
                        Exit Sub
                    Else

                        Dim aa As String
                        ' The cell changes only when the picker returns a valid date that differs
                        ' from the current one; any other result leaves it as it was.
                        aa = ShowHelp.SelectDate(DataGridView1(7, e.RowIndex).Value, "", False, False, False)
                        If IsDate(aa) Then
                            Try
                                If aa = DataGridView1(7, e.RowIndex).Value Then Exit Sub

                                DataGridView1(7, e.RowIndex).Value = aa
                            Catch ex As Exception
                                ShowMsg(Me, ex, Err, "", False)
                            End Try
                        End If
                    End If
                End If
        End Select

        ' Reached only when no branch above has exited early.
        sdaldr.Clear()
        sdaldr.Dispose()

    End Sub

    '#2.0.41.0.4.xx
    Private Sub open_2()
        Dim mystr As String

        ' PuC74 must name the two-part printer port; when it is empty, a message points the user
        ' to the printer settings and nothing is issued.
        If PuC74.Trim = "" Then
            MsgBox_fw("未設定二聯發票機接孔，無法開立" & strNewLine2 & "請至上一層的上方功能列【發票機設定】設定", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        If DataGridView1.Rows.Count = 0 Then
            MsgBox_fw("請先查詢", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Dim strInvoC73 As String = ""
        '----同一張表單,發票不一致... 2.0.33.1.5.7
        For intKk As Integer = 0 To Me.DataGridView1.Rows.Count - 1
            If CBool(DataGridView1.Rows.Item(intKk).Cells.Item(0).Value) = True Then '選到要開立的發票
                Dim vbNewInvo As String = Trim(DataGridView1.Rows(intKk).Cells.Item(GC43).Value & "")
                If Trim(vbNewInvo) <> "" Then
                    If fun_chack_isRocInvoice(vbNewInvo, strInvoC73) = False Then
                        MsgBox_fw(strInvoC73, MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                End If
            End If
        Next intKk

        ' In edit mode, every warehouse row must pass funCheckInfo, where a non-empty result is an
        ' error message, before sub2Invoice runs. Mode "0" only shows the electronic invoice, and
        ' any other value does nothing.
        If Me.myDataFlag = "1" Then '可修改
            '#2.0.47.0.4.xx
            Dim ii As Integer
            Dim iimyMsg As String
            For ii = 0 To Me.mydtWH.Rows.Count - 1
                iimyMsg = ""
                iimyMsg = funCheckInfo(Trim(Me.mydtWH.Rows(ii).Item("WHID")))
                If iimyMsg <> "" Then
                    MsgBox_fw(iimyMsg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Next ii

            Call sub2Invoice()

            ' After issuing, the mode label is reset and InvoName is cleared, as in the other
            ' open_ methods.
            Me.TxtC04L.Text = fw("修改")
            Me.InvoName = ""

        ElseIf Me.myDataFlag = "0" Then '不可修改
            '顯示電子發票
            funInvoiceX_電子發票()
        End If
    End Sub
    '---------------------------------------------------------------------------------

    '#2.0.41.0.4.xx
    Private Sub open_3()
        ' The three-part printer must be set and must also pass ck_print before any grid checks
        ' run.
        If PuC73.Trim = "" Then
            MsgBox_fw("未設立三聯發票機，無法開立" & strNewLine2 & "請至上一層的上方功能列【發票機設定】設定", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        'PuC73  三聯
        If ck_print(PuC73.Trim) = False Then
            MsgBox_fw("三聯發票機設定錯誤，無法開立" & strNewLine2 & "請至上一層的上方功能列【發票機設定】設定", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        If DataGridView1.Rows.Count = 0 Then
            MsgBox_fw("請先查詢", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        '檢查字軌與日期結果.
        Dim strInvoC73 As String = ""
        '----同一張表單,發票不一致... 2.0.33.1.5.7
        For intKk As Integer = 0 To Me.DataGridView1.Rows.Count - 1
            If CBool(DataGridView1.Rows.Item(intKk).Cells.Item(0).Value) = True Then '選到要開立的發票
                Dim vbNewInvo As String = Trim(DataGridView1.Rows(intKk).Cells.Item(GC43).Value & "")
                If Trim(vbNewInvo) <> "" Then
                    If fun_chack_isRocInvoice(vbNewInvo, strInvoC73) = False Then
                        MsgBox_fw(strInvoC73, MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                End If
            End If
        Next intKk

        If Me.myDataFlag = "1" Then '可修改
            '#2.0.47.0.4.xx
            Dim ii As Integer
            Dim iimyMsg As String
            For ii = 0 To Me.mydtWH.Rows.Count - 1
                iimyMsg = ""
                iimyMsg = funCheckInfo(Trim(Me.mydtWH.Rows(ii).Item("WHID")))
                If iimyMsg <> "" Then
                    MsgBox_fw(iimyMsg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Next ii

            ' Same warehouse checks as open_2, but subInvoice issues the three-part invoice.
            Call subInvoice()

            Me.TxtC04L.Text = fw("修改")
            Me.InvoName = ""

        ElseIf Me.myDataFlag = "0" Then '不可修改
            '顯示電子發票
            funInvoiceX_電子發票()
        End If
    End Sub

    Private Sub open_電子(ByVal byle會員載具 As Boolean, ByVal byle手機載具 As Boolean)
        Dim mystr As String

        ' Unlike the printer paths, no printer port is required before issuing electronically.
        If DataGridView1.Rows.Count = 0 Then
            MsgBox_fw("請先查詢", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Dim strInvoC73 As String = ""
        '----同一張表單,發票不一致... 2.0.33.1.5.7
        For intKk As Integer = 0 To Me.DataGridView1.Rows.Count - 1
            If CBool(DataGridView1.Rows.Item(intKk).Cells.Item(0).Value) = True Then '選到要開立的發票
                Dim vbNewInvo As String = Trim(DataGridView1.Rows(intKk).Cells.Item(GC43).Value & "")
                If Trim(vbNewInvo) <> "" Then
                    If fun_chack_isRocInvoice(vbNewInvo, strInvoC73) = False Then
                        MsgBox_fw(strInvoC73, MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                End If
            End If
        Next intKk


        If Me.myDataFlag = "1" Then '可修改
            '#2.0.47.0.4.xx
            Dim ii As Integer
            Dim iimyMsg As String
            ' Failures inside the loop are raised with Err.Raise, so this single Catch shows the
            ' message and leaves before issuing. The Finally hides AA03 and restores its text
            ' either way.
            Try
                For ii = 0 To Me.mydtWH.Rows.Count - 1
                    iimyMsg = ""
                    ' The carrier flag passed to the check is True when either a member or a
                    ' mobile carrier is requested.
                    If byle會員載具 Or byle手機載具 Then
                        funCheckInfo_電子發票(Trim(Me.mydtWH.Rows(ii).Item("WHID")), iimyMsg, True)
                        If iimyMsg <> "" Then
                            Err.Description = iimyMsg
                            Err.Raise(1)
                        End If
                    Else
                        funCheckInfo_電子發票(Trim(Me.mydtWH.Rows(ii).Item("WHID")), iimyMsg, False)
                        If iimyMsg <> "" Then
                            Err.Description = iimyMsg
                            Err.Raise(1)
                        End If
                    End If

                    ' Only member-carrier issuing checks registration online, once per warehouse
                    ' row through AdoConn1, with the reason returned in strInvoC73.
                    If byle會員載具 Then '2.0.45.1.5.xx檢查..載具是否已註冊.
                        Me.AA03.Visible = True
                        Me.AA03.Text = "會員載具開立,連線資料檢查中..."
                        Application.DoEvents()
                        If pub_ck_會員載具_Apply_boolean(AdoConn1, Trim(Me.mydtWH.Rows(ii).Item("WHID")), strInvoC73) = False Then
                            Err.Description = strInvoC73
                            Err.Raise(1)
                        End If
                    End If
                Next ii
            Catch ex As Exception
                MsgBox(Err.Description)
                Exit Sub
            Finally
                AA03.Visible = False
                AA03.Text = "讀取中.........."
                Application.DoEvents()
            End Try

            ' Runs only after every warehouse row passed, with the same carrier flags forwarded.
            Call subInvoice_電子(byle會員載具, byle手機載具) ' - 相關程式 mod mainModule )

            Me.TxtC04L.Text = fw("修改")
            Me.InvoName = ""
        ElseIf Me.myDataFlag = "0" Then '不可修改
            '顯示電子發票
            funInvoiceX_電子發票()
        End If
    End Sub

    Private Sub open_電子_光貿(ByVal byle會員載具 As Boolean, ByVal byle手機載具 As Boolean)
        Dim mystr As String

        If DataGridView1.Rows.Count = 0 Then
            MsgBox_fw("請先查詢", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Dim strInvoC73 As String = ""
        Dim strv16 As String
        '----同一張表單,發票不一致... 2.0.33.1.5.7
        For intKk As Integer = 0 To Me.DataGridView1.Rows.Count - 1
            If CBool(DataGridView1.Rows.Item(intKk).Cells.Item(0).Value) = True Then '選到要開立的發票
                Dim vbNewInvo As String = Trim(DataGridView1.Rows(intKk).Cells.Item(GC43).Value & "")
                If Trim(vbNewInvo) <> "" Then
                    If fun_chack_isRocInvoice(vbNewInvo, strInvoC73) = False Then
                        MsgBox_fw(strInvoC73, MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                Else
                    '#2.0.42.2.17.xx 需要顯示Email
                    If CBool(DataGridView1.Rows.Item(intKk).Cells.Item(16).Value) Then
                        strv16 = DataGridView1.Rows(intKk).Cells.Item(GEmail).Value
                        If strv16.Trim = "" Then
                            MsgBox("eMail寄送給客戶,eMail必須符合eMail格式。")
                            Exit Sub
                        ElseIf CheckEmailTXT(strv16) = False Then
                            MsgBox("eMail寄送給客戶,eMail必須符合eMail格式。")
                            Exit Sub
                        End If
                    End If

                End If
            End If
        Next intKk


        If myDataFlag = "1" Then '可修改
            '#2.0.47.0.4.xx
            Dim ii As Integer
            Dim iimyMsg As String
            Try
                For ii = 0 To Me.mydtWH.Rows.Count - 1
                    iimyMsg = ""
                    If byle會員載具 Or byle手機載具 Then
                        funCheckInfo_電子發票_光貿(Trim(Me.mydtWH.Rows(ii).Item("WHID")), iimyMsg, True)
                        If iimyMsg <> "" Then
                            Err.Description = iimyMsg
                            Err.Raise(1)
                        End If
                    Else
                        funCheckInfo_電子發票_光貿(Trim(Me.mydtWH.Rows(ii).Item("WHID")), iimyMsg, False)
                        If iimyMsg <> "" Then
                            Err.Description = iimyMsg
                            Err.Raise(1)
                        End If
                    End If

                    ' Member carriers are rejected on this path, so a member-carrier request with
                    ' at least one warehouse row always aborts after the first row's check.
                    If byle會員載具 Then
                        Err.Description = "無法開立會員載具"
                        Err.Raise(1)
                    End If
                Next ii
            Catch ex As Exception
                MsgBox(Err.Description)
                Exit Sub
            Finally
                AA03.Visible = False
                AA03.Text = "讀取中.........."
                Application.DoEvents()
            End Try

            ' Reached only when no warehouse row failed; the flags are forwarded unchanged.
            Call subInvoice_電子_光貿(byle會員載具, byle手機載具) ' - 相關程式 mod mainModule )

            Me.TxtC04L.Text = fw("修改")
            Me.InvoName = ""
        ElseIf myDataFlag = "0" Then '不可修改
            '顯示電子發票
            funInvoiceX_電子發票()
        End If


    End Sub


    Private Sub open_h()
        '顯示手開發票
        If DataGridView1.Rows.Count = 0 Then
            MsgBox_fw("請先查詢", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        ' Hand-written invoices skip the invoice-number check on ticked rows; edit mode runs only
        ' the funCheckInfo warehouse check before subInvoice_h.
        If myDataFlag = "1" Then '可修改
            Dim ii As Integer
            Dim iimyMsg As String
            For ii = 0 To Me.mydtWH.Rows.Count - 1
                iimyMsg = ""
                iimyMsg = funCheckInfo(Trim(Me.mydtWH.Rows(ii).Item("WHID")))
                If iimyMsg <> "" Then
                    MsgBox_fw(iimyMsg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Next ii

            subInvoice_h() ' - 相關程式 mod mainModule )

            Me.TxtC04L.Text = fw("修改")
            Me.InvoName = ""
        ElseIf myDataFlag = "0" Then '不可修改
            '顯示電子發票
            funInvoiceX_電子發票()
        End If

    End Sub

End Class
