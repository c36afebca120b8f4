' Builds a cash report for a date range and an optional location. CreateTemp fills a temporary
' table, prnCashList, with rows from several source tables. A print routine then reads that table
' back, either one row per entry or summed per day, and lays it out as a paged sheet with a
' running total and a totals row. Button1_Click records the chosen criteria through ReportSearch
' and then calls subPrn2, which writes an .xls file with NPOI and opens it through
' pub_open_prnExcel; subPrn1 lays out the same data through Excel automation on X1. Each print
' routine drops the temp table before calling CreateTemp and drops it again in its Finally block.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

Public Class prnCashReport
    ''' <summary>
    ''' Lines per page for both print routines. After each heading nLine starts at 5 and grows by
    ''' one per data row; when it reaches this value the next row repeats the heading.
    ''' </summary>
    Private Const nMaxLine As Integer = 48      '可列印48列
    ''' <summary>
    ''' Set from FormatData() at the start of each print routine.
    ''' </summary>
    Dim cPrnNum As String

    ''' <summary>
    ''' Despite its name, this handler is bound to Button2.Click, not to a closing event, so it runs
    ''' on the same click as Button2_Click below.
    ''' </summary>
    Private Sub prnCashReport_FormClosed(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Dispose()   '關閉
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Double-clicking opens the date picker seeded with the current text, and whatever SelectDate
    ''' returns replaces the text. TxtDay2 below works the same way.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub
    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub
    Private Sub prnCashReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        ' Prefixes the form name in brackets when titletype is set. Button1_Click strips this
        ' exact prefix again before passing the title to ReportSearch.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Call SetFontSize(Me)
        ' The extra entry has an empty value. CreateTemp adds a location condition only when the
        ' selected value is non-blank, so choosing that entry reports every location.
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", New String() {""}, New String() {pub_全據點}, LabWarehouse, Nothing, Nothing, Nothing)
        ' The default range runs from the first day of the month given by Cdays() through Cdays()
        ' itself.
        TxtDay1.Text = FormatDay(Cdays(), "yyyy/MM/01")
        TxtDay2.Text = Cdays()
        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor
        Call ms_ttf(Me, "微軟正黑體")

        ' Appended after the other setup, so the note becomes part of Me.Text and is included in
        ' the title Button1_Click hands to ReportSearch.
        Me.Text += fw("(僅列出收款方式為現金的交易)")
    End Sub

    ''' <summary>
    ''' Fills prnCashList for TxtDay1..TxtDay2 and the selected location. Statements are collected
    ''' in mySQL and run as one batch by Exec_SqlMSAC at the end. The exception is the lookup of
    ''' order numbers to exclude, which runs at once through GetDataTable. The table must not exist
    ''' on entry, because the first statement creates it. Failures are raised through Err so the
    ''' caller's Catch reports them.
    ''' </summary>
    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB)
        Dim mySQL As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim StrSql As String

        '收現/付現/找零
        mySQL.Clear()
        ' SELECT INTO creates prnCashList, so this must stay the first statement of the batch. Its
        ' column order (Days, OutCash, InCash, AllOutCash, AllInCash, Flag) fixes the layout every
        ' later insert relies on. Here the amount b.C01 goes into AllOutCash.
        StrSql = " Select a.C01 as Days,"
        ' The new table takes its column types from these select expressions, so the zero
        ' placeholders also decide the type of the amount columns that later inserts fill.
        StrSql += Ft_Cdbl("0") & " as OutCash,"
        StrSql += Ft_Cdbl("0") & " as InCash,"
        StrSql += "b.C01 as AllOutCash,"
        StrSql += Ft_Cdbl("0") & " as AllInCash,"
        StrSql += String.Format("{0} + ' ' + rtrim(a.A01)+'。'+ a.C03 as Flag", SqlInsert(fw("收款作業"), False))
        StrSql += " into " & Ft_TableTemp("prnCashList")
        ' The later condition b.A03 = '00001' tests the joined TBB009AR row, so TBB009 rows
        ' without such a matching row add nothing.
        StrSql += " from (TBB009 a left join TBB009AR b  on a.A01=b.A01) "
        '區間
        StrSql += String.Format(" where a.C01 between {0} and {1} and b.A03={2}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False), SqlInsert("00001", False))
        '據點
        If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then StrSql += String.Format(" and a.C43={0}", SqlInsert(ComboWarehouse.SelectedValue, False))
        ' The location test repeats in every branch, but the column differs per source table:
        ' a.C43 here, a.C19 for TBB012, and a.C63 for TBB009L.
        mySQL.AppendLine(StrSql)

        '-----
        '預收訂金
        StrSql = " insert into " & Ft_TableTemp("prnCashList") & " (Days,OutCash,InCash,AllOutCash,AllInCash,Flag)"
        ' Rows with a.C02 = '1' and b.C05 = 'Y' put b.C03 into OutCash. The matching rows with
        ' a.C02 = '0' below put it into InCash, where the print queries flip its sign.
        StrSql += " Select a.C01 as Days,"
        StrSql += "b.C03 as OutCash,"
        StrSql += Ft_Cdbl("0") & " as InCash,"
        StrSql += Ft_Cdbl("0") & " as AllOutCash,"
        StrSql += Ft_Cdbl("0") & " as AllInCash,"
        StrSql += String.Format("{0}+' '+a.A01+','+c.C01+'。'+b.C02 as Flag", SqlInsert(fw("其他收入"), False))
        StrSql += " from ((TBB012 a "
        StrSql += " left join TBB013 b on a.A01=b.A01 and a.A02=b.A02) "
        StrSql += " left join TBA012 c on b.C01=c.A01)"
        StrSql += " where a.C02='1'"
        StrSql += " and b.C05='Y' "
        '區間
        StrSql += String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
        '據點
        If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then StrSql += String.Format(" and a.C19={0}", SqlInsert(ComboWarehouse.SelectedValue, False))
        mySQL.AppendLine(StrSql)

        '-----
        '預付訂金
        StrSql = " insert into " & Ft_TableTemp("prnCashList")
        ' This insert names no target columns, so its select list must keep the exact order in
        ' which the first statement created the table.
        StrSql += " Select a.C01 as Days,"
        StrSql += Ft_Cdbl("0") & " as OutCash,"
        StrSql += "b.C03 as InCash,"
        StrSql += Ft_Cdbl("0") & " as AllOutCash,"
        StrSql += Ft_Cdbl("0") & " as AllInCash,"
        StrSql += String.Format("{0}+' '+a.A01+','+c.C01+'。'+b.C02 as Flag", SqlInsert(fw(""), False))
        StrSql += " from ((TBB012 a "
        StrSql += " left join TBB013 b on a.A01=b.A01 and a.A02=b.A02) "
        StrSql += " left join TBA012 c on b.C01=c.A01)"
        StrSql += " where a.C02='0'"
        StrSql += " and b.C05='Y' "
        '區間
        StrSql += String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
        '據點
        If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then StrSql += String.Format(" and a.C19={0}", SqlInsert(ComboWarehouse.SelectedValue, False))
        mySQL.AppendLine(StrSql)

        '取消找零
        Dim tbPrn As New DataTable
        Dim cMsg As String = ""
        Dim C11 As String = ""

        ' Collects each distinct order number a.C11 from TBB012 rows flagged C10 = 'Y' within the
        ' range, where a joined TBB013 line has C01 equal to PuCodeAc2005. Grouping by C11 removes
        ' duplicates. The order-deposit insert below skips these numbers.
        StrSql = " select a.C11 from TBB012 a inner join TBB013 b on a.A01=b.A01 "
        StrSql += " where a.C10='Y'"
        StrSql += String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
        StrSql += String.Format(" and b.C01={0}", SqlInsert(PuCodeAc2005, False))
        StrSql += " and a.C11<>''"  '訂單號碼
        If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then StrSql += String.Format(" and a.C19={0}", SqlInsert(ComboWarehouse.SelectedValue, False))
        StrSql += " group by a.C11"

        tbPrn = AdoConn1.GetDataTable(AdoConn1, StrSql, cMsg)
        ' A non-empty cMsg means the lookup failed. Raising here happens before Exec_SqlMSAC, so
        ' none of the batched statements run and no table is created.
        If cMsg.Trim <> "" Then Err.Description = cMsg : Err.Raise(1)

        For i As Integer = 0 To tbPrn.Rows.Count - 1
            ' Each number is passed through SqlInsert and followed by a comma, so two orders give
            ' "v1,v2,". The trailing comma is cut off when the IN list is built.
            C11 += String.Format("{0},", SqlInsert(Fun_App10.Trim(tbPrn.Rows(i)("C11")), False))
        Next
        ' Only the rows are cleared; the order numbers now live in the C11 string.
        tbPrn.Clear()

        '收款作業-訂單
        StrSql = " insert into " & Ft_TableTemp("prnCashList") & " (Days,OutCash,InCash,AllOutCash,AllInCash,Flag)"
        ' Order deposits put a.C46 into AllOutCash with zeros in the other amounts. Only rows with
        ' a non-zero C46 and C90 = '00001' are taken.
        StrSql += String.Format(" Select a.C01,0,0,a.C46,0,{0} + ' ' + rtrim(a.A01)+'。'+ a.C03 from TBB009L a ", SqlInsert(fw("收款作業 訂單訂金:"), False))
        StrSql += " where a.C46<>0"
        StrSql += String.Format(" and a.C01 between {0} and {1} and a.C90={2}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False), SqlInsert("00001", False))

        '據點
        If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then StrSql += String.Format(" and a.C63={0}", SqlInsert(ComboWarehouse.SelectedValue, False))

        '排除取消找零
        If C11.Trim <> "" Then
            ' Substring drops the last comma, so "v1,v2," becomes "v1,v2". When no numbers were
            ' found the whole clause is left out, so no empty IN () is produced.
            StrSql += " and a.A01 not in(" & C11.Substring(0, C11.Length - 1) & ")"
        End If

        mySQL.AppendLine(StrSql)

        ' Runs every appended statement in order in one call. The SELECT INTO comes first, so the
        ' inserts that follow find the table.
        Exec_SqlMSAC(AdoConn1, mySQL, False, Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Builds the criteria text from the location, the date range and the summary/detail choice,
    ''' records it with ReportSearch, and then prints through subPrn2. Any failure is shown through
    ''' ShowMsg.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim cRptSearch As String = ""

            If ComboWarehouse.Visible = True Then cRptSearch += "據點:" & ComboWarehouse.Text & "|"
            ' Every part ends with '|'. The date part is always added, so the text is never blank
            ' and the Substring below always removes exactly one trailing '|'.
            cRptSearch += "日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text & "|"
            If RadioButton1.Checked = True Then cRptSearch += "彙總|"
            If RadioButton2.Checked = True Then cRptSearch += "明細|"

            If cRptSearch.Trim <> "" Then
                cRptSearch = cRptSearch.Substring(0, cRptSearch.Length - 1)
            End If

            ' Removes the bracketed form-name prefix that Load may add, so the recorded title is
            ' the plain one.
            Call ReportSearch(Me.Name, Me.Text.Replace("[" & Me.Name & "]", ""), cRptSearch)

            Call subPrn2()
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    'excel
    Private Sub subPrn1()
        ' Produces the same data and totals as subPrn2, but draws them through Excel automation on
        ' X1, starting from book2.xlsx under Apppath\Excel. nCol is the current sheet row
        ' (1-based) and nLine is the page line counter compared with nMaxLine.
        Dim mySQL, cTitle1, PuComp As String
        Dim tbPrn As New DataTable
        ' Only slots 3, 4, 5 and 7 collect sums. Slots 3, 4 and 5 are the column totals and slot 7
        ' is the running total.
        Dim nTotal(8) As Double
        Dim nLine, nErr, nCol, k, i, PageNo As Integer
        Dim bTitle As Boolean
        Dim cFD, AZ As String
        Dim cWarehouse As String = ""

        Try
            ' Hides the buttons and the help link so none of them can be clicked while the report
            ' runs. The outer Finally shows them again.
            Button1.Visible = False : Button2.Visible = False : LinkLabel1.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            Call TIT_AD(ComboWarehouse, cWarehouse)
            cPrnNum = FormatData()
            cTitle1 = fw("《 現金表 》") & cWarehouse

            ' The result of the drop is not checked, so a missing table does no harm here.
            ' CreateTemp needs the table gone because it starts with SELECT INTO.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCashList"), 0, False, "")
            Call CreateTemp(AdoConn1)

            PuComp = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            '彙總
            If RadioButton1.Checked = True Then
                ' Summary mode gives one row per day, with amounts summed and Flag left blank.
                ' Both modes negate InCash and AllInCash, so the print loop simply adds the signed
                ' values.
                mySQL = " select Days,"
                mySQL += " sum(OutCash) as OutCash,"
                mySQL += " sum(InCash) * -1 as InCash,"
                mySQL += " sum(AllOutCash) as AllOutCash,"
                mySQL += " sum(AllInCash) * -1 as AllInCash,"
                mySQL += " '' as Flag"
                mySQL += " from " & Ft_TableTemp("prnCashList") & " Group by Days order by 1"
            Else
                mySQL = " select Days,"
                mySQL += " OutCash,"
                mySQL += " (InCash * -1) as InCash,"
                mySQL += " AllOutCash,"
                mySQL += " (AllInCash * -1) as AllInCash,"
                mySQL += " Flag"
                mySQL += " from " & Ft_TableTemp("prnCashList") & " order by 1"
            End If

            AdoConn1.objCmd.CommandText = mySQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tbPrn)

            ' Err.Raise throws, so Exit Sub is never reached. The outer Catch shows the message
            ' and the Finally block still drops the temp table.
            If tbPrn.Rows.Count <= 0 Then Err.Description = "無符合資料 !!" : Err.Raise(1) : Exit Sub
            ' Value rises by one per data row and ends at Rows.Count, one below this Maximum, so
            ' it never goes past the limit.
            ProgressBar1.Maximum = tbPrn.Rows.Count + 1
            ProgressBar1.Value = 0

            Try
                '開啟新檔案
                PubOpenExcelApplication(X1)
                PubOpenExcel(X1, Apppath & "\Excel\book2.xlsx", False, "")
                X1.Visible = False

                nTotal(3) = 0 : nTotal(4) = 0 : nTotal(5) = 0 : nTotal(6) = 0 : nTotal(7) = 0 : nTotal(8) = 0
                nLine = 1
                PageNo = 1 : nCol = 1 : nErr = 7
                bTitle = True
                ' 64 + 7 = 71, so AZ is "G", the letter of column nErr, the last column spanned by
                ' the heading rows.
                AZ = Chr(64 + nErr)
                '刪除空白欄
                X1.Columns.Delete()
                X1.Columns.Font.Size = 10
                X1.Columns("A:A").ColumnWidth = 7.63
                X1.Columns("B:B").ColumnWidth = 2.88
                X1.Columns("C:G").ColumnWidth = 8.88
                X1.Columns("H:H").ColumnWidth = 30.88
                '設定欄位格式
                X1.Columns("A:Z").NumberFormatLocal = "@"

                For i = 0 To tbPrn.Rows.Count - 1
                    ' On the first page the heading takes sheet rows 1 to 8: company name, title,
                    ' page number, location, print date and date range, then a two-row column
                    ' heading.
                    If bTitle = True Then
                        '第一行  tbidata.CompName
                        Dsp_cell(X1, 1, nCol, nErr, nCol, PuComp, "", 0, "", 14, False, True, 0, False, "", False, -4108)

                        '第2行
                        nCol = nCol + 1
                        Dsp_cell(X1, 1, nCol, nErr, nCol, cTitle1, "", 0, "", 14, False, True, 0, False, "", False, -4108)

                        '第3,4行
                        nCol = nCol + 1
                        Dsp_cell(X1, 1, nCol, nErr, nCol, "", "R", 0, "", 12, False, True, 0, False, "", False, -4108)
                        ' Cells takes the row first, so this writes the page text into column 1 of
                        ' the page-number row.
                        X1.Cells(nCol, 1) = fw("頁數:") & SetStr(PageNo, 5, "R")

                        nCol = nCol + 1
                        cFD = fw("據點:") & cWarehouse
                        Dsp_cell(X1, 1, nCol, nErr, nCol, cFD, "L", 0, "", 12, False, True, 0, False, "", False, -4108)

                        '第5 行
                        nCol = nCol + 1
                        cFD = fw("列印日期:") & Cdays()
                        Dsp_cell(X1, 1, nCol, nErr, nCol, cFD, "L", 0, "", 12, False, True, 0, False, "", False, -4108)

                        '第6 行
                        nCol = nCol + 1
                        cFD = fw("營業區間:") & TxtDay1.Text & "~" & TxtDay2.Text
                        Dsp_cell(X1, 1, nCol, nErr, nCol, cFD, "L", 0, "", 12, False, True, 0, False, "", False, -4108)

                        '第7 行
                        nCol = nCol + 1
                        ' The date, week and remark headings cover this row and the next. The cash
                        ' heading covers columns 3 to 6 of this row only, above the four
                        ' sub-headings written next.
                        Dsp_cell(X1, 1, nCol, 1, nCol + 1, fw("日期"), "C", 0, "", 10, False, True, 0, False, "", False, -4108)
                        Dsp_cell(X1, 2, nCol, 2, nCol + 1, fw("週"), "C", 0, "", 10, False, True, 0, False, "", False, -4108)
                        Dsp_cell(X1, 3, nCol, 6, nCol, fw("現金"), "C", 0, "", 10, False, True, 0, False, "", False, -4108)
                        Dsp_cell(X1, 7, nCol, 7, nCol + 1, fw("備註"), "C", 0, "", 10, False, True, 0, False, "", False, -4108)

                        '第8 行
                        nCol = nCol + 1
                        X1.Cells(nCol, 3) = fw("現金支出")
                        X1.Cells(nCol, 4) = fw("現金收入")
                        X1.Cells(nCol, 5) = fw("營業現金")
                        X1.Cells(nCol, 6) = fw("累計")
                        ' -4108 is Excel's centered alignment, -4131 is left and -4152 is right.
                        X1.Cells(nCol, 3).HorizontalAlignment = -4108
                        X1.Cells(nCol, 4).HorizontalAlignment = -4108
                        X1.Cells(nCol, 5).HorizontalAlignment = -4108
                        X1.Cells(nCol, 6).HorizontalAlignment = -4108
                        X1.Cells(nCol, 7).HorizontalAlignment = -4131

                        X1.Range(GetExcelCol(3) & nCol & ":" & GetExcelCol(7) & nCol).Font.Bold = True
                        X1.Range(GetExcelCol(3) & nCol & ":" & GetExcelCol(7) & nCol).Font.Size = 10

                        nCol = nCol + 1
                        ' PageNo is raised after its heading is written, so the next heading shows
                        ' the next page number.
                        PageNo = PageNo + 1
                        ' The heading counts as 5 lines, so 43 data rows (5 + 43 = 48) fill a page
                        ' before the heading repeats.
                        nLine = 5
                        bTitle = False
                    End If

                    X1.Cells(nCol, 1) = tbPrn.Rows(i)("Days")
                    X1.Cells(nCol, 2) = funWeekday(tbPrn.Rows(i)("Days"))
                    ' Column 3 takes InCash, already negated by the query; column 4 takes OutCash
                    ' and column 5 takes AllOutCash.
                    X1.Cells(nCol, 3) = FormatRound(tbPrn.Rows(i)("InCash"), False, False)
                    X1.Cells(nCol, 4) = FormatRound(tbPrn.Rows(i)("OutCash"), False, False)
                    X1.Cells(nCol, 5) = FormatRound(tbPrn.Rows(i)("AllOutCash"), False, False)
                    nTotal(3) += tbPrn.Rows(i)("InCash")
                    nTotal(4) += tbPrn.Rows(i)("OutCash")
                    nTotal(5) += tbPrn.Rows(i)("AllOutCash")
                    ' The running total adds OutCash, AllOutCash and the negated InCash. For
                    ' example, OutCash 100, AllOutCash 500 and a stored InCash of 30 (read back as
                    ' -30) raise the total by 570.
                    nTotal(7) += tbPrn.Rows(i)("OutCash") + tbPrn.Rows(i)("AllOutCash") + tbPrn.Rows(i)("InCash")
                    X1.Cells(nCol, 6) = FormatRound(nTotal(7), False, False)
                    X1.Cells(nCol, 7) = tbPrn.Rows(i)("Flag")
                    X1.Cells(nCol, 3).HorizontalAlignment = -4152
                    X1.Cells(nCol, 4).HorizontalAlignment = -4152
                    X1.Cells(nCol, 5).HorizontalAlignment = -4152
                    X1.Cells(nCol, 6).HorizontalAlignment = -4152
                    X1.Range("A" & nCol & ":" & "Z" & nCol).Font.Size = 10

                    nLine = nLine + 1
                    nCol = nCol + 1
                    ProgressBar1.Value += 1

                    ' A full page sets bTitle so the next row starts a new heading. A horizontal
                    ' page break goes at the next row unless this was the last data row.
                    If nLine >= nMaxLine Then
                        bTitle = True
                        If i <> tbPrn.Rows.Count - 1 Then
                            X1.Cells(nCol, 1).Select()
                            X1.ActiveWindow.SelectedSheets.HPageBreaks.Add(X1.ActiveCell)
                        End If
                    Else
                        '印表尾
                        If i = tbPrn.Rows.Count - 1 Then
                            ' On the last row of a short page, blank bordered rows pad the page
                            ' out to nMaxLine lines. With 10 data rows on page one, nLine is 15,
                            ' so 33 blank rows take sheet rows 19 to 51 and the totals land on row
                            ' 52.
                            If (nMaxLine - nLine) > 0 Then  '小於  nMaxLine 補空白行
                                k = nCol
                                nCol = nCol + (nMaxLine - nLine)
                                Dsp_cell(X1, 1, k, 1, nCol - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                Dsp_cell(X1, 2, k, 2, nCol - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                Dsp_cell(X1, 3, k, 3, nCol - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                Dsp_cell(X1, 4, k, 4, nCol - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                Dsp_cell(X1, 5, k, 5, nCol - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                Dsp_cell(X1, 6, k, 6, nCol - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                Dsp_cell(X1, 7, k, 7, nCol - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                            End If
                        End If
                    End If
                Next

                ' The totals row sits at nCol, right after the last data row or after the padding.
                ' Column 6 repeats the final running total.
                X1.Cells(nCol, 1) = fw("合  計 :")
                X1.Cells(nCol, 3) = FormatRound(nTotal(3), False, False)
                X1.Cells(nCol, 4) = FormatRound(nTotal(4), False, False)
                X1.Cells(nCol, 5) = FormatRound(nTotal(5), False, False)
                X1.Cells(nCol, 6) = FormatRound(nTotal(7), False, False)
                X1.Cells(nCol, 3).HorizontalAlignment = -4152
                X1.Cells(nCol, 4).HorizontalAlignment = -4152
                X1.Cells(nCol, 5).HorizontalAlignment = -4152
                X1.Cells(nCol, 6).HorizontalAlignment = -4152
                X1.Range("B" & nCol & ":" & "J" & nCol).Font.Size = 10

                ' Places a page break below the totals, then selects A1 so the sheet opens at the
                ' top.
                X1.Cells(nCol + 1, 1).Select()
                X1.ActiveWindow.SelectedSheets.HPageBreaks.Add(X1.ActiveCell)

                X1.Cells(1, 1).Select()
            Catch ex As Exception
                ' Rethrows any automation error with its full text for the outer Catch. The inner
                ' Finally still runs first.
                Err.Description = ex.ToString : Err.Raise(1)
            Finally
                X1.Visible = True
                ' Makes Excel visible and releases the COM reference even after a failure. The
                ' workbook is left open for the user.
                Marshal.ReleaseComObject(X1)
            End Try

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Drops the temp table on every exit path, including the no-data case and errors.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCashList"), 0, False, "")
            Button1.Visible = True : Button2.Visible = True : LinkLabel1.Visible = True
            ProgressBar1.Visible = False
            tbPrn.Dispose()
            GC.Collect()
        End Try
    End Sub

    '列印
    Private Sub subPrn2()
        ' Writes the report through NPOI instead of Excel automation. The rows are built in an
        ' in-memory .xls workbook, saved under Apppath\TEMP and opened through pub_open_prnExcel.
        ' The query, totals and paging match subPrn1, but rows and columns are zero-based here:
        ' nCol starts at 0, and nErr 6 is the last column index the heading spans.
        Dim mySQL, cTitle1, PuComp As String
        Dim tbPrn As New DataTable
        Dim nTotal(8) As Double
        Dim nLine, nErr, nCol, k, i, PageNo As Integer
        Dim bTitle As Boolean
        Dim cFD, AZ As String
        Dim cWarehouse As String = ""

        Try
            Button1.Visible = False : Button2.Visible = False : LinkLabel1.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            Call TIT_AD(ComboWarehouse, cWarehouse)
            cPrnNum = FormatData()
            cTitle1 = fw("《 現金表 》") & cWarehouse

            Call Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCashList"), 0, False, "")
            Call CreateTemp(AdoConn1)

            PuComp = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            '彙總
            If RadioButton1.Checked = True Then
                mySQL = " select Days,"
                mySQL += " sum(OutCash) as OutCash,"
                mySQL += " sum(InCash) * -1 as InCash,"
                mySQL += " sum(AllOutCash) as AllOutCash,"
                mySQL += " sum(AllInCash) * -1 as AllInCash,"
                mySQL += " '' as Flag"
                mySQL += " from " & Ft_TableTemp("prnCashList") & " Group by Days order by 1"
            Else
                mySQL = " select Days,"
                mySQL += " OutCash,"
                mySQL += " (InCash * -1) as InCash,"
                mySQL += " AllOutCash,"
                mySQL += " (AllInCash * -1) as AllInCash,"
                mySQL += " Flag"
                mySQL += " from " & Ft_TableTemp("prnCashList") & " order by 1"
            End If

            AdoConn1.objCmd.CommandText = mySQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tbPrn)

            If tbPrn.Rows.Count <= 0 Then Err.Description = "無符合資料 !!" : Err.Raise(1) : Exit Sub
            ProgressBar1.Maximum = tbPrn.Rows.Count + 1
            ProgressBar1.Value = 0

            Try
                nTotal(3) = 0 : nTotal(4) = 0 : nTotal(5) = 0 : nTotal(6) = 0 : nTotal(7) = 0 : nTotal(8) = 0
                nLine = 0
                PageNo = 1 : nCol = 0 : nErr = 6
                bTitle = True
                AZ = Chr(64 + nErr)
                ' The workbook exists only in memory until it is written to msWB and copied to a
                ' file at the end.
                Dim WB As NPOI.HSSF.UserModel.HSSFWorkbook = New NPOI.HSSF.UserModel.HSSFWorkbook()
                Dim msWB As MemoryStream = New MemoryStream()
                Dim WS As NPOI.HSSF.UserModel.HSSFSheet = WB.CreateSheet()
                Dim DF As NPOI.HSSF.UserModel.HSSFDataFormat = WB.CreateDataFormat()
                WB.CreateDataFormat()
                ' NPOI widths are in 1/256 of a character, so 2785 gives columns 0 to 6 about 10.9
                ' characters each. Columns 0, 1 and 7 are then set again.
                For ii = 0 To nErr
                    WS.SetColumnWidth(ii, 2785)
                Next
                '設定欄位寬度
                WS.SetColumnWidth(0, 2465)
                WS.SetColumnWidth(1, 1249)
                WS.SetColumnWidth(7, 8417)

                '第一行   公司名稱    14字
                Dim ftb1 As NPOI.SS.UserModel.IFont = WB.CreateFont()
                ' The four fonts differ only in the arguments passed to fun_excel_font: 14, 12, 10
                ' and 10, with True for the first three and False for ftb4.
                fun_excel_font(ftb1, 14, True, 0)
                '第二行    表單名稱
                Dim ftb2 As NPOI.SS.UserModel.IFont = WB.CreateFont()
                fun_excel_font(ftb2, 12, True, 0)
                '第3/4行       頁次/日期    10字
                Dim ftb3 As NPOI.SS.UserModel.IFont = WB.CreateFont()
                fun_excel_font(ftb3, 10, True, 0)
                Dim ftb4 As NPOI.SS.UserModel.IFont = WB.CreateFont()
                fun_excel_font(ftb4, 10, False, 0)
                '第一行   公司名稱    14字
                Dim stytitle1 As NPOI.HSSF.UserModel.HSSFCellStyle = WB.CreateCellStyle()
                ' Seven styles are built once before the loop and shared by every cell, instead of
                ' adding a new style per cell. An .xls workbook caps how many styles it can hold.
                stytitle1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                stytitle1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                stytitle1.SetFont(ftb1)
                '第二行    表單名稱
                Dim stytitle2 As NPOI.HSSF.UserModel.HSSFCellStyle = WB.CreateCellStyle()
                stytitle2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                stytitle2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                stytitle2.SetFont(ftb2)
                Dim stytitle3 As NPOI.HSSF.UserModel.HSSFCellStyle = WB.CreateCellStyle()
                stytitle3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                stytitle3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                stytitle3.SetFont(ftb2)
                Dim stytitle4 As NPOI.HSSF.UserModel.HSSFCellStyle = WB.CreateCellStyle()
                stytitle4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                stytitle4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                stytitle4.SetFont(ftb3)
                Dim stytitle5 As NPOI.HSSF.UserModel.HSSFCellStyle = WB.CreateCellStyle()
                stytitle5.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                stytitle5.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                stytitle5.SetFont(ftb3)

                Dim stytitle6 As NPOI.HSSF.UserModel.HSSFCellStyle = WB.CreateCellStyle()
                stytitle6.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                stytitle6.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                stytitle6.SetFont(ftb4)

                Dim stytitle7 As NPOI.HSSF.UserModel.HSSFCellStyle = WB.CreateCellStyle()
                stytitle7.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                stytitle7.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                stytitle7.SetFont(ftb4)

                ' rowExcel always points at the next empty row. It is row 0 at the start; after
                ' each data row a new row is created at nCol, and the next heading, the padding or
                ' the totals use it.
                Dim rowExcel As NPOI.HSSF.UserModel.HSSFRow = WS.CreateRow(nCol)
                For i = 0 To tbPrn.Rows.Count - 1
                    If bTitle = True Then
                        '第一行  tbidata.CompName
                        Dim excelcell0 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(0)
                        excelcell0.CellStyle = stytitle1
                        excelcell0.SetCellValue(PuComp)
                        ' setCellDataType gets the span from column 0 to nErr on this row, the
                        ' full heading width.
                        setCellDataType(WS, nCol, 0, nCol, nErr)

                        '第2行
                        nCol = nCol + 1
                        rowExcel = WS.CreateRow(nCol)
                        Dim excelcellT1 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(0)
                        excelcellT1.CellStyle = stytitle1
                        excelcellT1.SetCellValue(cTitle1)
                        setCellDataType(WS, nCol, 0, nCol, nErr)

                        '第3,4行
                        nCol = nCol + 1
                        rowExcel = WS.CreateRow(nCol)
                        Dim excelcell2 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(0)
                        excelcell2.CellStyle = stytitle3
                        excelcell2.SetCellValue(fw("頁數:") & SetStr(PageNo, 5, "R"))
                        setCellDataType(WS, nCol, 0, nCol, nErr)

                        nCol = nCol + 1
                        rowExcel = WS.CreateRow(nCol)
                        cFD = fw("據點:") & cWarehouse
                        Dim excelcellT3 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(0)
                        excelcellT3.CellStyle = stytitle2
                        excelcellT3.SetCellValue(cFD)
                        setCellDataType(WS, nCol, 0, nCol, nErr)

                        '第5 行
                        nCol = nCol + 1
                        rowExcel = WS.CreateRow(nCol)
                        cFD = fw("列印日期:") & Cdays()
                        Dim excelcellT4 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(0)
                        excelcellT4.CellStyle = stytitle2
                        excelcellT4.SetCellValue(cFD)
                        setCellDataType(WS, nCol, 0, nCol, nErr)

                        '第6 行
                        nCol = nCol + 1
                        rowExcel = WS.CreateRow(nCol)
                        cFD = fw("營業區間:") & TxtDay1.Text & "~" & TxtDay2.Text
                        Dim excelcellT5 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(0)
                        excelcellT5.CellStyle = stytitle2
                        excelcellT5.SetCellValue(cFD)
                        setCellDataType(WS, nCol, 0, nCol, nErr)

                        '第7 行
                        nCol = nCol + 1
                        rowExcel = WS.CreateRow(nCol)
                        Dim excelcellT6 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(0)
                        excelcellT6.CellStyle = stytitle5
                        excelcellT6.SetCellValue(fw("日期"))
                        ' The date and week headings get spans over this row and the next. The
                        ' cash heading spans columns 2 to 5 of this row, and the remark heading in
                        ' column 6 spans two rows.
                        setCellDataType(WS, nCol, 0, nCol + 1, 0)

                        Dim excelcellT7 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(1)
                        excelcellT7.CellStyle = stytitle5
                        excelcellT7.SetCellValue(fw("週"))
                        setCellDataType(WS, nCol, 1, nCol + 1, 1)

                        Dim excelcell8 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(2)
                        excelcell8.CellStyle = stytitle5
                        excelcell8.SetCellValue(fw("現金"))
                        setCellDataType(WS, nCol, 2, nCol, 5)

                        Dim excelcell9 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(6)
                        excelcell9.CellStyle = stytitle4
                        excelcell9.SetCellValue(fw("備註"))
                        setCellDataType(WS, nCol, 6, nCol + 1, 6)

                        '第8 行
                        nCol = nCol + 1
                        rowExcel = WS.CreateRow(nCol)
                        Dim excelcell01 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(2)
                        excelcell01.CellStyle = stytitle5
                        excelcell01.SetCellValue(fw("現金支出"))
                        Dim excelcell02 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(3)
                        excelcell02.CellStyle = stytitle5
                        excelcell02.SetCellValue(fw("現金收入"))
                        Dim excelcell03 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(4)
                        excelcell03.CellStyle = stytitle5
                        excelcell03.SetCellValue(fw("營業現金"))
                        Dim excelcell04 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(5)
                        excelcell04.CellStyle = stytitle5
                        excelcell04.SetCellValue(fw("累計"))

                        nCol = nCol + 1
                        rowExcel = WS.CreateRow(nCol)
                        PageNo = PageNo + 1
                        ' Same page counting as subPrn1: 5 for the heading, then one per data row.
                        nLine = 5
                        bTitle = False
                    End If

                    Dim excelcell As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(0)
                    excelcell.CellStyle = stytitle6
                    ' Days is written as read. funWeekday derives the week column from the same
                    ' value.
                    excelcell.SetCellValue(tbPrn.Rows(i)("Days"))
                    Dim excelcell1 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(1)
                    excelcell1.CellStyle = stytitle6
                    excelcell1.SetCellValue(funWeekday(tbPrn.Rows(i)("Days")))

                    Dim excelcell3 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(2)
                    excelcell3.CellStyle = stytitle7
                    ' Columns 2 to 5 hold InCash, OutCash, AllOutCash and the running total,
                    ' right-aligned through stytitle7. The totals accumulate exactly as in
                    ' subPrn1.
                    excelcell3.SetCellValue(FormatRound(tbPrn.Rows(i)("InCash"), False, False))
                    Dim excelcell4 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(3)
                    excelcell4.CellStyle = stytitle7
                    excelcell4.SetCellValue(FormatRound(tbPrn.Rows(i)("OutCash"), False, False))
                    Dim excelcell5 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(4)
                    excelcell5.CellStyle = stytitle7
                    excelcell5.SetCellValue(FormatRound(tbPrn.Rows(i)("AllOutCash"), False, False))
                    nTotal(3) += tbPrn.Rows(i)("InCash")
                    nTotal(4) += tbPrn.Rows(i)("OutCash")
                    nTotal(5) += tbPrn.Rows(i)("AllOutCash")
                    nTotal(7) += tbPrn.Rows(i)("OutCash") + tbPrn.Rows(i)("AllOutCash") + tbPrn.Rows(i)("InCash")
                    Dim excelcell6 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(5)
                    excelcell6.CellStyle = stytitle7
                    excelcell6.SetCellValue(FormatRound(nTotal(7), False, False))
                    Dim excelcell7 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(6)
                    excelcell7.CellStyle = stytitle6
                    excelcell7.SetCellValue(tbPrn.Rows(i)("Flag"))

                    nLine = nLine + 1
                    nCol = nCol + 1
                    ' Creating the next row now is what lets the heading, padding and totals code
                    ' write into rowExcel without creating a row first.
                    rowExcel = WS.CreateRow(nCol)
                    ProgressBar1.Value += 1

                    ' A full page only sets bTitle here. The heading is then written starting in
                    ' the row just created.
                    If nLine >= nMaxLine Then
                        bTitle = True
                        If i <> tbPrn.Rows.Count - 1 Then
                        End If
                    Else
                        '印表尾
                        If i = tbPrn.Rows.Count - 1 Then
                            ' Pads the last short page. With 10 data rows, the data occupy rows 8
                            ' to 17, rowExcel is row 18 and nLine is 15. So k is 18, nCol moves to
                            ' 51, the spans cover rows 18 to 50 column by column, and row 51
                            ' becomes the totals row.
                            If (nMaxLine - nLine) > 0 Then  '小於  nMaxLine 補空白行
                                k = nCol
                                nCol = nCol + (nMaxLine - nLine)
                                rowExcel = WS.CreateRow(nCol)
                                Dim excelcells0 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(0)
                                excelcells0.CellStyle = stytitle6
                                excelcells0.SetCellValue("")
                                setCellDataType(WS, k, 0, nCol - 1, 0)
                                Dim excelcells1 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(1)
                                excelcells1.CellStyle = stytitle6
                                excelcells1.SetCellValue("")
                                setCellDataType(WS, k, 1, nCol - 1, 1)
                                Dim excelcells2 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(2)
                                excelcells2.CellStyle = stytitle6
                                excelcells2.SetCellValue("")
                                setCellDataType(WS, k, 2, nCol - 1, 2)
                                Dim excelcells3 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(3)
                                excelcells3.CellStyle = stytitle6
                                excelcells3.SetCellValue("")
                                setCellDataType(WS, k, 3, nCol - 1, 3)
                                Dim excelcells4 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(4)
                                excelcells4.CellStyle = stytitle6
                                excelcells4.SetCellValue("")
                                setCellDataType(WS, k, 4, nCol - 1, 4)
                                Dim excelcells5 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(5)
                                excelcells5.CellStyle = stytitle6
                                excelcells5.SetCellValue("")
                                setCellDataType(WS, k, 5, nCol - 1, 5)
                                Dim excelcells6 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(6)
                                excelcells6.CellStyle = stytitle6
                                excelcells6.SetCellValue("")
                                setCellDataType(WS, k, 6, nCol - 1, 6)
                            End If
                        End If
                    End If
                Next

                ' The totals go into rowExcel, the row after the last data row or after the
                ' padding. Column 5 repeats the final running total.
                Dim excelcell000 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(0)
                excelcell000.CellStyle = stytitle6
                excelcell000.SetCellValue(fw("合  計 :"))
                Dim excelcell111 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(1)
                excelcell111.CellStyle = stytitle6
                excelcell111.SetCellValue("")
                Dim excelcell222 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(2)
                excelcell222.CellStyle = stytitle7
                excelcell222.SetCellValue(FormatRound(nTotal(3), False, False))
                Dim excelcell333 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(3)
                excelcell333.CellStyle = stytitle7
                excelcell333.SetCellValue(FormatRound(nTotal(4), False, False))
                Dim excelcell444 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(4)
                excelcell444.CellStyle = stytitle7
                excelcell444.SetCellValue(FormatRound(nTotal(5), False, False))
                Dim excelcell555 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(5)
                excelcell555.CellStyle = stytitle7
                excelcell555.SetCellValue(FormatRound(nTotal(7), False, False))
                Dim excelcell666 As NPOI.HSSF.UserModel.HSSFCell = rowExcel.CreateCell(6)
                excelcell666.CellStyle = stytitle6
                excelcell666.SetCellValue("")


                ' Portrait page, centered horizontally. FitToPage is False, so Scale 100 applies
                ' rather than the FitWidth and FitHeight values.
                WS.PrintSetup.PaperSize = 9
                WS.PrintSetup.Landscape = False
                WS.VerticallyCenter = False
                WS.HorizontallyCenter = True
                WS.PrintSetup.FitWidth = 1
                WS.PrintSetup.FitHeight = 1
                WS.FitToPage = False
                WS.PrintSetup.Scale = 100
                ' Gridlines are shown on screen and printed. All four margins are 0.3 inch.
                WS.DisplayGridlines = True
                WS.IsPrintGridlines = True
                WS.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                WS.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                WS.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                WS.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)
                ' Writing to msWB and then taking ToArray gives the complete file content for the
                ' FileStream below.
                WB.Write(msWB)
                msWB.Flush()
                msWB.Position = 0
                Dim exlfname As String = ""
                Dim Buf As Byte() = msWB.ToArray()
                ' The file name is the current time down to milliseconds, so each run writes a new
                ' file in Apppath\TEMP. FileMode.Create would overwrite a file with the same name.
                exlfname = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                Dim fs As New FileStream(exlfname, FileMode.Create)
                fs.Write(Buf, 0, Buf.Length)
                fs.Flush()
                fs.Close()

                Dim cRTN As String = ""
                ' A False return raises with the text from cRTN, which reaches the user through
                ' the outer Catch.
                If pub_open_prnExcel(X1, exlfname, cRTN) = False Then Err.Description = cRTN : Err.Raise(1)

                ' Exit Sub inside Try still runs the outer Finally, which drops the temp table and
                ' restores the buttons.
                Exit Sub
            Catch ex As Exception
                ' Re-raises with the current Err.Description so the outer Catch reports it through
                ' ShowMsg.
                Err.Description = Err.Description : Err.Raise(1)
                Exit Sub
            End Try

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", True)
        Finally
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCashList"), 0, False, "")
            Button1.Visible = True : Button2.Visible = True : LinkLabel1.Visible = True
            ProgressBar1.Visible = False
            tbPrn.Dispose()
            GC.Collect()
        End Try
    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens help topic "12-04" for this report.
        Call frmHelp.gHelp("12-04", "", "")
    End Sub
End Class
