' Builds an on-screen listing of receivable and refund amounts. A query built by get_TSQL is run
' through AdoConn1, then the rows are filtered by the ComTypeIn choice and sorted by the ComboSort
' choice and lkSort.Tag. Each row that qualifies is copied into the form-level table mydt while
' running totals are kept, and a total row tagged with Color "9" is appended. mydt is then bound
' to DataGridView1, and its columns and row colors are set up. The CoL… index constants used for
' column styling must match the column order of mydt, which is defined outside this method.
Imports System.Text
Imports Microsoft.VisualBasic

Partial Public Class prnARListP2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole refresh in one pass: query, filter, sort, copy into mydt, total row, bind and
    ''' style. The action buttons are hidden while it runs and shown again on every exit path.
    ''' </summary>
    Private Sub showGrid()
        ' These totals count only rows actually added to mydt. In the rbC02 branch the refund
        ' totals receive 0 for each row, so they stay zero.
        Dim SumC37 As Double
        Dim SumC38 As Double
        Dim SumBalance As Double
        Dim SumRe1 As Double
        Dim SumRe2 As Double
        Dim SumRe3 As Double

        Dim dt9 As New DataTable
        Dim dt As New DataTable
        Dim ERa As String = ""

        Dim fromSql As New StringBuilder

        Dim i As Integer = 0

        ' Hides and resets the progress bar, and DoEvents lets the form repaint before the query
        ' blocks the UI thread.
        ProgressBar1.Visible = False
        ProgressBar1.Value = 0
        Application.DoEvents()

        Try
            ' Hiding the buttons keeps the user from starting another run meanwhile. Finally
            ' restores them even after the Exit Sub on an empty result, because Finally runs when
            ' Exit Sub leaves a Try block.
            cmdQuest.Visible = False
            cmdExcel.Visible = False
            Button2.Visible = False

            Dim Ks1 As String = ""
            Dim B1 As Boolean = TIT_AD(ComboWarehouse, Ks1)

            ' Drops the work table whose name is resolved through MLogin.Ft_Tb before the query is
            ' built. It is dropped again once the result has been read into dt.
            Fun_Days.Exec_Sql(AdoConn1, "Drop table " & MLogin.Ft_Tb("prnARList_200327"), 0, False, "")

            get_TSQL(ERa, fromSql, True)

            ' GetDataTable reports failure by filling ERa rather than throwing. A non-blank ERa is
            ' turned into an exception with Err.Raise, so the Catch block shows that text in a
            ' message box.
            dt = AdoConn1.GetDataTable(AdoConn1, fromSql.ToString, ERa)
            If ERa.Trim <> "" Then
                Err.Description = ERa
                Err.Raise(1)
            End If

            Dim Wt9 As New DataTable
            Wt9.Clear()

            ' ComTypeIn choice A keeps rows with an open receivable (Balance) or an open refund
            ' (re3). B keeps only open receivables and C only open refunds; any other value leaves
            ' dt unfiltered. For example, a row with Balance 0 and re3 150 survives A and C but
            ' not B.
            Select Case ComTypeIn.SelectedValue
                Case "A"
                    ' The copy carries the rows, and its DefaultView filter produces a new table
                    ' through ToTable, which replaces dt.
                    Dim Db9 As DataTable = dt.Copy : dt.Clear()
                    Db9.DefaultView.RowFilter = "Balance <> 0 or re3<>0"
                    dt = Db9.DefaultView.ToTable
                Case "B"
                    Dim Db9 As DataTable = dt.Copy : dt.Clear()
                    Db9.DefaultView.RowFilter = "Balance <> 0 "
                    dt = Db9.DefaultView.ToTable

                Case "C"
                    Dim Db9 As DataTable = dt.Copy : dt.Clear()
                    Db9.DefaultView.RowFilter = "re3 <> 0 "
                    dt = Db9.DefaultView.ToTable
            End Select

            Fun_Days.Exec_Sql(AdoConn1, "Drop table " & MLogin.Ft_Tb("prnARList_200327"), 0, False, "")


            ' When nothing is left after filtering, a "no data" message is shown and the method
            ' returns before mydt is cleared, so the grid keeps its previous contents.
            If dt.Rows.Count = 0 Then
                Fun_Days.MsgBox_fw("無相關資料", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

            Dim dt2 As DataTable = New DataTable

            ' ComboSort picks the sort key: A is the date C01, B is C04 and C is ARType. A blank
            ' lkSort.Tag sorts ascending, and any other tag sorts descending. For any other
            ' selection, dt2 stays an empty table, so only the total row is produced.
            Select Case ComboSort.SelectedValue
                Case "A"
                    If lkSort.Tag = "" Then
                        dt2 = (From x In dt Order By x("C01")).CopyToDataTable
                    Else

                        dt2 = (From x In dt Order By x("C01") Descending).CopyToDataTable
                    End If
                Case "B"
                    If lkSort.Tag = "" Then
                        dt2 = (From x In dt Order By x("C04")).CopyToDataTable
                    Else

                        dt2 = (From x In dt Order By x("C04") Descending).CopyToDataTable
                    End If
                Case "C"
                    If lkSort.Tag = "" Then
                        dt2 = (From x In dt Order By x("ARType")).CopyToDataTable

                    Else
                        dt2 = (From x In dt Order By x("ARType") Descending).CopyToDataTable
                    End If
            End Select

            ProgressBar1.Maximum = dt2.Rows.Count
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            i += 1
            ' mydt is emptied so each run rebuilds it from scratch. Its columns are defined
            ' outside this method and must include every name written below.
            mydt.Clear()

            For Each R As Object In dt2.Rows
                Dim myOK As Boolean = True
                Dim mycoll As String = ""

                ' The due-date check applies only when both CheckBox1 and rbC04 are checked.
                ' Otherwise myOK stays True and the due-date text stays blank.
                If CheckBox1.Checked And rbC04.Checked Then '含收付款期限
                    Dim xdates As Integer = 0
                    ' A datei of -1 excludes the row, and 0 falls back to the PuC746 day count.
                    ' Any other value is used as the number of days allowed.
                    If Fun_App.CDBL_X(R("datei")) = -1 Then '期限天數
                        myOK = False
                    ElseIf Fun_App.CDBL_X(R("datei")) = 0 Then
                        xdates = PuC746
                    Else
                        xdates = Fun_App.CDBL_X(R("datei"))
                    End If
                    '檢查

                    If Not IsDate(R("C01")) Then myOK = False

                    ' Rows with nothing outstanding are never listed as overdue.
                    If Fun_App.CDBL_X(R("Balance")) = 0 Then
                        myOK = False
                    End If

                    ' Due date = C01 plus the allowed days. For a document dated 10 days ago with
                    ' 30 days allowed, the due date is 20 days ahead, so the row is dropped. With
                    ' 5 days allowed, the due date was 5 days ago, so the row is kept.
                    Dim dd8 As Date = DateAdd(DateInterval.Day, CDbl(xdates), Convert.ToDateTime(R("C01")))

                    ' Only rows due today or earlier are kept, and a row is also dropped when its
                    ' name C04N is blank.
                    If dd8 > Today Then
                        myOK = False
                    Else
                        If Fun_App10.Trim(R("C04N") & "") = "" Then
                            myOK = False
                        Else
                            ' The invariant culture keeps the slashes literal, whatever date
                            ' separator the machine's locale uses.
                            mycoll = dd8.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                        End If
                    End If
                End If

                If myOK Then
                    Dim mydr As DataRow = mydt.NewRow

                    Dim rs3 As String = ""
                    Dim yname As String = ""
                    ' Maps the trimmed classType to a display label. A type matching none of the
                    ' cases leaves the label blank.
                    Select Case Fun_App10.Trim(R("classType"))
                        Case my_訂金
                            rs3 = "訂金"
                        Case my_銷售
                            rs3 = "銷售"
                        Case my_銷退
                            rs3 = "銷退"
                        Case my_進貨退回
                            rs3 = "進貨退回"
                        Case my_其他收入
                            rs3 = "其他收入"
                    End Select

                    ' With rbC02 checked, rows use C02 as the code and a single phone field,
                    ' refund columns are forced to 0, and 代號區分 is "1". Otherwise rows use C04,
                    ' combine two phone fields, fill the refund columns from re1 to re3, and set
                    ' 代號區分 to "0".
                    If rbC02.Checked Then
                        yname = Fun_App10.Trim(R("cellphone") & "")

                        mydr("classType") = R("classType")
                        mydr("className") = rs3
                        mydr("單號") = Fun_App10.Trim(R("classNumber"))
                        mydr("日期") = Fun_App10.Trim(R("C01"))
                        mydr("收款期限") = mycoll
                        mydr("代號") = Fun_App10.Trim(R("C02"))
                        mydr("代號名稱") = Fun_App10.Trim(R("C04N"))
                        mydr("收款方式") = Fun_App10.Trim(R("ARType"))
                        mydr("應收帳款") = Fun_Days.FormatRound(R("C37"), False, False)
                        mydr("應收已結清") = Fun_Days.FormatRound(R("C38"), False, False)
                        mydr("應收未結清") = Fun_Days.FormatRound(R("Balance"), False, False)
                        mydr("應退帳款") = 0
                        mydr("應退己結清") = 0
                        mydr("應退未結清") = 0
                        mydr("聯絡方式") = yname
                        mydr("Color") = "1"
                        mydr("代號區分") = "1"
                        mydr("交易備註") = Fun_App10.Trim(R("ps") & "")

                        mydt.Rows.Add(mydr)
                        ' Totals add the raw values converted by CDBL_X, not the formatted strings
                        ' stored in the row.
                        SumC37 = SumC37 + Fun_App.CDBL_X(R("C37"))
                        SumC38 = SumC38 + Fun_App.CDBL_X(R("C38"))
                        SumBalance = SumBalance + Fun_App.CDBL_X(R("Balance"))
                        SumRe1 = SumRe1 + 0
                        SumRe2 = SumRe2 + 0
                        SumRe3 = SumRe3 + 0
                    Else
                        ' When ComboType has a value, only rows whose trimmed classType equals it
                        ' are added and totalled, and the others are skipped. A blank ComboType
                        ' lets every row through.
                        If ComboType.SelectedValue <> "" Then
                            If ComboType.SelectedValue = Fun_App10.Trim(R("classType")) Then
                                yname = Fun_App10.Trim(R("cellphone1") & "") & " " & Fun_App10.Trim(R("cellphone2") & "")

                                mydr("classType") = R("classType")
                                mydr("className") = rs3
                                mydr("單號") = Fun_App10.Trim(R("classNumber"))
                                mydr("日期") = Fun_App10.Trim(R("C01"))
                                mydr("收款期限") = mycoll
                                mydr("代號") = Fun_App10.Trim(R("C04"))
                                mydr("代號名稱") = Fun_App10.Trim(R("C04N"))
                                mydr("收款方式") = Fun_App10.Trim(R("ARType"))
                                mydr("應收帳款") = Fun_Days.FormatRound(R("C37"), False, False)
                                mydr("應收已結清") = Fun_Days.FormatRound(R("C38"), False, False)
                                mydr("應收未結清") = Fun_Days.FormatRound(R("Balance"), False, False)
                                mydr("應退帳款") = Fun_Days.FormatRound(R("re1"), False, False)
                                mydr("應退己結清") = Fun_Days.FormatRound(R("re2"), False, False)
                                mydr("應退未結清") = Fun_Days.FormatRound(R("re3"), False, False)
                                mydr("聯絡方式") = yname
                                mydr("Color") = "1"
                                mydr("代號區分") = "0"
                                mydr("交易備註") = Fun_App10.Trim(R("ps") & "")
                                mydt.Rows.Add(mydr)
                                SumC37 = SumC37 + Fun_App.CDBL_X(R("C37"))
                                SumC38 = SumC38 + Fun_App.CDBL_X(R("C38"))
                                SumBalance = SumBalance + Fun_App.CDBL_X(R("Balance"))
                                SumRe1 = SumRe1 + Fun_App.CDBL_X(R("re1"))
                                SumRe2 = SumRe2 + Fun_App.CDBL_X(R("re2"))
                                SumRe3 = SumRe3 + Fun_App.CDBL_X(R("re3"))
                            End If
                        Else
                            yname = Fun_App10.Trim(R("cellphone1") & "") & " " & Fun_App10.Trim(R("cellphone2") & "")

                            mydr("classType") = R("classType")
                            mydr("className") = rs3
                            mydr("單號") = Fun_App10.Trim(R("classNumber"))
                            mydr("日期") = Fun_App10.Trim(R("C01"))
                            mydr("收款期限") = mycoll
                            mydr("代號") = Fun_App10.Trim(R("C04"))
                            mydr("代號名稱") = Fun_App10.Trim(R("C04N"))
                            mydr("收款方式") = Fun_App10.Trim(R("ARType"))
                            mydr("應收帳款") = Fun_Days.FormatRound(R("C37"), False, False)
                            mydr("應收已結清") = Fun_Days.FormatRound(R("C38"), False, False)
                            mydr("應收未結清") = Fun_Days.FormatRound(R("Balance"), False, False)
                            mydr("應退帳款") = Fun_Days.FormatRound(R("re1"), False, False)
                            mydr("應退己結清") = Fun_Days.FormatRound(R("re2"), False, False)
                            mydr("應退未結清") = Fun_Days.FormatRound(R("re3"), False, False)
                            mydr("聯絡方式") = yname
                            mydr("Color") = "1"
                            mydr("代號區分") = "0"
                            mydr("交易備註") = Fun_App10.Trim(R("ps") & "")

                            mydt.Rows.Add(mydr)
                            SumC37 = SumC37 + Fun_App.CDBL_X(R("C37"))
                            SumC38 = SumC38 + Fun_App.CDBL_X(R("C38"))
                            SumBalance = SumBalance + Fun_App.CDBL_X(R("Balance"))
                            SumRe1 = SumRe1 + Fun_App.CDBL_X(R("re1"))
                            SumRe2 = SumRe2 + Fun_App.CDBL_X(R("re2"))
                            SumRe3 = SumRe3 + Fun_App.CDBL_X(R("re3"))
                        End If

                    End If

                End If


            Next

            '加入合計列
            Dim mySumDr As DataRow = mydt.NewRow
            ' The total row puts its label in className and leaves the text columns blank. Color
            ' "9" is what the coloring loop uses to recognize this row.
            mySumDr("classType") = ""
            mySumDr("className") = "合計:"
            mySumDr("單號") = ""
            mySumDr("日期") = ""
            mySumDr("收款期限") = ""
            mySumDr("代號") = ""
            mySumDr("代號名稱") = ""
            mySumDr("收款方式") = ""
            mySumDr("應收帳款") = Fun_Days.FormatRound(SumC37, False, False)
            mySumDr("應收已結清") = Fun_Days.FormatRound(SumC38, False, False)
            mySumDr("應收未結清") = Fun_Days.FormatRound(SumBalance, False, False)
            mySumDr("應退帳款") = Fun_Days.FormatRound(SumRe1, False, False)
            mySumDr("應退己結清") = Fun_Days.FormatRound(SumRe2, False, False)
            mySumDr("應退未結清") = Fun_Days.FormatRound(SumRe3, False, False)
            ' The contact column of the total row shows all open amounts together. For example,
            ' 1,200 in open receivables plus 300 in open refunds displays 1,500.
            mySumDr("聯絡方式") = "未結清統計:" & Fun_Days.FormatRound(SumBalance + SumRe3, False, False)
            mySumDr("Color") = "9"
            mySumDr("代號區分") = ""
            mySumDr("交易備註") = ""
            mydt.Rows.Add(mySumDr)


            ' The count subtracts 1 so the total row is not counted as a record.
            lblCount.Text = Fun_frmAuto.fw("共 ") & mydt.Rows.Count - 1 & Fun_frmAuto.fw(" 筆")
            DataGridView1.DataSource = mydt
            With DataGridView1
                .RowHeadersWidth = 25
                ' classType, 代號, Color and 代號區分 stay in the bound data because the coloring loop
                ' and other code read them, but they are not shown.
                .Columns("classType").Visible = False
                .Columns("className").HeaderText = "分類"

                .Columns("代號").Visible = False
                .Columns("Color").Visible = False
                .Columns("代號區分").Visible = False

                ' With rbC02 the name column is headed as supplier names and the refund columns
                ' are hidden, since they hold only zeros there. Otherwise the header reads
                ' customer names.
                If rbC02.Checked Then
                    .Columns("代號名稱").HeaderText = Fun_frmAuto.fw("廠商名稱")
                Else
                    .Columns("代號名稱").HeaderText = Fun_frmAuto.fw("顧客名稱")
                End If

                If rbC02.Checked Then
                    .Columns("應退帳款").Visible = False
                    .Columns("應退己結清").Visible = False
                    .Columns("應退未結清").Visible = False
                Else
                    .Columns("應退帳款").Visible = True
                    .Columns("應退己結清").Visible = True
                    .Columns("應退未結清").Visible = True
                End If
                If ck1 Then
                    .Columns("收款期限").Visible = True
                Else
                    .Columns("收款期限").Visible = False
                End If

                If ckPrnPs.Checked Then
                    .Columns("交易備註").Visible = True
                Else
                    .Columns("交易備註").Visible = False
                End If

                fw_gridhand(DataGridView1)

                ' The total row is checked first and shaded MistyRose. After that, a classType
                ' containing "R" gets Pink and one containing "L" gets Fun_Days.Alertcolor. InStr
                ' returns a position, and any nonzero position counts as True, so a type
                ' containing both letters is shown as "R".
                For i2 = 0 To DataGridView1.Rows.Count - 1
                    If DataGridView1.Rows(i2).Cells("Color").Value.ToString = "9" Then
                        DataGridView1.Rows(i2).DefaultCellStyle.BackColor = Drawing.Color.MistyRose
                        DataGridView1.Rows(i2).DefaultCellStyle.SelectionBackColor = Drawing.Color.MistyRose '就可以解决点击时颜色返回原色的问题
                    ElseIf InStr(DataGridView1.Rows(i2).Cells("classType").Value.ToString, "R") Then
                        DataGridView1.Rows(i2).DefaultCellStyle.BackColor = Drawing.Color.Pink
                        DataGridView1.Rows(i2).DefaultCellStyle.SelectionBackColor = Drawing.Color.Pink
                    ElseIf InStr(DataGridView1.Rows(i2).Cells("classType").Value.ToString, "L") Then
                        DataGridView1.Rows(i2).DefaultCellStyle.BackColor = Fun_Days.Alertcolor
                        DataGridView1.Rows(i2).DefaultCellStyle.SelectionBackColor = Fun_Days.Alertcolor
                    End If
                Next

                ' Every column is made unsortable, which also keeps the total row last. The CoL…
                ' constants are column positions, so they must track the column order of mydt.
                For i2 = 0 To .ColumnCount - 1
                    .Columns(i2).SortMode = DataGridViewColumnSortMode.NotSortable
                    Select Case i2
                        Case CoL代號名稱
                            .Columns(i2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft ' 文字靠左显示
                            .Columns(i2).Width = 140
                        Case CoL收款方式
                            .Columns(i2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft ' 文字靠左显示
                            .Columns(i2).Width = 100
                        ' The six amount columns share the PubNumericGrid format and are
                        ' right-aligned, so the formatted values line up.
                        Case CoL應收帳款, CoL應收已結清, CoL應收未結清, CoL應退帳款, CoL應退己結清, CoL應退未結清
                            .Columns(i2).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(i2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight ' 文字靠右显示
                            .Columns(i2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                        Case Else
                            .Columns(i2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    End Select
                Next
            End With

            pri_dg_type_btn(DataGridView1)


        Catch ex As Exception
            ' Any failure, including the query error raised above, ends here as a message box. The
            ' grid keeps whatever state it had reached.
            Fun_Days.MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            ' Restores the buttons and hides the progress bar on every exit, whether the run
            ' succeeded, failed or returned early.
            cmdQuest.Visible = True
            cmdExcel.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            Application.DoEvents()
        End Try
    End Sub

End Class
