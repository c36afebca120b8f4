' Builds a receipts-and-payments report for a date range and writes it out as an Excel sheet. A
' click on Button1 records the search criteria and runs subPrn2. subPrn2 drops and rebuilds a
' temporary table through CreateTemp, then reads it back either grouped by day or row by row,
' depending on RadioButton1. It lays the rows out with NPOI in an in-memory .xls workbook, saves
' that under a timestamped name and opens it through pub_open_prnExcel. subPrn1 renders the same
' data by driving the shared X1 Excel application cell by cell. Both routines share nMaxLine for
' page length, repeat a header block on every page, keep a running cumulative column and drop the
' temporary table in their Finally blocks.
Imports System.IO
Imports EZTSlogic

Public Class prnCashList

    ''' <summary>
    ''' Receives the value of FormatData() at the start of each print routine.
    ''' </summary>
    Private cPrnNum As String
    ''' <summary>
    ''' Page length counted from the top of a page. A page's counter starts at 5 after its header
    ''' block and gains one per data row until it reaches this value. The initial 48 would give 43
    ''' data rows per page. Button1_Click sets it to 50 before every print, which gives 45.
    ''' </summary>
    Private nMaxLine As Integer = 48
    ''' <summary>
    ''' Disposes the form as soon as it closes, releasing its controls.
    ''' </summary>
    Private Sub prnCashList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Double-clicking opens SelectDate seeded with the current text, and the date it returns
    ''' replaces the box's content; the same applies to TxtDay2.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    Private Sub prnCashList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        ' When titletype is set, the caption gets a "[Name]" prefix. Button1_Click strips exactly
        ' this prefix before passing the title to ReportSearch.
        Text = IIf(titletype, "[" & [Name] & "]", "") & Text
        SetFontSize(Me)

        ' The default range runs from the first of the month that contains Cdays (the day part is
        ' forced to 01 by the format) up to Cdays itself.
        TxtDay1.Text = FormatDay(CDate(Cdays), "yyyy/MM/01")
        TxtDay2.Text = Cdays
        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor
        ms_ttf(Me, "微軟正黑體")
    End Sub
    ''' <summary>
    ''' Creates the temporary prnCashList table and fills it with one row per qualifying source
    ''' record in the TxtDay1–TxtDay2 range. Each inserted row puts its amount in exactly one of
    ''' OutCash, InCash, AllOutCash or AllInCash and zero in the other three. That lets the print
    ''' routines either sum the columns per day or list the rows individually. Flag carries a
    ''' readable description built in SQL. The table must not already exist, which is why callers
    ''' drop it first.
    ''' </summary>
    Private Sub CreateTemp(ByRef DB As ClassDB)
        Dim StrTmp As String
        Dim MySql As New System.Text.StringBuilder

        MySql.Clear()

        ' Column types depend on PubDBType: Access gets double and note, and every other database
        ' gets decimal(16,4) and nvarchar(2000). Days is char(10), which holds a yyyy/MM/dd string
        ' exactly.
        Select Case PubDBType
            Case "ACCESS"
                StrTmp = " Create Table " & Ft_Tb("prnCashList")
                StrTmp = StrTmp & "("
                StrTmp = StrTmp & " Days char(10) null,"
                StrTmp = StrTmp & " OutCash double null,"
                StrTmp = StrTmp & " InCash double null,"
                StrTmp = StrTmp & " AllOutCash double null,"
                StrTmp = StrTmp & " AllInCash double null,"
                StrTmp = StrTmp & " Flag note null"
                StrTmp = StrTmp & ")"
                MySql.AppendLine(StrTmp)
            Case Else
                StrTmp = " Create Table " & Ft_Tb("prnCashList")
                StrTmp = StrTmp & "("
                StrTmp = StrTmp & " Days char(10) null,"
                StrTmp = StrTmp & " OutCash decimal(16,4) null,"
                StrTmp = StrTmp & " InCash decimal(16,4) null,"
                StrTmp = StrTmp & " AllOutCash  decimal(16,4) null,"
                StrTmp = StrTmp & " AllInCash  decimal(16,4) null,"
                StrTmp = StrTmp & " Flag nvarchar(2000) null"
                StrTmp = StrTmp & ")"
                MySql.AppendLine(StrTmp)
        End Select
        ' The CREATE runs on its own, before the insert batch is built, so the table already
        ' exists when the inserts execute.
        Exec_SqlMSAC(AdoConn1, MySql, False, Nothing, Nothing)

        ' Clearing the builder keeps the CREATE statement from being sent a second time with the
        ' inserts.
        MySql.Clear()
        StrTmp = " insert into " & Ft_TableTemp("prnCashList")

        ' First insert: TBB012 rows with C02='1' whose TBB013 lines have C05='Y'. b.C03 goes into
        ' OutCash, and the other three money columns get Ft_Cdbl("0"). Flag is joined with SQL '+'
        ' from the 其他收入 label, a space, a.A01, a comma, c.C01, '。' and b.C02.
        StrTmp = StrTmp & " Select a.C01 as Days,"
        StrTmp = StrTmp & "b.C03 as OutCash,"
        StrTmp = StrTmp & Ft_Cdbl("0") & " as InCash,"
        StrTmp = StrTmp & Ft_Cdbl("0") & " as AllOutCash,"
        StrTmp = StrTmp & Ft_Cdbl("0") & " as AllInCash,"
        StrTmp = StrTmp & String.Format("{0}+' '+a.A01+','+c.C01+'。'+b.C02 as Flag", SqlInsert(fw("其他收入"), False))
        StrTmp = StrTmp & " from ((TBB012 a "
        StrTmp = StrTmp & " left join TBB013 b on a.A01=b.A01 and a.A02=b.A02) "
        StrTmp = StrTmp & " left join TBA012 c on b.C01=c.A01)"
        StrTmp = StrTmp & " where a.C02='1'"
        StrTmp = StrTmp & " and b.C05='Y' "
        ' The range is inclusive at both ends, and both bounds come straight from the text boxes
        ' through SqlInsert.
        StrTmp = StrTmp & String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
        MySql.AppendLine(StrTmp)

        ' Mirror of the first insert for TBB012 rows with C02='0'. Here b.C03 lands in InCash and
        ' the label is 其他支出.
        StrTmp = " insert into " & Ft_TableTemp("prnCashList")
        StrTmp = StrTmp & " Select a.C01 as Days,"
        StrTmp = StrTmp & Ft_Cdbl("0") & " as OutCash,"
        StrTmp = StrTmp & "b.C03 as InCash,"
        StrTmp = StrTmp & Ft_Cdbl("0") & " as AllOutCash,"
        StrTmp = StrTmp & Ft_Cdbl("0") & " as AllInCash,"
        StrTmp = StrTmp & String.Format("{0}+' '+a.A01+','+c.C01+'。'+b.C02 as Flag", SqlInsert(fw("其他支出"), False))
        StrTmp = StrTmp & " from ((TBB012 a "
        StrTmp = StrTmp & " left join TBB013 b on a.A01=b.A01 and a.A02=b.A02) "
        StrTmp = StrTmp & " left join TBA012 c on b.C01=c.A01)"
        StrTmp = StrTmp & " where a.C02='0'"
        StrTmp = StrTmp & " and b.C05='Y' "
        StrTmp = StrTmp & String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
        MySql.AppendLine(StrTmp)

        'AllOutCash-AllInCash  收款單
        StrTmp = " insert into " & Ft_TableTemp("prnCashList") & " (Days,OutCash,InCash,AllOutCash,AllInCash,Flag)"
        ' Each TBB100 row in range puts its C02 into AllOutCash, with Flag made from the 整批收款
        ' label, the right-trimmed A01 and C09. Rows whose C02 is 0 are skipped.
        StrTmp = StrTmp & String.Format(" Select C01,0,0,C02,0,{0}+' '+rtrim(A01)+'。'+ C09 from TBB100 ", SqlInsert(fw("整批收款"), False))
        StrTmp = StrTmp & String.Format(" where C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
        StrTmp = StrTmp & " AND C02<>0"
        MySql.AppendLine(StrTmp)
        'AllOutCash-AllInCash 付款單
        StrTmp = " insert into " & Ft_TableTemp("prnCashList") & " (Days,OutCash,InCash,AllOutCash,AllInCash,Flag)"
        ' Same shape for TBB100AP, but C02 goes into AllInCash and the label is 整批付款.
        StrTmp = StrTmp & String.Format(" Select C01,0,0,0,C02,{0}+' '+rtrim(A01)+'。'+ C09 from TBB100AP ", SqlInsert(fw("整批付款"), False))
        StrTmp = StrTmp & String.Format(" where C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
        StrTmp = StrTmp & " AND C02<>0"
        MySql.AppendLine(StrTmp)

        ' All four inserts go out in a single call, each on its own line of the builder.
        Exec_SqlMSAC(AdoConn1, MySql, False, Nothing, Nothing)


    End Sub

    ''' <summary>
    ''' Records the search criteria through ReportSearch, then produces the report with subPrn2. Any
    ''' failure ends up in ShowMsg.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

            ' Reset on every click, so each run pages at 50 whatever value the field held before.
            nMaxLine = 50
            Dim cSql As String
            cSql = ""
            ' Criteria are pipe-separated. A summary request with bounds A and B first builds
            ' "日期區間:A~B|彙總|".
            cSql = cSql & "日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text & "|"
            If RadioButton1.Checked = True Then
                cSql = cSql & "彙總|"
            End If
            If RadioButton2.Checked = True Then
                cSql = cSql & "明細|"
            End If

            ' cSql always starts with the date label, so it is never empty, and the trailing "|"
            ' is cut off. In the example above the result is "日期區間:A~B|彙總".
            If cSql.Trim = "" Then

            Else
                cSql = cSql.Substring(0, cSql.Length - 1)
            End If
            ReportSearch(Me.Name, Text.Replace("[" & [Name] & "]", ""), cSql)

            subPrn2()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Renders the report by automating the Excel application held in X1, starting from the
    ''' book2.xlsx template. Its query, totals and paging match subPrn2, but rows and columns here
    ''' are 1-based Excel cell positions.
    ''' </summary>
    Private Sub subPrn1()

        Dim i As Integer
        Dim AllData As New DataTable
        Dim AllStr As String
        Dim StrSql As String
        Try
            ' Hides the buttons for the whole run so a second print cannot start while the
            ' temporary table is in use. The Finally block shows them again.
            Button1.Visible = False
            Button2.Visible = False
            Me.LinkLabel1.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData()

            Dim Cell_title As String = fw("《 已收支總表 》")
            Dim cCompanyName As String

            ' Dropping first clears a table left behind by an earlier run, so the CREATE in
            ' CreateTemp can succeed.
            StrSql = "Drop table " & Ft_TableTemp("prnCashList")
            Exec_Sql(AdoConn1, StrSql, 0, False, "")
            CreateTemp(AdoConn1)
            ' Falls back to a prompt text when no store name is set, so the first header line is
            ' never blank.
            cCompanyName = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            ' Summary mode (RadioButton1) sums each column per Days and blanks Flag. Detail mode
            ' lists every row with its Flag. In both modes InCash and AllInCash are multiplied by
            ' -1, so they subtract in the running total. Ordering is by the first column, Days.
            If RadioButton1.Checked Then
                StrSql = " select Days,"
                StrSql = StrSql & " sum(OutCash) as OutCash,"
                StrSql = StrSql & " sum(InCash) * -1 as InCash,"
                StrSql = StrSql & " sum(AllOutCash) as AllOutCash,"
                StrSql = StrSql & " sum(AllInCash) * -1 as AllInCash,"
                StrSql = StrSql & " '' as Flag"
                StrSql = StrSql & " from " & Ft_TableTemp("prnCashList") & " Group by Days order by 1"
            Else
                StrSql = " select Days,"
                StrSql = StrSql & " OutCash,"
                StrSql = StrSql & " (InCash * -1) as InCash,"
                StrSql = StrSql & " AllOutCash,"
                StrSql = StrSql & " (AllInCash * -1) as AllInCash,"
                StrSql = StrSql & " Flag"
                StrSql = StrSql & " from " & Ft_TableTemp("prnCashList") & " order by 1"
            End If
            ' Runs the query through AdoConn1's shared command and adapter and fills AllData.
            AdoConn1.objCmd.CommandText = StrSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(AllData)

            If AllData.Rows.Count > 0 Then
                ' The maximum is the row count plus one. The bar gains one step per row, so it
                ' stops one step short of full.
                ProgressBar1.Maximum = AllData.Rows.Count + 1
                ProgressBar1.Value = 0

                Try
                    ' Opens the template hidden, so the user sees the sheet only after the Finally
                    ' block makes X1 visible.
                    PubOpenExcelApplication(X1)
                    PubOpenExcel(X1, Apppath & "\Excel\book2.xlsx", False, "")
                    X1.Visible = False

                    Dim RowX As Integer
                    Dim Cell_no As Integer
                    Dim AllCell As Integer
                    Dim Last_Cell As String
                    ' Indices 3 to 7 match the sheet columns they total. Index 7 is the running
                    ' cumulative figure shown in column 7 and in the totals row.
                    Dim G_Total(8) As Double
                    Dim page As Integer
                    Dim FlagRowTitle As Boolean

                    G_Total(3) = 0
                    G_Total(4) = 0
                    G_Total(5) = 0
                    G_Total(6) = 0
                    G_Total(7) = 0
                    G_Total(8) = 0

                    page = 1
                    RowX = 1
                    AllCell = 8
                    FlagRowTitle = True

                    ' With 8 columns, Chr(64 + 8) gives "H".
                    Last_Cell = Chr(64 + AllCell)

                    ' Deletes the template's columns before setting font, widths and the "@" text
                    ' format for A:Z, so values are written as text and not re-parsed by Excel.
                    X1.Columns.Delete()
                    X1.Columns.Font.Size = 10
                    X1.Columns("A:A").ColumnWidth = 7.63
                    X1.Columns("B:B").ColumnWidth = 2.88
                    X1.Columns("C:G").ColumnWidth = 8.88
                    X1.Columns("H:H").ColumnWidth = 30.88
                    X1.Columns("A:Z").NumberFormatLocal = "@"

                    For i = 0 To AllData.Rows.Count - 1

                        ' At the start of each page the code writes company name, report title,
                        ' page number, print date and date range, each across columns 1 to 8. A
                        ' two-row column header follows.
                        If FlagRowTitle Then
                            Call Dsp_cell(X1, 1, RowX, AllCell, RowX, cCompanyName, "", 0, "", 14, False, True, 0, False, "", False, -4108)
                            RowX = RowX + 1
                            Call Dsp_cell(X1, 1, RowX, AllCell, RowX, Cell_title, "", 0, "", 14, False, True, 0, False, "", False, -4108)
                            RowX = RowX + 1
                            Call Dsp_cell(X1, 1, RowX, AllCell, RowX, "", "R", 0, "", 12, False, True, 0, False, "", False, -4108)
                            X1.Cells(RowX, 1) = fw("頁數:") & SetStr(CStr(page), 5, "R")
                            RowX = RowX + 1
                            AllStr = fw("列印日期:") & Cdays()
                            Call Dsp_cell(X1, 1, RowX, AllCell, RowX, AllStr, "L", 0, "", 12, False, True, 0, False, "", False, -4108)
                            RowX = RowX + 1
                            AllStr = fw("營業區間:") & TxtDay1.Text & "~" & TxtDay2.Text
                            Call Dsp_cell(X1, 1, RowX, AllCell, RowX, AllStr, "L", 0, "", 12, False, True, 0, False, "", False, -4108)
                            RowX = RowX + 1

                            ' Date, weekday and remarks each span two rows. The "已收支總計" caption
                            ' spans columns 3 to 7 on the first row, and the five sub-captions sit
                            ' under it on the second row.
                            Call Dsp_cell(X1, 1, RowX, 1, RowX + 1, fw("日期"), "C", 0, "", 10, False, True, 0, False, "", False, -4108)
                            Call Dsp_cell(X1, 2, RowX, 2, RowX + 1, fw("週"), "C", 0, "", 10, False, True, 0, False, "", False, -4108)
                            Call Dsp_cell(X1, 3, RowX, 7, RowX, fw("已收支總計"), "C", 0, "", 10, False, True, 0, False, "", False, -4108)
                            Call Dsp_cell(X1, 8, RowX, 8, RowX + 1, fw("備註"), "C", 0, "", 10, False, True, 0, False, "", False, -4108)
                            RowX = RowX + 1

                            X1.Cells(RowX, 3) = fw("其他支出")
                            X1.Cells(RowX, 4) = fw("其他收入")
                            X1.Cells(RowX, 5) = fw("收款作業")
                            X1.Cells(RowX, 6) = fw("付款作業")
                            X1.Cells(RowX, 7) = fw("累計")

                            X1.Cells(RowX, 3).HorizontalAlignment = -4108
                            X1.Cells(RowX, 4).HorizontalAlignment = -4108
                            X1.Cells(RowX, 5).HorizontalAlignment = -4108
                            X1.Cells(RowX, 6).HorizontalAlignment = -4108
                            X1.Cells(RowX, 7).HorizontalAlignment = -4108
                            X1.Cells(RowX, 8).HorizontalAlignment = -4131
                            X1.Range(GetExcelCol(3) & RowX & ":" & GetExcelCol(8) & RowX).Font.Bold = True
                            X1.Range(GetExcelCol(3) & RowX & ":" & GetExcelCol(8) & RowX).Font.Size = 10

                            RowX = RowX + 1
                            page = page + 1
                            ' Cell_no restarts at 5, the header rows this page has used, so the
                            ' page holds nMaxLine - 5 data rows.
                            Cell_no = 5

                            FlagRowTitle = False
                        End If

                        X1.Cells(RowX, 1) = AllData.Rows(i).Item("Days")
                        X1.Cells(RowX, 2) = funWeekday(AllData.Rows(i).Item("Days"))
                        X1.Cells(RowX, 3) = FormatRound(AllData.Rows(i).Item("InCash"), False, False)
                        X1.Cells(RowX, 4) = FormatRound(AllData.Rows(i).Item("OutCash"), False, False)
                        X1.Cells(RowX, 5) = FormatRound(AllData.Rows(i).Item("AllOutCash"), False, False)
                        X1.Cells(RowX, 6) = FormatRound(AllData.Rows(i).Item("AllInCash"), False, False)
                        G_Total(3) = G_Total(3) + AllData.Rows(i).Item("InCash")
                        G_Total(4) = G_Total(4) + AllData.Rows(i).Item("OutCash")
                        G_Total(5) = G_Total(5) + AllData.Rows(i).Item("AllOutCash")
                        G_Total(6) = G_Total(6) + AllData.Rows(i).Item("AllInCash")
                        ' The running total adds all four columns as queried. For example, OutCash
                        ' 100, AllOutCash 50, InCash -30 and AllInCash -20 add 100 to the
                        ' cumulative figure.
                        G_Total(7) = G_Total(7) + AllData.Rows(i).Item("OutCash") + AllData.Rows(i).Item("AllOutCash") + AllData.Rows(i).Item("InCash") + AllData.Rows(i).Item("AllInCash")
                        X1.Cells(RowX, 7) = FormatRound(G_Total(7), False, False)
                        X1.Cells(RowX, 8) = AllData.Rows(i).Item("Flag")

                        X1.Cells(RowX, 3).HorizontalAlignment = -4152
                        X1.Cells(RowX, 4).HorizontalAlignment = -4152
                        X1.Cells(RowX, 5).HorizontalAlignment = -4152
                        X1.Cells(RowX, 6).HorizontalAlignment = -4152
                        X1.Cells(RowX, 7).HorizontalAlignment = -4152
                        X1.Range("A" & RowX & ":" & "Z" & RowX).Font.Size = 10
                        Cell_no = Cell_no + 1
                        RowX = RowX + 1

                        ProgressBar1.Value = ProgressBar1.Value + 1

                        ' Once the page is full, the next iteration writes a new header. A manual
                        ' page break goes below the current row unless this was the last record,
                        ' so the totals row stays directly under the data.
                        If Cell_no >= nMaxLine Then
                            FlagRowTitle = True
                            If i = AllData.Rows.Count - 1 Then
                            Else
                                X1.Cells(RowX, 1).Select()
                                X1.ActiveWindow.SelectedSheets.HPageBreaks.Add(X1.ActiveCell)
                            End If
                        Else
                            ' On a last page that is not full, RowX skips the unused rows. For
                            ' example, 10 data rows leave Cell_no at 15, so 35 rows are skipped,
                            ' and each column's skipped block is passed to Dsp_cell as one range
                            ' from tmp_x to RowX - 1.
                            If i = AllData.Rows.Count - 1 Then
                                If nMaxLine - Cell_no > 0 Then
                                    Dim tmp_x As Integer = RowX
                                    RowX = RowX + (nMaxLine - Cell_no)
                                    Call Dsp_cell(X1, 1, tmp_x, 1, RowX - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    Call Dsp_cell(X1, 2, tmp_x, 2, RowX - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    Call Dsp_cell(X1, 3, tmp_x, 3, RowX - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    Call Dsp_cell(X1, 4, tmp_x, 4, RowX - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    Call Dsp_cell(X1, 5, tmp_x, 5, RowX - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    Call Dsp_cell(X1, 6, tmp_x, 6, RowX - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    Call Dsp_cell(X1, 7, tmp_x, 7, RowX - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    Call Dsp_cell(X1, 8, tmp_x, 8, RowX - 1, "", "", 0, "", 10, False, True, 0, False, "", False, -4108)
                                End If

                            End If
                        End If
                    Next

                    ' The totals row lands right after the last data row, or after the padding on
                    ' a short last page. Column 7 repeats the final cumulative figure.
                    X1.Cells(RowX, 1) = fw("合  計 :")

                    X1.Cells(RowX, 3) = FormatRound(G_Total(3), False, False)
                    X1.Cells(RowX, 4) = FormatRound(G_Total(4), False, False)
                    X1.Cells(RowX, 5) = FormatRound(G_Total(5), False, False)
                    X1.Cells(RowX, 6) = FormatRound(G_Total(6), False, False)
                    X1.Cells(RowX, 7) = FormatRound(G_Total(7), False, False)

                    X1.Cells(RowX, 3).HorizontalAlignment = -4152
                    X1.Cells(RowX, 4).HorizontalAlignment = -4152
                    X1.Cells(RowX, 5).HorizontalAlignment = -4152
                    X1.Cells(RowX, 6).HorizontalAlignment = -4152
                    X1.Cells(RowX, 7).HorizontalAlignment = -4152

                    X1.Range("B" & RowX & ":" & "J" & RowX).Font.Size = 10
                    ' Adds a page break below the totals and moves the selection back to A1.
                    X1.Cells(RowX + 1, 1).Select()
                    X1.ActiveWindow.SelectedSheets.HPageBreaks.Add(X1.ActiveCell)
                    X1.Cells(1, 1).Select()
                Catch ex As Exception
                    ' Re-raises so the outer Catch shows the message. The Finally below still runs
                    ' first.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally

                    ' Runs on success and on failure: the sheet becomes visible and the COM
                    ' reference to X1 is released and cleared.
                    X1.Visible = True

                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                    X1 = Nothing
                End Try
            Else
                ' An empty result is turned into an error, so the user sees a message instead of
                ' an empty sheet.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Always drops the temporary table, brings back the buttons and hides the progress
            ' bar, whether the run worked or failed.
            StrSql = "Drop table " & Ft_TableTemp("prnCashList")
            Exec_Sql(AdoConn1, StrSql, 0, False, "")
            Button1.Visible = True
            Button2.Visible = True
            Me.LinkLabel1.Visible = True
            ProgressBar1.Visible = False
            AllData.Dispose()
            System.GC.Collect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the same report as subPrn1 with NPOI, entirely in memory, using zero-based row and
    ''' column indices. The workbook is written to a timestamped .xls under Apppath\TEMP and opened
    ''' through pub_open_prnExcel. Totals, page length, page breaks and last-page padding follow the
    ''' same counting as subPrn1.
    ''' </summary>
    Private Sub subPrn2()

        Dim i, j As Integer
        Dim AllData As New DataTable
        Dim AllStr As String
        Dim StrSql As String
        Try
            Button1.Visible = False
            Button2.Visible = False
            Me.LinkLabel1.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData()

            Dim Cell_title As String = fw("《 已收支總表 》")
            Dim cCompanyName As String

            StrSql = "Drop table " & Ft_TableTemp("prnCashList")
            Exec_Sql(AdoConn1, StrSql, 0, False, "")
            CreateTemp(AdoConn1)
            cCompanyName = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            If RadioButton1.Checked Then
                StrSql = " select Days,"
                StrSql = StrSql & " sum(OutCash) as OutCash,"
                StrSql = StrSql & " sum(InCash) * -1 as InCash,"
                StrSql = StrSql & " sum(AllOutCash) as AllOutCash,"
                StrSql = StrSql & " sum(AllInCash) * -1 as AllInCash,"
                StrSql = StrSql & " '' as Flag"
                StrSql = StrSql & " from " & Ft_TableTemp("prnCashList") & " Group by Days order by 1"
            Else
                StrSql = " select Days,"
                StrSql = StrSql & " OutCash,"
                StrSql = StrSql & " (InCash * -1) as InCash,"
                StrSql = StrSql & " AllOutCash,"
                StrSql = StrSql & " (AllInCash * -1) as AllInCash,"
                StrSql = StrSql & " Flag"
                StrSql = StrSql & " from " & Ft_TableTemp("prnCashList") & " order by 1"
            End If
            AdoConn1.objCmd.CommandText = StrSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(AllData)

            If AllData.Rows.Count > 0 Then
                ProgressBar1.Maximum = AllData.Rows.Count + 1
                ProgressBar1.Value = 0

                Try
                    Dim RowX As Integer
                    Dim Cell_no As Integer
                    Dim AllCell As Integer
                    Dim Last_Cell As String
                    Dim G_Total(8) As Double
                    Dim page As Integer
                    Dim FlagRowTitle As Boolean

                    G_Total(3) = 0
                    G_Total(4) = 0
                    G_Total(5) = 0
                    G_Total(6) = 0
                    G_Total(7) = 0
                    G_Total(8) = 0

                    page = 1
                    ' Rows start at 0 here. AllCell = 7 is the last zero-based column index, so
                    ' every loop over j creates 8 cells.
                    RowX = 0
                    AllCell = 7
                    FlagRowTitle = True

                    ' With AllCell at 7, Chr(64 + 7) gives "G".
                    Last_Cell = Chr(64 + AllCell)

                    'Create a workbook
                    Dim workBook As NPOI.HSSF.UserModel.HSSFWorkbook
                    ' HSSFWorkbook produces the binary .xls format, which matches the extension
                    ' used when the file is saved below.
                    workBook = New NPOI.HSSF.UserModel.HSSFWorkbook
                    Dim objStream As New MemoryStream

                    'Create a Spreadsheet 
                    Dim Sheet As NPOI.HSSF.UserModel.HSSFSheet = workBook.CreateSheet()


                    'the cells style
                    Dim style_title1 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style_title2 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style_title3 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style_S100 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style_S101 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style_S104 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style_S105 As NPOI.HSSF.UserModel.HSSFCellStyle

                    Dim dataFormat As NPOI.HSSF.UserModel.HSSFDataFormat = workBook.CreateDataFormat()
                    Dim dataFormatCustom As NPOI.SS.UserModel.IDataFormat = workBook.CreateDataFormat()

                    '標題字體
                    Dim font_title1 As NPOI.SS.UserModel.IFont = workBook.CreateFont()
                    Call fun_excel_font(font_title1, 14, True, 0)
                    Dim font_title2 As NPOI.SS.UserModel.IFont = workBook.CreateFont()
                    Call fun_excel_font(font_title2, 12, True, 0)
                    Dim font_title3 As NPOI.SS.UserModel.IFont = workBook.CreateFont()
                    Call fun_excel_font(font_title3, 10, True, 0)
                    Dim font_S104 As NPOI.SS.UserModel.IFont = workBook.CreateFont()
                    Call fun_excel_font(font_S104, 10, False, 0)

                    ' style_title1 centres the two top titles, style_title2 left-aligns the date
                    ' lines and style_title3 right-aligns the page number. The S100 and S101
                    ' styles serve the column headers, S104 the left-aligned data text and S105
                    ' the right-aligned amounts.
                    style_title1 = workBook.CreateCellStyle()
                    style_title1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style_title1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style_title1.SetFont(font_title1)

                    style_title2 = workBook.CreateCellStyle()
                    style_title2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style_title2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style_title2.SetFont(font_title2)

                    style_title3 = workBook.CreateCellStyle()
                    style_title3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style_title3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style_title3.SetFont(font_title2)

                    style_S100 = workBook.CreateCellStyle()
                    style_S100.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style_S100.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left '靠左對齊
                    style_S100.SetFont(font_title3)


                    style_S101 = workBook.CreateCellStyle()
                    style_S101.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style_S101.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style_S101.SetFont(font_title3)

                    style_S104 = workBook.CreateCellStyle()
                    style_S104.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style_S104.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left '靠左對齊
                    style_S104.SetFont(font_S104)

                    style_S105 = workBook.CreateCellStyle()
                    style_S105.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style_S105.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style_S105.SetFont(font_S104)
                    Dim Rowx0 As NPOI.HSSF.UserModel.HSSFRow

                    ' Rowx0 always refers to the row that will be written next. Each block below
                    ' creates the following row before moving on.
                    Rowx0 = Sheet.CreateRow(RowX)

                    For i = 0 To AllData.Rows.Count - 1
                        If FlagRowTitle Then
                            Dim Cell00 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.CreateCell(0)
                            Cell00.CellStyle = style_title1
                            Cell00.SetCellValue(cCompanyName)
                            ' Each title line passes the rectangle of row RowX, columns 0 to
                            ' AllCell, to setCellDataType after its text is written to column 0.
                            Call setCellDataType(Sheet, RowX, 0, RowX, AllCell)

                            RowX = RowX + 1
                            Rowx0 = Sheet.CreateRow(RowX)
                            Dim Cell01 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.CreateCell(0)
                            Cell01.CellStyle = style_title1
                            Cell01.SetCellValue(Cell_title)
                            Call setCellDataType(Sheet, RowX, 0, RowX, AllCell)


                            RowX = RowX + 1
                            Rowx0 = Sheet.CreateRow(RowX)
                            Dim Cell02 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.CreateCell(0)
                            Cell02.CellStyle = style_title3
                            Cell02.SetCellValue(fw("頁數:") & SetStr(CStr(page), 5, "R"))
                            Call setCellDataType(Sheet, RowX, 0, RowX, AllCell)

                            RowX = RowX + 1
                            Rowx0 = Sheet.CreateRow(RowX)
                            AllStr = fw("列印日期:") & Cdays()
                            Dim Cell03 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.CreateCell(0)
                            Cell03.CellStyle = style_title2
                            Cell03.SetCellValue(AllStr)

                            Call setCellDataType(Sheet, RowX, 0, RowX, AllCell)

                            RowX = RowX + 1
                            Rowx0 = Sheet.CreateRow(RowX)
                            AllStr = fw("營業區間:") & TxtDay1.Text & "~" & TxtDay2.Text
                            Dim Cell04 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.CreateCell(0)
                            Cell04.CellStyle = style_title2
                            Cell04.SetCellValue(AllStr)

                            Call setCellDataType(Sheet, RowX, 0, RowX, AllCell)

                            RowX = RowX + 1
                            Rowx0 = Sheet.CreateRow(RowX)

                            ' Cells are created ahead of time because NPOI's GetCell returns null
                            ' for a cell that was never created, and the GetCell calls below would
                            ' then fail.
                            For j = 0 To AllCell
                                Dim CellX As NPOI.HSSF.UserModel.HSSFCell = Rowx0.CreateCell(j)
                            Next

                            Dim Cell11 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(0)
                            Cell11.CellStyle = style_S101
                            Cell11.SetCellValue(fw("日期"))
                            ' Date, weekday and remarks pass a two-row rectangle to
                            ' setCellDataType. The "已收支總計" caption passes columns 2 to 6 of its
                            ' first row only.
                            Call setCellDataType(Sheet, RowX, 0, RowX + 1, 0)

                            Dim Cell12 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(1)
                            Cell12.CellStyle = style_S101
                            Cell12.SetCellValue(fw("週"))
                            Call setCellDataType(Sheet, RowX, 1, RowX + 1, 1)

                            Dim Cell13 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(2)
                            Cell13.CellStyle = style_S101
                            Cell13.SetCellValue(fw("已收支總計"))
                            Call setCellDataType(Sheet, RowX, 2, RowX, 6)

                            Dim Cell18 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(7)
                            Cell18.CellStyle = style_S100
                            Cell18.SetCellValue(fw("備註"))
                            Call setCellDataType(Sheet, RowX, 7, RowX + 1, 7)

                            RowX = RowX + 1
                            Rowx0 = Sheet.CreateRow(RowX)

                            For j = 0 To AllCell
                                Dim CellX As NPOI.HSSF.UserModel.HSSFCell = Rowx0.CreateCell(j)
                            Next
                            Dim Cell23 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(2)
                            Cell23.CellStyle = style_S101
                            Cell23.SetCellValue(fw("其他支出"))

                            Dim Cell24 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(3)
                            Cell24.CellStyle = style_S101
                            Cell24.SetCellValue(fw("其他收入"))

                            Dim Cell25 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(4)
                            Cell25.CellStyle = style_S101
                            Cell25.SetCellValue(fw("收款作業"))

                            Dim Cell26 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(5)
                            Cell26.CellStyle = style_S101
                            Cell26.SetCellValue(fw("付款作業"))

                            Dim Cell27 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(6)
                            Cell27.CellStyle = style_S101
                            Cell27.SetCellValue(fw("累計"))

                            RowX = RowX + 1
                            Rowx0 = Sheet.CreateRow(RowX)

                            page = page + 1
                            ' Same counting as subPrn1: the header uses 5 of the nMaxLine rows.
                            Cell_no = 5

                            FlagRowTitle = False
                        End If
                        For j = 0 To AllCell
                            Dim CellX As NPOI.HSSF.UserModel.HSSFCell = Rowx0.CreateCell(j)
                        Next
                        Dim Cellx0 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(0)
                        Cellx0.CellStyle = style_S104
                        Cellx0.SetCellValue(AllData.Rows(i).Item("Days"))
                        Dim Cellx1 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(1)
                        Cellx1.CellStyle = style_S104
                        Cellx1.SetCellValue(funWeekday(AllData.Rows(i).Item("Days")))
                        Dim Cellx2 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(2)
                        Cellx2.CellStyle = style_S105
                        ' Columns 2 to 5 take InCash, OutCash, AllOutCash and AllInCash, in that
                        ' order, as text formatted by FormatRound.
                        Cellx2.SetCellValue(FormatRound(AllData.Rows(i).Item("InCash"), False, False))
                        Dim Cellx3 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(3)
                        Cellx3.CellStyle = style_S105
                        Cellx3.SetCellValue(FormatRound(AllData.Rows(i).Item("OutCash"), False, False))
                        Dim Cellx4 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(4)
                        Cellx4.CellStyle = style_S105
                        Cellx4.SetCellValue(FormatRound(AllData.Rows(i).Item("AllOutCash"), False, False))
                        Dim Cellx5 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(5)
                        Cellx5.CellStyle = style_S105
                        Cellx5.SetCellValue(FormatRound(AllData.Rows(i).Item("AllInCash"), False, False))

                        G_Total(3) = G_Total(3) + AllData.Rows(i).Item("InCash")
                        G_Total(4) = G_Total(4) + AllData.Rows(i).Item("OutCash")
                        G_Total(5) = G_Total(5) + AllData.Rows(i).Item("AllOutCash")
                        G_Total(6) = G_Total(6) + AllData.Rows(i).Item("AllInCash")
                        ' Running total of all four columns as queried, with InCash and AllInCash
                        ' already negated. Column 6 shows its value after each row.
                        G_Total(7) = G_Total(7) + AllData.Rows(i).Item("OutCash") + AllData.Rows(i).Item("AllOutCash") + AllData.Rows(i).Item("InCash") + AllData.Rows(i).Item("AllInCash")
                        Dim Cellx6 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(6)
                        Cellx6.CellStyle = style_S105
                        Cellx6.SetCellValue(FormatRound(G_Total(7), False, False))
                        Dim Cellx7 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(7)
                        Cellx7.CellStyle = style_S104
                        Cellx7.SetCellValue(AllData.Rows(i).Item("Flag"))


                        ' After each data row the next row is created with all 8 cells. That row
                        ' may become the next data row, the next page's header or the totals row.
                        Cell_no = Cell_no + 1
                        RowX = RowX + 1
                        Rowx0 = Sheet.CreateRow(RowX)
                        For j = 0 To AllCell
                            Dim CellX As NPOI.HSSF.UserModel.HSSFCell = Rowx0.CreateCell(j)
                        Next

                        ProgressBar1.Value = ProgressBar1.Value + 1

                        ' SetRowBreak(RowX - 1) places the break under the last data row of the
                        ' full page. No break follows the final record, so the totals stay on that
                        ' page.
                        If Cell_no >= nMaxLine Then
                            FlagRowTitle = True
                            If i = AllData.Rows.Count - 1 Then
                            Else
                                Sheet.SetRowBreak(RowX - 1)
                            End If
                        Else
                            ' On a short last page, RowX jumps ahead by the unused count, for
                            ' example 35 rows when Cell_no is 15 and nMaxLine is 50. A fresh row
                            ' is created there, and each column's rows from tmp_x to RowX - 1 go
                            ' to setCellDataType.
                            If i = AllData.Rows.Count - 1 Then
                                If nMaxLine - Cell_no > 0 Then
                                    Dim tmp_x As Integer = RowX
                                    RowX = RowX + (nMaxLine - Cell_no)
                                    Rowx0 = Sheet.CreateRow(RowX)
                                    For j = 0 To AllCell
                                        Dim CellX As NPOI.HSSF.UserModel.HSSFCell = Rowx0.CreateCell(j)
                                    Next
                                    Dim Cell30 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(0)
                                    Cell30.CellStyle = style_S104
                                    Cell30.SetCellValue("")
                                    Call setCellDataType(Sheet, tmp_x, 0, RowX - 1, 0)
                                    Dim Cell31 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(1)
                                    Cell31.CellStyle = style_S104
                                    Cell31.SetCellValue("")
                                    Call setCellDataType(Sheet, tmp_x, 1, RowX - 1, 1)
                                    Dim Cell32 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(2)
                                    Cell32.CellStyle = style_S104
                                    Cell32.SetCellValue("")
                                    Call setCellDataType(Sheet, tmp_x, 2, RowX - 1, 2)
                                    Dim Cell33 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(3)
                                    Cell33.CellStyle = style_S104
                                    Cell33.SetCellValue("")
                                    Call setCellDataType(Sheet, tmp_x, 3, RowX - 1, 3)
                                    Dim Cell34 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(4)
                                    Cell34.CellStyle = style_S104
                                    Cell34.SetCellValue("")
                                    Call setCellDataType(Sheet, tmp_x, 4, RowX - 1, 4)
                                    Dim Cell35 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(5)
                                    Cell35.CellStyle = style_S104
                                    Cell35.SetCellValue("")
                                    Call setCellDataType(Sheet, tmp_x, 5, RowX - 1, 5)
                                    Dim Cell36 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(6)
                                    Cell36.CellStyle = style_S104
                                    Cell36.SetCellValue("")
                                    Call setCellDataType(Sheet, tmp_x, 6, RowX - 1, 6)
                                    Dim Cell37 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(7)
                                    Cell37.CellStyle = style_S104
                                    Cell37.SetCellValue("")
                                    Call setCellDataType(Sheet, tmp_x, 7, RowX - 1, 7)


                                End If

                            End If
                        End If
                    Next
                    ' The totals go into Rowx0, which is the row after the last data row, or the
                    ' row past the padding on a short last page. The pre-created cells make these
                    ' GetCell calls work.
                    Dim Cellxend0 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(0)
                    Cellxend0.CellStyle = style_S104
                    Cellxend0.SetCellValue(fw("合  計 :"))

                    Dim Cellxend1 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(1)
                    Cellxend1.CellStyle = style_S104
                    Cellxend1.SetCellValue("")
                    Dim Cellxend2 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(2)
                    Cellxend2.CellStyle = style_S105
                    Cellxend2.SetCellValue(FormatRound(G_Total(3), False, False))
                    Dim Cellxend3 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(3)
                    Cellxend3.CellStyle = style_S105
                    Cellxend3.SetCellValue(FormatRound(G_Total(4), False, False))
                    Dim Cellxend4 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(4)
                    Cellxend4.CellStyle = style_S105
                    Cellxend4.SetCellValue(FormatRound(G_Total(5), False, False))
                    Dim Cellxend5 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(5)
                    Cellxend5.CellStyle = style_S105
                    Cellxend5.SetCellValue(FormatRound(G_Total(6), False, False))
                    Dim Cellxend6 As NPOI.HSSF.UserModel.HSSFCell = Rowx0.GetCell(6)
                    Cellxend6.CellStyle = style_S105
                    Cellxend6.SetCellValue(FormatRound(G_Total(7), False, False))

                    ' Print setup: portrait, 100 percent scale with FitToPage off, gridlines shown
                    ' and printed.
                    Sheet.PrintSetup.PaperSize = 9
                    Sheet.PrintSetup.Landscape = False
                    Sheet.VerticallyCenter = False
                    Sheet.HorizontallyCenter = False
                    Sheet.PrintSetup.FitWidth = 1
                    Sheet.PrintSetup.FitHeight = 1
                    Sheet.FitToPage = False
                    Sheet.PrintSetup.Scale = 100
                    Sheet.DisplayGridlines = True
                    Sheet.IsPrintGridlines = True

                    ' NPOI widths are in 1/256 of a character. All 8 columns get 2785, then date,
                    ' weekday and remarks are overridden.
                    For j = 0 To AllCell
                        Sheet.SetColumnWidth(j, 2785)
                    Next
                    Sheet.SetColumnWidth(0, 2465)
                    Sheet.SetColumnWidth(1, 1249)
                    Sheet.SetColumnWidth(7, 7680)

                    Sheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                    Sheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                    Sheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                    Sheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)

                    ' The workbook goes to a memory stream first, and its bytes are then written
                    ' to disk in one pass.
                    workBook.Write(objStream)
                    objStream.Flush()
                    objStream.Position = 0

                    Dim strFilePath As String = ""


                    Dim buf As Byte() = objStream.ToArray()
                    ' A timestamp down to milliseconds keeps repeated prints from reusing a file
                    ' name.
                    strFilePath = Apppath & String.Format("\TEMP\{0}.xls", Format(Now(), "yyyyMMddHHmmssfff"))
                    'Save the excel file
                    Dim fs As New FileStream(strFilePath, FileMode.Create)
                    fs.Write(buf, 0, buf.Length)
                    fs.Flush()
                    fs.Close()


                    Dim Err_str As String = ""
                    ' pub_open_prnExcel reports failure through its return value and Err_str. That
                    ' text becomes the raised error shown by the outer Catch.
                    If pub_open_prnExcel(X1, strFilePath, Err_str) = False Then
                        Err.Description = Err_str
                        Err.Raise(1)
                    End If
                Catch ex As Exception
                    ' Passes any workbook or file error on to the outer Catch with Err's current
                    ' description.
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' As in subPrn1, the temporary table is dropped and the UI restored on every exit
            ' path.
            StrSql = "Drop table " & Ft_TableTemp("prnCashList")
            Exec_Sql(AdoConn1, StrSql, 0, False, "")
            Button1.Visible = True
            Button2.Visible = True
            Me.LinkLabel1.Visible = True
            ProgressBar1.Visible = False
            AllData.Dispose()
            System.GC.Collect()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the help page for this report.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp("12-04", "", "")
    End Sub
End Class
