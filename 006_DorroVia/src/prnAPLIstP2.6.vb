' Builds the payables list grid from a query result: get_TSQL supplies the SQL, the rows are
' filtered by the ComTypeIn choice and, in rbC02 mode, sorted and filtered by document type. Each
' row is copied into mydt with its amounts added to running sums, and a totals row is appended at
' the end. The grid is then bound to mydt, and columns and rows are styled by position and by the
' Color marker. After every binding, pri_dg_type_btn turns button cells into plain text cells on
' rows whose number or code is blank, which includes the totals row.
Imports System.Text

Partial Public Class prnAPLIstP2
    Inherits System.Windows.Forms.Form

    '-----------list

    Private Sub showGrid()
        ' These three sums grow only for rows that are actually added to mydt, so the totals row
        ' always matches the visible data rows.
        Dim Sum_應付帳款 As Double = 0
        Dim Sum_已付帳款 As Double = 0
        Dim Sum_未付帳款 As Double = 0
        Try
            ' The command buttons stay hidden while the grid is rebuilt; the Finally block shows
            ' them again, even after an error or the early "no data" exit.
            cmdQuest.Visible = False
            cmdExcel.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = False
            ProgressBar1.Value = 0
            '---------------------列印浮水印2
            Dim s_WMK As String = ""
            ' s_WMK is passed to Fun_Print.TIT_AD by reference but is not read again in this
            ' method.
            Fun_Print.TIT_AD(ComboWarehouse, s_WMK)
            Dim mysql As String = ""
            Dim sb As New StringBuilder

            ' get_TSQL fills both arguments. The query text sent is sb, and mysql is passed to
            ' GetDataTable, which leaves an error message in it when the query fails.
            get_TSQL(mysql, sb)

            Dim myselect As DataTable

            myselect = AdoConn1.GetDataTable(AdoConn1, sb.ToString, mysql)
            ' A non-blank mysql is raised as error 1 with that text. The Catch block shows it to
            ' the user, and the grid is not rebuilt.
            If mysql.Trim <> "" Then
                Err.Description = mysql
                Err.Raise(1)
            End If

            ' mydt is emptied before filtering, so an early exit below leaves it without the
            ' previous results.
            mydt.Clear()

            Dim temp As New DataTable
            temp.Clear()

            ' "A" keeps only rows with a nonzero Balance, and "B" keeps only rows with a nonzero
            ' C17. Any other value keeps every row. Each filter works on a copy and takes a new
            ' table from DefaultView.ToTable.
            Select Case ComTypeIn.SelectedValue
                Case "A"
                    Dim t As DataTable = myselect.Copy
                    myselect.Clear()
                    t.DefaultView.RowFilter = "Balance <> 0 "
                    myselect = t.DefaultView.ToTable
                Case "B"
                    Dim t As DataTable = myselect.Copy
                    myselect.Clear()
                    t.DefaultView.RowFilter = "C17 <> 0 "
                    myselect = t.DefaultView.ToTable
            End Select


            ' This empty check must come before the sorting below, because CopyToDataTable throws
            ' when its sequence has no rows.
            If myselect.Rows.Count = 0 Then
                Fun_Days.MsgBox_fw("無相關資料", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

            Dim i_排序 As Integer = 0
            '----------排序
            ProgressBar1.Maximum = myselect.Rows.Count
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0

            i_排序 += 1


            Dim temp1 As New DataTable
            '-----FOXPTO62-----2014/11/12,加入顯示顧客電話(手機)--------
            If rbC02.Checked = True Then
                temp1 = myselect.Copy
                myselect.Clear()
                If ComboSort.SelectedValue = "A" Then
                    If lkSort.Tag = "" Then
                        myselect = temp1.AsEnumerable.OrderBy(Function(x) x("C01")).CopyToDataTable

                    Else
                        myselect = temp1.AsEnumerable.OrderByDescending(Function(x) x("C01")).CopyToDataTable

                    End If
                Else
                    If lkSort.Tag = "" Then

                        myselect = temp1.AsEnumerable.OrderBy(Function(x) x("C02")).CopyToDataTable
                    Else
                        myselect = temp1.AsEnumerable.OrderByDescending(Function(x) x("C02")).CopyToDataTable
                    End If

                End If

            End If

            For Each kk In myselect.Rows
                Dim mydr As DataRow = mydt.NewRow
                Dim mysecc As String = ""
                Dim mysphone As String = ""


                ' A classType that matches none of these codes leaves the category label empty.
                Select Case Fun_App10.Trim(kk("classType"))
                    Case my_進貨
                        mysecc = "進貨"
                    Case my_進貨退回
                        mysecc = "進貨退回"
                    Case my_銷售退回
                        mysecc = "銷售退回"
                    Case my_請款單
                        mysecc = "其他支出"
                    Case my_採購預付
                        mysecc = "採購預付"
                End Select

                If rbC02.Checked = True Then
                    ' In rbC02 mode, a non-blank ComboType keeps only rows of that classType. For
                    ' example, with 5 query rows of which 2 match, mydt gets 2 data rows plus the
                    ' totals row, and only those 2 add to the sums.
                    If ComboType.SelectedValue <> "" Then
                        If ComboType.SelectedValue = Fun_App10.Trim(kk("classType")) Then

                            mysphone = Fun_App10.Trim(kk("cellphone") & "")
                            mydr("classType") = kk("classType")
                            mydr("className") = mysecc
                            mydr("單號") = Fun_App10.Trim(kk("classNumber"))
                            mydr("日期") = Fun_App10.Trim(kk("C01"))
                            mydr("代號") = Fun_App10.Trim(kk("C02"))
                            mydr("代號名稱") = Fun_App10.Trim(kk("C02N"))
                            mydr("付款方式") = ""
                            mydr("應付帳款") = Fun_App.CDBL_X(kk("C16"))
                            mydr("已付帳款") = Fun_App.CDBL_X(kk("C17"))
                            mydr("未付帳款") = Fun_App.CDBL_X(kk("Balance"))
                            mydr("聯絡方式") = mysphone
                            mydr("Color") = "1"
                            ' 代號區分 is "1" for rows built in rbC02 mode and "0" in the other mode.
                            mydr("代號區分") = "1"
                            mydr("交易備註") = kk("ps")
                            mydr("廠商單號") = kk("廠商單號")
                            mydr("廠商發票") = kk("廠商發票")
                            mydt.Rows.Add(mydr)

                            Sum_應付帳款 += Fun_App.CDBL_X(kk("C16"))
                            Sum_已付帳款 += Fun_App.CDBL_X(kk("C17"))
                            Sum_未付帳款 += Fun_App.CDBL_X(kk("Balance"))
                        End If
                    Else
                        mysphone = Fun_App10.Trim(kk("cellphone") & "")
                        mydr("classType") = kk("classType")
                        mydr("className") = mysecc
                        mydr("單號") = Fun_App10.Trim(kk("classNumber"))
                        mydr("日期") = Fun_App10.Trim(kk("C01"))
                        mydr("代號") = Fun_App10.Trim(kk("C02"))
                        mydr("代號名稱") = Fun_App10.Trim(kk("C02N"))
                        mydr("付款方式") = ""
                        mydr("應付帳款") = Fun_App.CDBL_X(kk("C16"))
                        mydr("已付帳款") = Fun_App.CDBL_X(kk("C17"))
                        mydr("未付帳款") = Fun_App.CDBL_X(kk("Balance"))
                        mydr("聯絡方式") = mysphone
                        mydr("Color") = "1"
                        mydr("代號區分") = "1"
                        mydr("交易備註") = kk("ps")
                        mydr("廠商單號") = kk("廠商單號")
                        mydr("廠商發票") = kk("廠商發票")
                        mydt.Rows.Add(mydr)

                        Sum_應付帳款 += Fun_App.CDBL_X(kk("C16"))
                        Sum_已付帳款 += Fun_App.CDBL_X(kk("C17"))
                        Sum_未付帳款 += Fun_App.CDBL_X(kk("Balance"))
                    End If

                Else
                    ' Outside rbC02 mode there is no type filter, 代號區分 is "0", and the vendor
                    ' number and invoice columns are left blank.
                    mysphone = Fun_App10.Trim(kk("cellphone") & "")
                    mydr("classType") = kk("classType")
                    mydr("className") = mysecc
                    mydr("單號") = Fun_App10.Trim(kk("classNumber"))
                    mydr("日期") = Fun_App10.Trim(kk("C01"))
                    mydr("代號") = Fun_App10.Trim(kk("C02"))
                    mydr("代號名稱") = Fun_App10.Trim(kk("C02N"))
                    mydr("付款方式") = ""
                    mydr("應付帳款") = Fun_App.CDBL_X(kk("C16"))
                    mydr("已付帳款") = Fun_App.CDBL_X(kk("C17"))
                    mydr("未付帳款") = Fun_App.CDBL_X(kk("Balance"))
                    mydr("聯絡方式") = mysphone
                    mydr("Color") = "1"
                    mydr("代號區分") = "0"
                    mydr("交易備註") = kk("ps")
                    mydr("廠商單號") = ""
                    mydr("廠商發票") = ""
                    mydt.Rows.Add(mydr)

                    Sum_應付帳款 += Fun_App.CDBL_X(kk("C16"))
                    Sum_已付帳款 += Fun_App.CDBL_X(kk("C17"))
                    Sum_未付帳款 += Fun_App.CDBL_X(kk("Balance"))
                End If

            Next

            ' The totals row is marked with Color "9", which the coloring loop below checks for.
            ' Its blank 單號 and 代號 make pri_dg_type_btn give it text cells.
            Dim my_sum As DataRow = mydt.NewRow

            my_sum("classType") = ""
            my_sum("className") = "合計:"
            my_sum("單號") = ""
            my_sum("日期") = ""
            my_sum("代號") = ""
            my_sum("代號名稱") = ""
            my_sum("付款方式") = ""
            my_sum("應付帳款") = Sum_應付帳款
            my_sum("已付帳款") = Sum_已付帳款
            my_sum("未付帳款") = Sum_未付帳款

            my_sum("聯絡方式") = ""
            my_sum("Color") = "9"
            my_sum("代號區分") = ""
            my_sum("交易備註") = ""
            my_sum("廠商單號") = ""
            my_sum("廠商發票") = ""

            mydt.Rows.Add(my_sum)

            ' The count leaves out the totals row: 3 data rows give 4 rows in mydt, so the label
            ' shows 3.
            lblCount.Text = fw("共 ") & mydt.Rows.Count - 1 & fw(" 筆")
            With DataGridView1
                .DataSource = mydt
                .RowHeadersWidth = 25


                .Columns("classType").Visible = False
                .Columns("className").HeaderText = fw("分類")
                ' The name column is headed as vendor name in rbC02 mode and as customer name
                ' otherwise.
                If rbC02.Checked = True Then
                    .Columns("代號名稱").HeaderText = fw("廠商名稱")
                Else
                    .Columns("代號名稱").HeaderText = fw("顧客名稱")
                End If

                .Columns("代號").Visible = False
                .Columns("Color").Visible = False
                .Columns("代號區分").Visible = False
                .Columns("付款方式").Visible = False
                fw_gridhand(DataGridView1)
                If ckPrnPs.Checked = True Then
                    .Columns("交易備註").Visible = True
                Else
                    .Columns("交易備註").Visible = False
                End If
                If rbC02.Checked = True Then
                    If ck1.Checked = True Then
                        .Columns("廠商單號").Visible = True
                        .Columns("廠商發票").Visible = True
                    Else
                        .Columns("廠商單號").Visible = False
                        .Columns("廠商發票").Visible = False
                    End If
                Else
                    .Columns("廠商單號").Visible = False
                    .Columns("廠商發票").Visible = False
                End If


                ' Header-click sorting is turned off, so the user cannot move the totals row away
                ' from the bottom. The Case indexes are positions in mydt's column order, so
                ' reordering its columns changes which columns get this width and alignment.
                For kk As Integer = 0 To .ColumnCount - 1
                    .Columns(kk).SortMode = DataGridViewColumnSortMode.NotSortable

                    Select Case kk
                        Case 5
                            .Columns(kk).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
                            .Columns(kk).Width = 140
                        Case 7, 8, 9, .Columns(kk).DefaultCellStyle.Format = "##,##0"
                            .Columns(kk).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .Columns(kk).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                        Case Else
                            .Columns(kk).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    End Select
                Next
            End With

            ' The totals row is checked first, so it always gets MistyRose. Data rows whose
            ' trimmed classType equals my_進貨退回 get Pink. The selection color is set the same, so
            ' selected rows keep their shading.
            For kk As Integer = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(kk).Cells("Color").Value.ToString = "9" Then
                    DataGridView1.Rows(kk).DefaultCellStyle.BackColor = System.Drawing.Color.MistyRose
                    DataGridView1.Rows(kk).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.MistyRose
                ElseIf DataGridView1.Rows(kk).Cells("classType").Value.ToString.Trim = my_進貨退回 Then
                    DataGridView1.Rows(kk).DefaultCellStyle.BackColor = System.Drawing.Color.Pink
                    DataGridView1.Rows(kk).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Pink
                End If
                ' Each value in cells 7 to 9 is passed through Fun_Days.FormatRound and written
                ' back, on the totals row too.
                For i As Integer = 7 To 9
                    DataGridView1.Rows(kk).Cells(i).Value = Fun_Days.FormatRound(DataGridView1.Rows(kk).Cells(i).Value, False, False)
                Next
            Next

        Catch ex As Exception
            Fun_Days.MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            ' This runs on success, on error and on the early "no data" exit, so the buttons
            ' always come back.
            cmdQuest.Visible = True
            cmdExcel.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            GC.Collect()
        End Try

    End Sub


    ''' <summary>
    ''' This runs after every binding, including the one caused by setting DataSource in showGrid,
    ''' so cell types are fixed each time the data changes.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete

        pri_dg_type_btn(DataGridView1)

    End Sub


    ''' <summary>
    ''' With a handler attached, even an empty one, the grid does not show its default error dialog
    ''' for cell data errors.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    ''' <summary>
    ''' On rows whose 單號 is blank, any button cell in that column is replaced with a plain text
    ''' cell. On rows whose 代號 is blank, the 代號名稱 cell is replaced the same way. Rows with values
    ''' keep their column's cell type.
    ''' </summary>
    Private Sub pri_dg_type_btn(ByRef dg As DataGridView)

        For j As Integer = 0 To dg.Rows.Count - 1
            Dim dgr As DataGridViewRow = dg.Rows(j)

            ' The Try sits inside the loop, so an exception on one row is swallowed and the
            ' remaining rows are still processed.
            Try
                If Fun_App10.Trim(dg.Rows(j).Cells("單號").Value.ToString) = "" Then
                    If dg.Columns("單號").CellType.Name = "DataGridViewButtonCell" Then
                        dg.Item("單號", j) = New DataGridViewTextBoxCell
                    End If

                End If
                ' The check is on 代號, but the cell replaced is in 代號名稱. The code column is hidden,
                ' and the name column is where a button would show.
                If Fun_App10.Trim(dg.Rows(j).Cells("代號").Value.ToString) = "" Then
                    If dg.Columns("代號名稱").CellType.Name = "DataGridViewButtonCell" Then
                        dg.Item("代號名稱", j) = New DataGridViewTextBoxCell
                    End If

                End If

            Catch ex As Exception

            End Try

        Next
    End Sub
End Class
