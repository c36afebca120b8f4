' Lets the user pick purchase-order lines that still have quantity outstanding and hands them back
' to a calling receiving form. gHelp copies the caller's table, shows the form modally and, when
' the user confirms, writes the combined rows back into the caller's table. mydt2 holds the
' candidate lines that ShowGrid2 queries, leaving out any already chosen. mydt3 holds the chosen
' lines that ShowGrid1 shows. Double-click, select-all, scan and remove actions move rows between
' the two tables and re-query. Button1 converts the chosen lines to the caller's column layout and
' sets lReturn, which gHelp reads after ShowDialog returns.
Imports System.IO
Imports System.Text
Public Class frmItemRecPur2
    ''' <summary>
    ''' Runs the picker as a modal dialog and returns True only when Button1 confirmed a selection.
    ''' aDtRs is both input and output. Its rows are copied into priDtRs first, and Button1 adds the
    ''' new lines to that copy. On success aDtRs is cleared and refilled from the copy, so rows the
    ''' caller already had are kept. by進貨日 feeds the expiry-date calculation in Button1. The Finally
    ''' disposes the form itself, so each instance can serve only one call.
    ''' </summary>
    Public Function gHelp(ByRef aDtRs As DataTable,
                          ByVal by廠商編號 As String,
                          ByVal by廠商名稱 As String,
                          ByVal by據點 As String,
                          Optional ByVal by進貨日 As String = "") As Boolean
        Try
            lReturn = False
            ' Copy keeps the caller's schema and existing rows. Button1 can then add rows with
            ' matching columns, and the caller's table is left untouched if the user cancels.
            priDtRs = aDtRs.Copy
            TxtC02.Text = by廠商編號
            LabC02.Text = by廠商名稱
            my_進貨日 = by進貨日
            pri據點 = by據點
            ' Blocks until the form closes. Only Button1 sets lReturn True, so Cancel, Button2 or
            ' closing the window all leave it False.
            Me.ShowDialog()
            ' The row-count test avoids clearing the caller's table when there is nothing to put
            ' back. Clearing and rebuilding works because priDtRs already holds the caller's
            ' original rows plus the new ones, sorted by order number and sequence.
            If lReturn AndAlso priDtRs.Rows.Count <> 0 Then
                aDtRs.Clear()
                Dim mRow As DataRow
                For ii As Integer = 0 To priDtRs.Rows.Count - 1
                    mRow = aDtRs.NewRow
                    mRow("G1D") = priDtRs.Rows(ii)("G1D")
                    mRow("C01") = priDtRs.Rows(ii)("C01")
                    mRow("C01Name") = priDtRs.Rows(ii)("C01Name")
                    mRow("C02") = priDtRs.Rows(ii)("C02")
                    mRow("C03") = priDtRs.Rows(ii)("C03")
                    mRow("C04") = priDtRs.Rows(ii)("C04")
                    mRow("Unit") = priDtRs.Rows(ii)("Unit")
                    mRow("C05") = priDtRs.Rows(ii)("C05")
                    mRow("C06") = priDtRs.Rows(ii)("C06")
                    mRow("C07") = priDtRs.Rows(ii)("C07")
                    mRow("C08") = priDtRs.Rows(ii)("C08")
                    mRow("C09") = priDtRs.Rows(ii)("C09")
                    mRow("C10") = priDtRs.Rows(ii)("C10")
                    mRow("Amt") = priDtRs.Rows(ii)("Amt")
                    mRow("Qty") = priDtRs.Rows(ii)("Qty")
                    mRow("G1Image") = Nothing
                    ' op1 receives the same value as C05, the purchase unit price that Button1
                    ' wrote there.
                    mRow("op1") = priDtRs.Rows(ii)("C05")
                    mRow("Flag") = priDtRs.Rows(ii)("Flag")
                    mRow("Loca") = priDtRs.Rows(ii)("Loca")
                    mRow("批號") = priDtRs.Rows(ii)("批號")
                    mRow("有效日") = priDtRs.Rows(ii)("有效日")
                    ' InsertAt with the loop index appends in order, so the caller gets the rows
                    ' in the sort order Button1 produced.
                    aDtRs.Rows.InsertAt(mRow, ii)
                Next
            End If

        Catch ex As System.Exception
        Finally
            ' Cleanup runs whether or not the dialog or the copy failed. The catch above swallows
            ' any exception, so the caller only sees the Boolean result.
            priDtRs.Clear()
            priDtRs.Dispose()
            Me.Dispose()
        End Try
        Return lReturn
    End Function

    ''' <summary>
    ''' Candidate purchase-order lines for DataGridView2, cleared and refilled by ShowGrid2 on every
    ''' query.
    ''' </summary>
    Dim mydt2 As New DataTable
    ''' <summary>
    ''' Lines the user has chosen, shown in DataGridView1. It starts with no columns. Whenever a row
    ''' is added while it is empty, it is replaced by a schema clone of mydt2, so both tables share
    ''' one column order and the G1 and G2 index constants line up.
    ''' </summary>
    Dim mydt3 As New DataTable

    ''' <summary>
    ''' Location code passed to gHelp. Load selects it in ComboC09, so the first query is filtered
    ''' by it.
    ''' </summary>
    Dim pri據點 As String

    ''' <summary>
    ''' Load only runs once ShowDialog is called, so the vendor and location set by gHelp are
    ''' already in place when the default filters are built and the first query runs.
    ''' </summary>
    Private Sub frmItemRecPur2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        Fun_frmAuto.SetFontSize(Me)
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & "選擇多筆採購單"
        '設定預設日期
        TxtC01L.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Day, -31, Fun_Days.Cdays), "yyyy/MM/dd")
        ' The default purchase-date window runs from 31 days before to 30 days after
        ' Fun_Days.Cdays. ShowGrid2 compares a.C01 against these yyyy/MM/dd strings with BETWEEN.
        TxtC01R.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Day, 30, Fun_Days.Cdays), "yyyy/MM/dd")

        ' The combo must be filled before the location is selected, or the SelectedValue
        ' assignment has no item to match.
        Fun_Days.ComboLists(ComboC09, CStr(fun_ComboTSQL.fun_ComboWarehouseTSQL("")), "1", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboC09.SelectedValue = pri據點
        '進貨單據的設定  進貨單據採購控管:是 
        '前台使用者才受限對象，不是總部使用者
        '前台不用選擇庫房資料
        If PuC109 = "B" Then
            ' With PuC109 "B" the location picker is hidden, but the value already selected from
            ' pri據點 still filters ShowGrid2.
            ComboC09.Visible = False
            LabC09.Visible = False
        Else
            ' Otherwise PuWarehouseNoLock decides whether the location can be changed.
            ComboC09.Enabled = PuWarehouseNoLock
        End If

        ComboC09.BackColor = UnLockColor
        TxtC01L.BackColor = SelectColor
        TxtC01R.BackColor = SelectColor
        txtKW.BackColor = UnLockColor

        ' The caller fixes the vendor. With ReadOnly set, TxtC02_DoubleClick returns at once, so
        ' its vendor lookup is not reached while the form stays as loaded.
        TxtC02.ReadOnly = True
        TxtC02.BackColor = LockColor
        '進貨單 第二步驟 選定廠商資料
        If TxtC02.Text.Trim <> "" Then
            ' Without a vendor code no query runs at load, and the grids stay empty until a search
            ' is started.
            Call show_Data()
        End If
        Fun_Days.ImeSet(Me, "TextBox", ImeMode.OnHalf, "", ImeMode.Disable)
    End Sub


    ''' <summary>
    ''' Manual search. Unlike the Enter-key refresh paths, it tells the user when nothing matched
    ''' and suggests a wider purchase-date range.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        show_Data()
        If mydt2.Rows.Count <= 0 Then
            MsgBox_fw("查無資料," & vbCrLf2 & "請拉大採購區間," & vbCrLf2 & "或至採購單採購此商品.", MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both grids. ShowGrid2 runs first because its query excludes every line already in
    ''' mydt3; ShowGrid1 then rebinds the selected table. Both helpers re-raise their errors, which
    ''' are reported here, so a failed query leaves the selected grid unrefreshed. sub_FormLoadMose
    ''' is switched back off in the Finally, so a failure cannot leave it on.
    ''' </summary>
    Private Sub show_Data()
        Call Fun_Days.sub_FormLoadMose(True)
        Try
            Call ShowGrid2()
            Call ShowGrid1()

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        Finally
            Call Fun_Days.sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the SelectDate picker seeded with the current text. The result only affects the grids
    ''' on the next query.
    ''' </summary>
    Private Sub TxtC01L_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01L.DoubleClick
        TxtC01L.Text = SelectDate(TxtC01L.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01R_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = SelectDate(TxtC01R.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Closes without touching lReturn, which stays False, so gHelp returns False.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Moves one candidate line into the selected table. The grid row index can be used directly on
    ''' mydt2 because the grid is bound straight to that table and every column is NotSortable, so
    ''' grid and table order match. The row is removed from mydt2 rather than re-queried, and only
    ''' ShowGrid1 is redrawn. The candidate grid updates through its binding.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        If e.RowIndex >= 0 AndAlso DataGridView2.Rows.Count > 0 Then
            If mydt2.Rows.Count > 0 Then
                ' When nothing is selected yet, mydt3 is replaced by an empty clone of mydt2's
                ' schema. ShowGrid1 binds the new table to DataGridView1.
                If mydt3.Rows.Count = 0 Then
                    mydt3 = mydt2.Clone
                End If
                Dim mRow As DataRow
                mRow = mydt3.NewRow
                ' DL is the text shown in the remove column. Clicking that column in DataGridView1
                ' takes the row back out.
                mRow("DL") = "DL"
                mRow("G2Image") = mydt2.Rows(e.RowIndex)("G2Image")
                mRow("A01") = mydt2.Rows(e.RowIndex)("A01")
                mRow("A02") = mydt2.Rows(e.RowIndex)("A02")
                mRow("A03") = mydt2.Rows(e.RowIndex)("A03")
                mRow("aC01") = mydt2.Rows(e.RowIndex)("aC01")
                mRow("aC02") = mydt2.Rows(e.RowIndex)("aC02")
                mRow("aC02N") = mydt2.Rows(e.RowIndex)("aC02N")
                mRow("C09") = mydt2.Rows(e.RowIndex)("C09")
                mRow("C09N") = mydt2.Rows(e.RowIndex)("C09N")
                mRow("C01") = mydt2.Rows(e.RowIndex)("C01")
                mRow("C01N") = mydt2.Rows(e.RowIndex)("C01N")
                mRow("C02") = mydt2.Rows(e.RowIndex)("C02")
                mRow("C03") = mydt2.Rows(e.RowIndex)("C03")
                mRow("C06") = mydt2.Rows(e.RowIndex)("C06")
                mRow("C03C06") = mydt2.Rows(e.RowIndex)("C03C06")
                mRow("C03C06Mod") = mydt2.Rows(e.RowIndex)("C03C06Mod")
                mRow("Amt") = mydt2.Rows(e.RowIndex)("Amt")
                mRow("Qty") = mydt2.Rows(e.RowIndex)("Qty")
                mRow("InAmt") = mydt2.Rows(e.RowIndex)("InAmt")
                mRow("有效天數") = mydt2.Rows(e.RowIndex)("有效天數")
                mydt3.Rows.Add(mRow)
                ' RemoveAt drops the row outright, so it does not linger in the table as a deleted
                ' row.
                mydt2.Rows.RemoveAt(e.RowIndex)
                Call ShowGrid1()
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty handler stops DataGridView from showing its default error dialog when a cell value
    ''' cannot be formatted or parsed.
    ''' </summary>
    Private Sub DataGridView2_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError

    End Sub

    Private Sub DataGridView2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
    End Sub

    ''' <summary>
    ''' Clicking the DL column removes the line and re-queries, so it reappears among the
    ''' candidates. Clicking the receive-quantity column highlights it and opens it for editing.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex >= 0 AndAlso DataGridView1.Rows.Count > 0 Then
            If mydt3.Rows.Count > 0 Then
                Select Case e.ColumnIndex
                    Case G1ColDL
                        ' show_Data, not just ShowGrid1, is needed because the removed line is
                        ' only listed again once ShowGrid2 rebuilds its exclusion list.
                        mydt3.Rows.RemoveAt(e.RowIndex)
                        Call show_Data()
                    ' 15 is the value of G1ColC03C06, the receive-quantity column that Button1
                    ' copies to C04.
                    Case 15
                        DataGridView1.DefaultCellStyle.SelectionBackColor = UnLockColor
                        DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                        DataGridView1.BeginEdit(True)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Undoes the highlight CellClick applied. For the quantity column it also calls
    ''' BeginEdit(False), which enters edit mode without selecting the cell's text.
    ''' </summary>
    Private Sub DataGridView1_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If e.RowIndex >= 0 Then
            DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
            DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
            Select Case e.ColumnIndex
                Case G1ColC03C06
                    DataGridView1.BeginEdit(False)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs only after CellValidating let the value through, so error text from an earlier rejected
    ''' entry is cleared.
    ''' </summary>
    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub


    ''' <summary>
    ''' Rejects non-numeric receive quantities; empty input is not checked, so a cleared cell
    ''' passes. On failure the row shows the error and e.Cancel keeps focus in the cell. CancelEdit
    ''' restores the previous value, and a message explains that full-width characters are not
    ''' accepted.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If e.RowIndex >= 0 Then
            If e.FormattedValue.ToString.Length <> 0 Then
                Dim vErr As String
                Select Case e.ColumnIndex
                    Case G1ColC03C06
                        If Not IsNumeric_X(e.FormattedValue.ToString) Then
                            vErr = fw("錯誤!!實際進貨數，請輸入數值，勿輸入全形字體。")
                            DataGridView1.Rows(e.RowIndex).ErrorText = vErr
                            e.Cancel = True
                            DataGridView1.CancelEdit()
                            MsgBox_fw(vErr, MsgBoxStyle.OkOnly, "")
                        End If
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' As in DataGridView2_DataError, handling the event suppresses the grid's default error
    ''' dialog.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    ''' <summary>
    ''' Binds mydt3 to DataGridView1 and sets headers, hidden columns, widths, read-only columns,
    ''' number formats and optional item images. Columns are addressed by the G1 index constants,
    ''' which depend on mydt3 having mydt2's column order. Any error is re-raised as error 1 for the
    ''' caller to report.
    ''' </summary>
    Private Sub ShowGrid1()
        Dim i As Short = 0
        Dim mydt As New DataTable
        Dim mySqlWhere As New StringBuilder
        Try
            ' Rebinding on every call is needed because mydt3 may have been replaced by a new
            ' clone since the last call.
            DataGridView1.DataSource = mydt3
            With DataGridView1
                .ReadOnly = False
                If PubItemImageShow Then
                    .Columns(G1ColImage).Visible = True
                    .Columns(G1ColImage).Width = 60
                Else
                    .Columns(G1ColImage).Visible = False
                End If
                .Columns(G1ColDL).HeaderText = "-"
                .Columns(G1ColImage).HeaderText = "圖片"
                .Columns(G1ColaC02).HeaderText = "廠商代號"
                .Columns(G1ColaC02).Visible = False
                .Columns(G1ColaC02N).HeaderText = "廠商名稱"
                .Columns(G1ColaC02N).Visible = False
                .Columns(G1ColC09).HeaderText = "據點代號"
                .Columns(G1ColC09).Visible = False
                .Columns(G1ColC09N).HeaderText = "據點"
                .Columns(G1ColC09N).Visible = False
                .Columns(G1ColC01).HeaderText = "商品代碼"
                .Columns(G1ColC01N).HeaderText = "商品名稱"
                .Columns(G1ColC02).HeaderText = "單位"
                .Columns(G1ColC02).Visible = False

                .Columns(G1ColC03).HeaderText = "採購量"
                .Columns(G1ColC03).Visible = False
                .Columns(G1ColC06).HeaderText = "已進" & strNewLine & "貨量"
                .Columns(G1ColC06).Visible = False

                .Columns(G1ColC03C06).HeaderText = "進貨量"
                .Columns(G1ColC03C06Mod).HeaderText = "剩餘" & strNewLine & "量"
                .Columns(G1ColC03C06Mod).Visible = False
                .Columns(G1ColA01).HeaderText = "採購單號"
                .Columns(G1ColA02).HeaderText = "店點X"
                .Columns(G1ColA03).HeaderText = "採購序"
                .Columns(G1ColAmt).HeaderText = "售價"
                .Columns(G1ColQty).HeaderText = "庫存"
                .Columns(G1ColInAmt).HeaderText = "採購單價"

                .Columns(G1ColaC01).HeaderText = "日期"

                Dim arWidth As Integer
                Call Fun_frmAuto.fw_gridhand(DataGridView1)
                ' arWidth is a tenth of the grid width after subtracting 55, truncated by Int. For
                ' a grid 855 wide it is 80, giving the product-name column 160, the unit column 40
                ' and the sequence column 64.
                arWidth = Int((DataGridView1.Width - 55) / 10)
                .RowHeadersWidth = 25
                .Columns(G1ColDL).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G1ColC01).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G1ColC01N).Width = RoundS(arWidth * 2, 0)
                .Columns(G1ColC02).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .Columns(G1ColC02).Width = RoundS(arWidth * 0.5, 0)

                .Columns(G1ColC03).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G1ColC06).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G1ColC06).Width = RoundS(arWidth, 0)

                .Columns(G1ColC03C06).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G1ColC03C06Mod).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G1ColC03C06Mod).Width = RoundS(arWidth * 0.8, 0)
                .Columns(G1ColA01).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G1ColA02).Visible = False
                .Columns(G1ColA03).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .Columns(G1ColA03).Width = RoundS(arWidth * 0.8, 0)

                .Columns(G1ColAmt).Visible = False
                .Columns(G1ColQty).Visible = False
                .Columns(G1ColInAmt).Visible = False
                .Columns(G1ColC47Item).Visible = False

                ' The grid as a whole stays editable so the receive quantity can be typed in.
                ' Product, unit, ordered and received quantities, order number and sequence are
                ' locked individually below.
                .ReadOnly = False

                .Columns(G1ColC01).ReadOnly = True
                .Columns(G1ColC01N).ReadOnly = True
                .Columns(G1ColC02).ReadOnly = True
                .Columns(G1ColC03).ReadOnly = True
                .Columns(G1ColC06).ReadOnly = True
                .Columns(G1ColA01).ReadOnly = True
                .Columns(G1ColA03).ReadOnly = True
                If Fun_Days.PuC101 = "B" Then
                    .Columns(G1ColC02).Visible = False
                End If


                For i = 0 To .ColumnCount - 1 '建立資料行
                    ' Sorting is disabled so grid row indexes keep matching table row indexes. The
                    ' click handlers rely on this when they remove rows by e.RowIndex.
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    Select Case i
                        Case G1ColC03, G1ColC06, G1ColC03C06, G1ColC03C06Mod
                            .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case G1ColImage
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End Select
                Next
                If PubItemImageShow = True Then
                    .Columns(G1ColImage).Visible = True
                    .Columns(G1ColImage).Width = 60
                    For IX As Int16 = 0 To mydt3.Rows.Count - 1
                        Dim myDir As Object
                        ' The path is Apppath plus \Image\Item followed directly by the product
                        ' code, with no separator or extension. For code A001 it is
                        ' Apppath\Image\ItemA001.
                        myDir = Apppath & "\Image\Item" & mydt3.Rows(IX)("C01")
                        If My.Computer.FileSystem.FileExists(CStr(myDir)) Then
                            Dim file() As Byte = My.Computer.FileSystem.ReadAllBytes(CStr(myDir))
                            ' The MemoryStream is left open because an Image created by FromStream
                            ' needs its stream for as long as the image is used.
                            Dim file_Stream As New IO.MemoryStream(file)
                            DataGridView1.Rows(IX).Cells(G1ColImage).Value = Image.FromStream(file_Stream)
                        Else
                            ' Products without an image file show the NotImages resource instead.
                            DataGridView1.Rows(IX).Cells(G1ColImage).Value = My.Resources.NotImages
                        End If
                    Next
                End If

            End With

            Call Fun_App.getGVHeadSum(DataGridView1, mydt3, True, G1ColaC01, G1ColC01N, G1ColC03C06, False, Nothing, False)

        Catch ex As Exception
            mydt.Dispose()
            ' Keeps the message in Err.Description so the error raised next carries it up to the
            ' caller's handler.
            Err.Description = Err.Description
            Err.Raise(1)
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Column positions in mydt2, in the order of ShowGrid2's SELECT list: DL, image, A01, A02,
    ''' A03, aC01, aC02, aC02N, C09, C09N, C01, C01N, C02, C03, C06, C03C06, C03C06Mod, Amt, Qty,
    ''' InAmt, then the shelf-life days at 20. Reordering the SELECT requires updating these.
    ''' </summary>
    Private Const G2ColDL As Short = 0
    Private Const G2ColImage As Short = 1
    Private Const G2ColA01 As Short = 2

    Private Const G2ColA02 As Short = 3
    Private Const G2ColA03 As Short = 4
    Private Const G2ColaC01 As Short = 5
    Private Const G2ColaC02 As Short = 6
    Private Const G2ColaC02N As Short = 7
    Private Const G2ColC09 As Short = 8
    Private Const G2ColC09N As Short = 9
    Private Const G2ColC01 As Short = 10
    Private Const G2ColC01N As Short = 11
    Private Const G2ColC02 As Short = 12
    Private Const G2ColC03 As Short = 13
    Private Const G2ColC06 As Short = 14
    Private Const G2ColC03C06 As Short = 15
    Private Const G2ColC03C06Mod As Short = 16
    Private Const G2ColAmt As Short = 17
    Private Const G2ColQty As Short = 18
    Private Const G2ColInAmt As Short = 19

    ''' <summary>
    ''' Index 20 is the 有效天數 column, hidden in both grids.
    ''' </summary>
    Private Const G2ColC47Item As Short = 20

    ''' <summary>
    ''' These match the G2 set one for one because mydt3 takes its schema from mydt2.Clone.
    ''' </summary>
    Private Const G1ColDL As Short = 0
    Private Const G1ColImage As Short = 1
    Private Const G1ColA01 As Short = 2

    Private Const G1ColA02 As Short = 3
    Private Const G1ColA03 As Short = 4
    Private Const G1ColaC01 As Short = 5
    Private Const G1ColaC02 As Short = 6
    Private Const G1ColaC02N As Short = 7
    Private Const G1ColC09 As Short = 8
    Private Const G1ColC09N As Short = 9
    Private Const G1ColC01 As Short = 10
    Private Const G1ColC01N As Short = 11
    Private Const G1ColC02 As Short = 12
    Private Const G1ColC03 As Short = 13
    Private Const G1ColC06 As Short = 14
    Private Const G1ColC03C06 As Short = 15
    Private Const G1ColC03C06Mod As Short = 16
    Private Const G1ColAmt As Short = 17
    Private Const G1ColQty As Short = 18
    Private Const G1ColInAmt As Short = 19

    Private Const G1ColC47Item As Short = 20

    ''' <summary>
    ''' Queries purchase-order lines and fills mydt2 and DataGridView2. TBB022 a is joined to TBB023
    ''' b on A01 and A02, with product c, unit d, vendor f and location g names added. Results are
    ''' filtered by location, vendor, date range, scanned code and keyword, excluding lines already
    ''' in mydt3. C03C06 starts as b.C03 minus b.C06: 50 and 20 give 30, which becomes the default
    ''' receive quantity.
    ''' </summary>
    Private Sub ShowGrid2()
        Dim i As Short = 0
        Dim mydt As New DataTable
        Dim mySqlStr As String = ""
        Dim mySqlWhere As New StringBuilder
        Try
            mySqlWhere.Clear()
            mySqlStr = "select 'DL' as DL ," & Ft_ImageCol() & " as G2Image,a.A01,a.A02,b.A03,a.C01 as aC01,a.C02 as aC02,f.C01 as aC02N,a.C09,g.C01 as C09N,"
            mySqlStr = mySqlStr & " b.C01,c.C01 as C01N,d.C01 as C02,b.C03,b.C06,"
            '顯示C03-C06
            mySqlStr = mySqlStr & " (b.C03-b.C06) as C03C06,"
            '本次進貨量
            mySqlStr = mySqlStr & " 0 as C03C06Mod,"
            mySqlStr = mySqlStr & " c.C09 as Amt,0 as Qty,b.C04 as InAmt,"
            mySqlStr = mySqlStr & Ft_IIF_Isnull("c.C47", "0") & " as 有效天數"

            mySqlStr = mySqlStr & " from (((((TBB022 a "
            mySqlStr = mySqlStr & " inner join TBB023 b on a.A01=b.A01 and a.A02=b.A02)"
            mySqlStr = mySqlStr & " inner join TBA011 c on b.C01=c.A01)"
            mySqlStr = mySqlStr & " left join TBA105 d on c.C07=d.A01)"

            mySqlStr = mySqlStr & " left join TBA006 as f on a.C02=f.A01) "
            mySqlStr = mySqlStr & " left join TBA106 as g on a.C09=g.A01) "

            mySqlWhere.AppendLine(mySqlStr)
            ' Only lines where b.C03 exceeds b.C06 are listed, and headers whose C06 is 'Y' are
            ' left out.
            mySqlWhere.AppendLine(" where(b.C03-b.C06>0)")
            mySqlWhere.AppendLine(" and a.C06<>'Y'")
            ' An empty location or vendor adds no filter, so every location or vendor matches.
            If ComboC09.SelectedValue <> "" Then
                mySqlWhere.AppendLine(String.Format("and a.C09={0} ", SqlInsert(ComboC09.SelectedValue, False)))
            End If
            If TxtC02.Text.Trim <> "" Then
                mySqlWhere.AppendLine(String.Format("and a.C02={0} ", SqlInsert(TxtC02.Text, False)))
            End If
            ' The date range is always applied, and BETWEEN includes both end dates.
            mySqlWhere.AppendLine(String.Format("and a.C01 between {0} and {1}", SqlInsert(TxtC01L.Text, False), SqlInsert(TxtC01R.Text, False)))
            If TxtIn.Text.Trim <> "" Then
                ' CheckBox2.Tag selects the field TxtIn matches: "A" compares c.C30, and any other
                ' value compares the product code b.C01.
                If CheckBox2.Tag = "A" Then
                    mySqlWhere.AppendLine(String.Format("and c.C30={0} ", SqlInsert(TxtIn.Text, False)))
                Else
                    mySqlWhere.AppendLine(String.Format("and b.C01={0} ", SqlInsert(TxtIn.Text, False)))
                End If
            End If
            If txtKW.Text.Trim <> "" Then
                ' The keyword may match order number, a.C05, c.C01, c.C30 or product code. The
                ' opening And( and the closing parenthesis group the ORs so they do not loosen the
                ' earlier filters.
                mySqlWhere.AppendLine(Ft_Like("And(", "a.A01", txtKW.Text))
                mySqlWhere.AppendLine(Ft_Like("or", "a.C05", txtKW.Text))
                mySqlWhere.AppendLine(Ft_Like("or", "c.C01", txtKW.Text))
                mySqlWhere.AppendLine(Ft_Like("or", "c.C30", txtKW.Text))
                mySqlWhere.AppendLine(Ft_Like("or", "b.C01", txtKW.Text) & ")")
            End If
            ' Excludes chosen lines by comparing order number concatenated with sequence; order
            ' P001 with sequence 3 is sent as 'P0013'. Single quotes are doubled, and the trailing
            ' comma is cut before the list is closed.
            If mydt3.Rows.Count > 0 Then
                Dim mStr As String = "("
                Dim mrow As DataRow
                For Each mrow In mydt3.Rows
                    mStr = mStr & "'" & CStr(mrow("A01") & mrow("A03").ToString & "").Replace("'", "''") & "',"
                Next
                mStr = mStr.Substring(0, mStr.Length - 1) & ")"
                mySqlWhere.AppendLine(String.Format("and a.A01+" & Ft_Cstr("b.A03") & " not in {0}", mStr))
            End If
            mySqlWhere.AppendLine(" order by a.C02,a.C09,a.A01,b.A03 ")

            ' Fill appends, so the table is cleared first. Clearing rather than replacing keeps
            ' the same object bound to DataGridView2 and used by the click handlers.
            mydt2.Clear()
            AdoConn1.objCmd.CommandText = mySqlWhere.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt2)
            DataGridView2.DataSource = mydt2
            With DataGridView2
                DataGridView2.DefaultCellStyle.SelectionBackColor = SelectColor
                If PubItemImageShow Then
                    .Columns(G2ColImage).Visible = True
                    .Columns(G2ColImage).Width = 60
                Else
                    .Columns(G2ColImage).Visible = False
                End If
                ' The DL column is hidden here because candidates are moved by double-click, not
                ' by a remove column.
                .Columns(G2ColDL).Visible = False
                .Columns(G2ColImage).HeaderText = "圖片"
                .Columns(G2ColaC02).HeaderText = "廠商代號"
                .Columns(G2ColaC02).Visible = False
                .Columns(G2ColaC02N).HeaderText = "廠商名稱"
                .Columns(G2ColaC02N).Visible = False
                .Columns(G2ColC09).HeaderText = "據點代號"
                .Columns(G2ColC09).Visible = False
                .Columns(G2ColC09N).HeaderText = "據點"
                .Columns(G2ColC09N).Visible = False

                .Columns(G2ColC01).HeaderText = "商品代碼"
                .Columns(G2ColC01N).HeaderText = "商品名稱"
                .Columns(G2ColC02).HeaderText = "單位"
                .Columns(G2ColC02).Visible = False

                .Columns(G2ColC03).HeaderText = "採購量"
                .Columns(G2ColC06).HeaderText = "已進" & strNewLine & "貨量"

                .Columns(G2ColC03C06).HeaderText = "本次" & strNewLine & "進貨量"
                .Columns(G2ColC03C06Mod).HeaderText = "剩餘" & strNewLine & "量"
                .Columns(G2ColC03C06Mod).Visible = False
                .Columns(G2ColA01).HeaderText = "採購單號"
                .Columns(G2ColA02).HeaderText = "店點X"
                .Columns(G2ColA03).HeaderText = "採購序"
                .Columns(G2ColAmt).HeaderText = "售價"
                .Columns(G2ColQty).HeaderText = "庫存"
                .Columns(G2ColInAmt).HeaderText = "採購單價"

                .Columns(G2ColaC01).HeaderText = "日期"

                Dim arWidth As Integer
                Call Fun_frmAuto.fw_gridhand(DataGridView2)
                arWidth = Int((DataGridView2.Width - 55) / 10)

                .Columns(G2ColC01).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G2ColC01N).Width = RoundS(arWidth * 2, 0)
                .Columns(G2ColC02).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .Columns(G2ColC02).Width = RoundS(arWidth * 0.5, 0)

                .Columns(G2ColC03).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G2ColC06).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G2ColC06).Width = RoundS(arWidth, 0)

                .Columns(G2ColC03C06).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G2ColC03C06Mod).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G2ColC03C06Mod).Width = RoundS(arWidth * 0.8, 0)

                .Columns(G2ColA01).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(G2ColA02).Visible = False
                .Columns(G2ColA03).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .Columns(G2ColA03).Width = RoundS(arWidth * 0.8, 0)

                .Columns(G2ColAmt).Visible = False
                .Columns(G2ColQty).Visible = False
                .Columns(G2ColInAmt).Visible = False
                .Columns(G2ColC47Item).Visible = False

                If Fun_Days.PuC101 = "B" Then
                    .Columns(G2ColC02).Visible = False
                End If
                For i = 0 To .ColumnCount - 1 '建立資料行
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    Select Case i
                        Case G2ColC03, G2ColC06, G2ColC03C06, G2ColC03C06Mod
                            .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case G2ColImage
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End Select
                Next
                If PubItemImageShow = True Then
                    .Columns(G2ColImage).Visible = True
                    .Columns(G2ColImage).Width = 60
                    For IX As Int16 = 0 To mydt2.Rows.Count - 1
                        Dim myDir As Object
                        myDir = Apppath & "\Image\Item" & mydt2.Rows(IX)("C01")
                        If My.Computer.FileSystem.FileExists(CStr(myDir)) Then
                            Dim file() As Byte = My.Computer.FileSystem.ReadAllBytes(CStr(myDir))
                            Dim file_Stream As New IO.MemoryStream(file)
                            DataGridView2.Rows(IX).Cells(G2ColImage).Value = Image.FromStream(file_Stream)
                        Else
                            DataGridView2.Rows(IX).Cells(G2ColImage).Value = My.Resources.NotImages
                        End If
                    Next
                End If

            End With
            Call Fun_App.getGVHeadSum(DataGridView2, mydt2, True, G2ColC01, G2ColC01N, G2ColC03C06, False, Nothing, False)

        Catch ex As Exception
            mydt.Dispose()
            Err.Description = Err.Description
            ' Re-raised as in ShowGrid1. ComboC09's handler calls this method directly, outside
            ' show_Data.
            Err.Raise(1)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Enter in the keyword box refreshes both grids only when the box has text, so clearing the
    ''' filter needs the search button.
    ''' </summary>
    Private Sub txtKW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        If txtKW.Text.Trim <> "" Then
            If e.KeyChar = Chr(13) Then
                Call show_Data()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces TxtC02 and LabC02 with a vendor picked in frmSupplierQuest and re-queries. It
    ''' returns at once while TxtC02 is read-only, as Load makes it.
    ''' </summary>
    Private Sub TxtC02_DoubleClick(sender As Object, e As EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly = True Then Exit Sub
        Dim ar() As String = Nothing
        Dim ac() As Double = Nothing
        Dim av() As String = Nothing
        Dim av2() As String = Nothing
        Dim aTextHelp As String = ""
        Dim aSQL As String = ""
        aTextHelp = LanguageText("1298", "")
        ' The arrays are sized 3 and used from index 1, one slot per lookup column: code, short
        ' name and name.
        ReDim ar(3)
        ReDim ac(3)
        ReDim av(3)
        ReDim av2(3)
        ar(1) = fw("代碼")
        ac(1) = "1"
        ar(2) = fw("簡稱")
        ac(2) = "1"
        ar(3) = fw("名稱")
        ac(3) = "1"
        aSQL = " Select  a.A01,a.C01,a.C02 "
        ' Only vendors whose C19 is 'A' are offered.
        aSQL = aSQL & " From TBA006 a Where 1=1  and a.C19='A' "
        aSQL = aSQL & " order by a.A01  "
        If frmSupplierQuest.gHelp(aTextHelp, aSQL, ar, ac, av, av2, "A", False) Then
            ' av(1) and av(2) receive the chosen code and short name. A cancelled lookup clears
            ' both boxes.
            TxtC02.Text = av(1)
            LabC02.Text = av(2)
            Call show_Data()
        Else
            TxtC02.Text = ""
            LabC02.Text = ""
        End If
    End Sub
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp("8-02-4", "", "")
    End Sub

    ''' <summary>
    ''' Pushes the location choice to ComboC18 on the owning frmItemReceived, so the Owner must be
    ''' that form. Only the candidate grid is re-queried, since changing location leaves mydt3
    ''' unchanged.
    ''' </summary>
    Private Sub ComboC09_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboC09.SelectionChangeCommitted
        CType(Me.Owner, frmItemReceived).ComboC18.SelectedValue = ComboC09.SelectedValue
        Call ShowGrid2()
    End Sub

    ''' <summary>
    ''' Result flag read by gHelp after ShowDialog. Only Button1 sets it True.
    ''' </summary>
    Private lReturn As Boolean = False
    ''' <summary>
    ''' Working copy of the caller's table. gHelp fills it, Button1 adds to and re-sorts it, and
    ''' gHelp copies it back.
    ''' </summary>
    Private priDtRs As New DataTable
    Private priDtRs1 As New DataTable
    ''' <summary>
    ''' Sets False explicitly before closing, so this button never returns a selection.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        lReturn = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears every chosen line and re-queries, so all of them return to the candidate list.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If mydt3.Rows.Count > 0 Then
            mydt3.Clear()
            Call show_Data()
        End If

    End Sub


    ''' <summary>
    ''' Moves every listed candidate into the selected table at once. It then empties mydt2 without
    ''' re-querying, so the candidate grid stays empty until the next search.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If mydt2.Rows.Count > 0 Then

            If mydt3.Rows.Count = 0 Then
                mydt3 = mydt2.Clone
            End If
            Dim mRow As DataRow
            For Each mRow2 As DataRow In mydt2.Rows
                mRow = mydt3.NewRow
                mRow("DL") = "DL"
                mRow("G2Image") = mRow2("G2Image")
                mRow("A01") = mRow2("A01")
                mRow("A02") = mRow2("A02")
                mRow("A03") = mRow2("A03")
                mRow("aC01") = mRow2("aC01")
                mRow("aC02") = mRow2("aC02")
                mRow("aC02N") = mRow2("aC02N")
                mRow("C09") = mRow2("C09")
                mRow("C09N") = mRow2("C09N")
                mRow("C01") = mRow2("C01")
                mRow("C01N") = mRow2("C01N")
                mRow("C02") = mRow2("C02")
                mRow("C03") = mRow2("C03")
                mRow("C06") = mRow2("C06")
                mRow("C03C06") = mRow2("C03C06")
                mRow("C03C06Mod") = mRow2("C03C06Mod")
                mRow("Amt") = mRow2("Amt")
                mRow("Qty") = mRow2("Qty")
                mRow("InAmt") = mRow2("InAmt")
                mRow("有效天數") = mRow2("有效天數")
                mydt3.Rows.Add(mRow)
            Next
            mydt2.Clear()
            Call ShowGrid1()

        End If
    End Sub

    ''' <summary>
    ''' Confirms the selection. Each chosen line is mapped into priDtRs under the caller's column
    ''' names, the combined table is sorted, lReturn is set and the form closes so gHelp can copy
    ''' the result back. With nothing chosen it only warns and the form stays open.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If mydt3.Rows.Count > 0 Then
            Dim mRow1 As DataRow
            For Each mRow As DataRow In mydt3.Rows
                mRow1 = priDtRs.NewRow
                mRow1("G1D") = "DL"

                mRow1("C01") = mRow("C01")
                mRow1("C01Name") = mRow("C01N")
                mRow1("C02") = ""
                mRow1("C03") = mRow("C03")
                ' C04 takes the receive quantity: either the outstanding amount from the query or
                ' what the user typed in the grid.
                mRow1("C04") = mRow("C03C06")
                mRow1("Unit") = mRow("C02") & ""
                mRow1("C05") = mRow("InAmt")
                mRow1("C06") = 100

                ' C07 is quantity times purchase price, rounded to intRound places; 12 at 15.5
                ' gives 186.
                mRow1("C07") = RoundS(mRow("C03C06") * mRow("InAmt"), intRound)

                ' C08 to C10 carry A01, A02 and A03. The sort below uses C08 and C10.
                mRow1("C08") = mRow("A01")
                mRow1("C09") = mRow("A02")
                mRow1("C10") = mRow("A03")
                mRow1("Amt") = mRow("Amt")
                mRow1("Qty") = mRow("Qty")
                mRow1("G1Image") = Nothing
                mRow1("Flag") = ""
                mRow1("op1") = mRow("InAmt")
                mRow1("批號") = ""
                mRow1("有效日") = ""
                ' Expiry is filled only when PuC842 is "A" and the product has a positive
                ' shelf-life day count. fun_chackItem_有效期限 works it out from the receiving date
                ' given to gHelp into vDayS, which is used only when the function returns True.
                ' Otherwise 有效日 stays empty.
                If PuC842 = "A" Then
                    If CDBL_X(mRow("有效天數")) > 0 Then
                        Dim vDayS As String = ""
                        If fun_chackItem_有效期限(my_進貨日, CStr(mRow("有效天數") & ""), vDayS) = True Then
                            mRow1("有效日") = vDayS
                        End If

                    End If
                End If
                ' Inserting at 0 reverses the chosen order. The sort below then orders all rows,
                ' including those the caller passed in, by C08 then C10.
                priDtRs.Rows.InsertAt(mRow1, 0)
            Next
            priDtRs.DefaultView.Sort = "C08,C10"
            ' ToTable builds a new sorted table. Reassigning priDtRs is needed because setting the
            ' view's Sort does not reorder the rows that gHelp reads by index.
            priDtRs = priDtRs.DefaultView.ToTable
            lReturn = True
            Me.Close()
        Else
            MsgBox_fw("請選取要帶回的採購單資料", MsgBoxStyle.OkOnly, "")
        End If

    End Sub

    ''' <summary>
    ''' Receiving date from gHelp, the starting point for the expiry calculation in Button1.
    ''' </summary>
    Private my_進貨日 As String = ""
    Private myReturn廠商代號 As String
    Private myReturn廠商名稱 As String

    ''' <summary>
    ''' Switches TxtIn between barcode matching (Tag "A", c.C30) and product-code matching (Tag "B",
    ''' b.C01). It updates the label and returns focus for the next entry.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B"
            CheckBox2.Text = fw("商品代碼")
            TxtIn.Focus()
        Else
            CheckBox2.Tag = "A"
            CheckBox2.Text = fw("商品條碼")
            TxtIn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter with a code re-queries the candidate list. When exactly one line matches, it
    ''' is moved straight into the selected table. With several matches the user picks by
    ''' double-click; with none, a message asks for a wider date range.
    ''' </summary>
    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtIn.KeyPress
        If TxtIn.Text.Trim <> "" Then
            If e.KeyChar = Chr(13) Then

                Try


                    Call show_Data()
                    If mydt2.Rows.Count <= 0 Then
                        MsgBox_fw("查無資料," & vbCrLf2 & "請拉大採購區間," & vbCrLf2 & "或至採購單採購此商品.", MsgBoxStyle.OkOnly, "")
                    End If
                    ' Same copy as the double-click handler, using row 0 because it is the only
                    ' candidate.
                    If mydt2.Rows.Count = 1 Then
                        If mydt3.Rows.Count = 0 Then
                            mydt3 = mydt2.Clone
                        End If
                        Dim mRow As DataRow
                        mRow = mydt3.NewRow
                        mRow("DL") = "DL"
                        mRow("G2Image") = mydt2.Rows(0)("G2Image")
                        mRow("A01") = mydt2.Rows(0)("A01")
                        mRow("A02") = mydt2.Rows(0)("A02")
                        mRow("A03") = mydt2.Rows(0)("A03")
                        mRow("aC01") = mydt2.Rows(0)("aC01")
                        mRow("aC02") = mydt2.Rows(0)("aC02")
                        mRow("aC02N") = mydt2.Rows(0)("aC02N")
                        mRow("C09") = mydt2.Rows(0)("C09")
                        mRow("C09N") = mydt2.Rows(0)("C09N")
                        mRow("C01") = mydt2.Rows(0)("C01")
                        mRow("C01N") = mydt2.Rows(0)("C01N")
                        mRow("C02") = mydt2.Rows(0)("C02")
                        mRow("C03") = mydt2.Rows(0)("C03")
                        mRow("C06") = mydt2.Rows(0)("C06")
                        mRow("C03C06") = mydt2.Rows(0)("C03C06")
                        mRow("C03C06Mod") = mydt2.Rows(0)("C03C06Mod")
                        mRow("Amt") = mydt2.Rows(0)("Amt")
                        mRow("Qty") = mydt2.Rows(0)("Qty")
                        mRow("InAmt") = mydt2.Rows(0)("InAmt")
                        mRow("有效天數") = mydt2.Rows(0)("有效天數")
                        mydt3.Rows.Add(mRow)
                        mydt2.Rows.RemoveAt(0)
                        Call ShowGrid1()

                    End If

                Catch ex As Exception
                    ' show_Data reports its own query errors, so this catch covers the row move.
                    MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                Finally
                    ' Cleared in every case so the next scan starts with an empty box.
                    TxtIn.Text = ""
                End Try
            End If
        End If
    End Sub


End Class
