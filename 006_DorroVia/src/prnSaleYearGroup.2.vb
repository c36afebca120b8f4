' Builds a two-year monthly business summary in a spreadsheet through X1 when Button1 is clicked.
' After CreateTemp runs, the temporary table named for this form is read into mt, sorted by YM,
' and each month is looked up by filtering mt. Last year goes in columns A to H and the selected
' year in J to Q, with a totals row below. A second block under it shows each month of the
' selected year as a percentage change against the same month a year earlier, then a totals row.
' Rows are placed by a running counter, but the later reads, borders and selections use fixed row
' numbers, so any change to the layout must keep them in step.
Imports EZTSlogic.ClassDB
Imports Microsoft.Office.Interop

Partial Public Class prnSaleYearGroup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole report in one pass. Button1 and Button2 are hidden while it works, so the
    ''' form cannot start it a second time. An empty result and any failure in the sheet-writing
    ''' block both end up in the outer Catch as a message. Both Finally blocks run whatever happens.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim strCls As String
        Dim strTit As String
        Dim C1 As String
        Dim D1 As String

        Dim mt As New DataTable()
        Dim tbtemp1 As New DataTable()
        Dim tbtemp2 As New DataTable()

        ' ds1–ds4 and tt1–tt3 hold last year's column totals from B to H, and tt5–tt8 and
        ' tt01–tt03 hold the selected year's totals from K to Q. All of them are read back from
        ' the totals row, and they are paired up later to colour and fill the comparison totals
        ' row.
        Dim ds1 As Double = 0
        Dim ds2 As Double = 0
        Dim ds3 As Double = 0
        Dim ds4 As Double = 0

        Dim tt1 As Double = 0
        Dim tt2 As Double = 0
        Dim tt3 As Double = 0

        Dim tt5 As Double = 0
        Dim tt6 As Double = 0
        Dim tt7 As Double = 0
        Dim tt8 As Double = 0

        Dim tt01 As Double = 0
        Dim tt02 As Double = 0
        Dim tt03 As Double = 0

        ' Percentage changes for one comparison row. They are recomputed for every month that has
        ' data for last year.
        Dim s1 As Double
        Dim c1a As Double
        Dim d1a As Double
        Dim s1a As Double
        Dim ds1a As Double
        Dim c9a As Double

        Dim s1b As Double

        ' Both years are kept as strings because they are joined straight into the YM row filters
        ' and the column headers.
        Dim L1 As String 'Last Year
        Dim T1 As String 'This Year
        Dim I1 As Integer

        Dim gcBrief As String = ""

        ' Builds the criteria summary as label:value pairs joined by "|". The warehouse pair is
        ' added only when one is chosen.
        If ComboWarehouse.Text.Trim <> "" Then gcBrief &= "據點:" & ComboWarehouse.Text & "|"
        gcBrief &= "年度:" & ComboYears.Text & "|"
        If gcBrief.Trim <> "" Then gcBrief = gcBrief.Substring(0, gcBrief.Length - 1)
        ' Sends the form name, the caption with any "[form name]" tag removed, and the criteria
        ' summary to ReportSearch before any data is read.
        Call ReportSearch(Me.Name, Me.Text.Replace("[" & Me.Name & "]", ""), gcBrief)

        T1 = ComboYears.SelectedValue
        ' January 1 of T1 is moved back one year and formatted as four digits. This makes L1 the
        ' year before T1, and the month filters use L1 for the left half of the sheet.
        L1 = Format(DateAdd("yyyy", -1, CDate(T1 & "/01/01")), "yyyy")

        Try
            ' Hides the buttons and resets the progress bar. The outer Finally restores them.
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            '列印表頭
            Dim hd As String = ""
            TIT_AD(ComboWarehouse, hd)

            cPrnNum = FormatData()

            '營 業 年 度 總 表
            C1 = fw("《 營 業 年 度 總 表 》") & hd

            ' The temporary table is dropped before CreateTemp so that a table left over from an
            ' earlier run is cleared away. The same drop in the outer Finally removes it again
            ' after each run.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnSaleYearGroup"), 0, False, "")
            Call CreateTemp(AdoConn1)

            '取得標頭
            strTit = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
            '========================================================================================
            'SQL
            '========================================================================================
            'strCls 收入sql
            strCls = " select * from " & Ft_TableTemp("prnSaleYearGroup")
            'strCls 排序OrderBy
            strCls = strCls & " order by YM"
            ' Loads every row of the temporary table into mt, ordered by YM. All the monthly
            ' lookups below filter this one table instead of querying again. When no rows come
            ' back, control jumps to noData.
            AdoConn1.objCmd.CommandText = strCls
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mt)
            '========================================================================================
            If mt.Rows.Count <= 0 Then GoTo noData


            Try
                ' Opens the book3 template through X1 and clears it with ExcelCLS. X1 stays hidden
                ' while cells are written and is shown again in the inner Finally.
                Call PubOpenExcelApplication(X1)
                Call PubOpenExcel(X1, Apppath & "\Excel\book3.xlsx", False, "")
                Call ExcelCLS()
                X1.Visible = False

                ' X is the row cursor and starts at row 1. Zy = 17 is the last column used, which
                ' is Q.
                Dim Zi As Integer = 1
                Dim X As Integer = 1
                Dim Zy As Integer = 17
                Dim showPMS_T1 As Boolean = True
                Dim showPMS_ALL As Boolean = True

                ' Chr(64 + 17) gives "Q". This letter form is only valid while Zy stays at 26 or
                ' below.
                Dim LsUEY As String = Chr(64 + Zy)
                X1.Columns.Delete()
                X1.Cells.Font.Size = 10
                X1.Columns("A:A").ColumnWidth = 7.5
                X1.Columns("B:D").ColumnWidth = 7.88
                X1.Columns("E:E").ColumnWidth = 6.5
                X1.Columns("F:H").ColumnWidth = 7.38
                X1.Columns("I:I").ColumnWidth = 2
                X1.Columns("J:J").ColumnWidth = 7.5
                X1.Columns("K:M").ColumnWidth = 7.88
                X1.Columns("N:N").ColumnWidth = 6.5
                X1.Columns("O:Q").ColumnWidth = 7.38

                ' Mbol records whether the preferred number format could be set.
                Dim Mbol As Boolean = False
                Try
                    X1.Columns("B:H").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                    X1.Columns("K:Q").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                    Mbol = True
                Catch ex As Exception
                    Mbol = False
                End Try

                If Mbol = False Then
                    X1.Columns("B:H").NumberFormatLocal = FormatData() & "_ "
                    X1.Columns("K:Q").NumberFormatLocal = FormatData() & "_ "
                End If

                '-----------------------------------------------------------------------------

                ProgressBar1.Maximum = 13
                ' The progress bar moves once per month in the first loop only, so it reaches 12.
                ProgressBar1.Value = 0
                ' First pass: one row per month. Last year's figures go in columns 1–8 and the
                ' selected year's figures go in columns 10–17 of the same row.
                For I1 = 1 To 12

                    ' The flag makes the header block run on the first month only. Rows 1–3
                    ' receive the company name, the title and the print date, and row 4 receives
                    ' the column headings, so the monthly rows start at row 5.
                    If showPMS_T1 = True Then

                        Call Dsp_cell(X1, 1, X, Zy, X, strTit, "", 0, "", 12, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)              '列印
                        X += 1
                        Call Dsp_cell(X1, 1, X, Zy, X, C1, "", 0, "", 12, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)              '列印
                        X += 1
                        D1 = fw("列印日期：") & Cdays()
                        Call Dsp_cell(X1, 1, X, Zy, X, D1, "", 0, "", 12, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                        ' The date line is centred by Dsp_cell and then aligned left in column 1.
                        X1.Cells(X, 1).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                        X += 1

                        X1.Cells(X, 1) = L1 & fw("年")
                        X1.Cells(X, 2) = fw("服務")
                        X1.Cells(X, 3) = fw("販售")
                        X1.Cells(X, 4) = fw("銷退")
                        X1.Cells(X, 5) = fw("人數")
                        X1.Cells(X, 6) = fw("其他支出")
                        X1.Cells(X, 7) = fw("其他收入")
                        X1.Cells(X, 8) = fw("損益")
                        ' Column 9 stays empty as the gap between the two year blocks.
                        X1.Cells(X, 9) = ""
                        X1.Cells(X, 10) = T1 & fw("年")
                        X1.Cells(X, 11) = fw("服務")
                        X1.Cells(X, 12) = fw("販售")
                        X1.Cells(X, 13) = fw("銷退")
                        X1.Cells(X, 14) = fw("人數")
                        X1.Cells(X, 15) = fw("其他支出")
                        X1.Cells(X, 16) = fw("其他收入")
                        X1.Cells(X, 17) = fw("損益")

                        X1.Range("A" & X & ":" & GetExcelCol(Zy) & X).Font.Bold = True
                        X1.Range("A" & X & ":" & GetExcelCol(Zy) & X).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

                        X += 1
                        Zi += 1
                        showPMS_T1 = False
                    End If

                    ' Filters mt to the row whose YM is L1, a slash, and AddZero's result for the
                    ' month. The filter is reset right away so that the next filter starts from
                    ' the full table. When several rows match, only the first one is used.
                    mt.DefaultView.RowFilter = " YM='" & L1 & "/" & AddZero(I1, 2) & "'"
                    tbtemp1 = mt.DefaultView.ToTable
                    mt.DefaultView.RowFilter = ""
                    If tbtemp1.Rows.Count > 0 Then

                        X1.Cells(X, 1) = L1 & "/" & AddZero(I1, 2) & "月"
                        X1.Cells(X, 2) = tbtemp1.Rows(0).Item("Sale") & ""
                        X1.Cells(X, 3) = tbtemp1.Rows(0).Item("Item") & ""
                        X1.Cells(X, 4) = tbtemp1.Rows(0).Item("RItem") & ""
                        X1.Cells(X, 5) = tbtemp1.Rows(0).Item("Popn") & ""
                        X1.Cells(X, 6) = tbtemp1.Rows(0).Item("Income") & ""
                        X1.Cells(X, 7) = tbtemp1.Rows(0).Item("Disbursement") & ""
                        ' Profit is Sale + Item − Income + Disbursement − RItem. For example, 100
                        ' + 50 − 20 + 10 − 5 = 135.
                        X1.Cells(X, 8) = tbtemp1.Rows(0).Item("Sale") + tbtemp1.Rows(0).Item("Item") - tbtemp1.Rows(0).Item("Income") + tbtemp1.Rows(0).Item("Disbursement") - tbtemp1.Rows(0).Item("RItem")

                    End If
                    tbtemp1.Clear()

                    ' Repeats the lookup for the selected year and writes the results to columns
                    ' 10–17 of the same row.
                    mt.DefaultView.RowFilter = " YM='" & T1 & "/" & AddZero(I1, 2) & "'"
                    tbtemp1 = mt.DefaultView.ToTable
                    mt.DefaultView.RowFilter = ""
                    If tbtemp1.Rows.Count > 0 Then

                        X1.Cells(X, 10) = T1 & "/" & AddZero(I1, 2) & "月"
                        X1.Cells(X, 11) = tbtemp1.Rows(0).Item("Sale") & ""
                        X1.Cells(X, 12) = tbtemp1.Rows(0).Item("Item") & ""
                        X1.Cells(X, 13) = tbtemp1.Rows(0).Item("RItem") & ""
                        X1.Cells(X, 14) = tbtemp1.Rows(0).Item("Popn") & ""
                        X1.Cells(X, 15) = tbtemp1.Rows(0).Item("Income") & ""
                        X1.Cells(X, 16) = tbtemp1.Rows(0).Item("Disbursement") & ""
                        X1.Cells(X, 17) = tbtemp1.Rows(0).Item("Sale") + tbtemp1.Rows(0).Item("Item") - tbtemp1.Rows(0).Item("Income") + tbtemp1.Rows(0).Item("Disbursement") - tbtemp1.Rows(0).Item("RItem")

                    End If
                    tbtemp1.Clear()

                    X1.Range("A" & X & ":" & GetExcelCol(Zy) & X).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter


                    ' X moves on even when neither year has data, so every month keeps its own
                    ' row. Months 1–12 always land on rows 5–16, and the blank rows simply add
                    ' nothing to the sums.
                    X += 1

                    ProgressBar1.Value = ProgressBar1.Value + 1
                Next

                ' X is 17 here, so this is the totals row.
                X1.Cells(X, 1) = fw("合計")

                ' The R1C1 formula sums the 12 rows directly above, which are rows 5–16 for a
                ' formula on row 17.
                X1.Cells(X, 2).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                ' Reads back the computed total from row 17, which is the same row as X only while
                ' the header block takes exactly four rows. If that changes, every one of these
                ' fixed reads has to change with it.
                ds1 = X1.Cells(17, 2).Value

                X1.Cells(X, 3).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                ds2 = X1.Cells(17, 3).Value

                X1.Cells(X, 4).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                ds3 = X1.Cells(17, 4).Value

                X1.Cells(X, 5).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                ds4 = X1.Cells(17, 5).Value

                X1.Cells(X, 6).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                tt1 = X1.Cells(17, 6).Value

                X1.Cells(X, 7).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                tt2 = X1.Cells(17, 7).Value

                X1.Cells(X, 8).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                tt3 = X1.Cells(17, 8).Value

                X1.Cells(X, 10) = fw("合計")

                X1.Cells(X, 11).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                tt5 = X1.Cells(17, 11).Value

                X1.Cells(X, 12).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                tt6 = X1.Cells(17, 12).Value

                X1.Cells(X, 13).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                tt7 = X1.Cells(17, 13).Value

                X1.Cells(X, 14).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                tt8 = X1.Cells(17, 14).Value

                X1.Cells(X, 15).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                tt01 = X1.Cells(17, 15).Value

                X1.Cells(X, 16).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                tt02 = X1.Cells(17, 16).Value

                X1.Cells(X, 17).FormulaR1C1 = "=SUM(R[-1]C:R[-" & 12 & "]C)"
                tt03 = X1.Cells(17, 17).Value

                X1.Range("A" & X & ":" & GetExcelCol(Zy) & X).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

                ' X becomes 18, which is left as a blank row between the two blocks.
                X += 1

                Try
                    ' Border indexes 7–12 are the Excel left, top, bottom and right edges plus the
                    ' inside vertical and inside horizontal lines. They are set as thin continuous
                    ' lines over A4:H17. A failure is swallowed, so the report carries on without
                    ' borders.
                    X1.Range("A" & 4 & ":" & "H" & X - 1).Select()
                    X1.Selection.Borders(7).LineStyle = 1
                    X1.Selection.Borders(7).Weight = 2
                    X1.Selection.Borders(8).LineStyle = 1
                    X1.Selection.Borders(8).Weight = 2
                    X1.Selection.Borders(9).LineStyle = 1
                    X1.Selection.Borders(9).Weight = 2
                    X1.Selection.Borders(10).LineStyle = 1
                    X1.Selection.Borders(10).Weight = 2

                    X1.Selection.Borders(11).LineStyle = 1
                    X1.Selection.Borders(11).Weight = 2
                    X1.Selection.Borders(12).LineStyle = 1
                    X1.Selection.Borders(12).Weight = 2
                Catch ex As Exception

                End Try

                Try
                    ' The same borders for the selected-year block, J4:Q17, using LsUEY for the
                    ' last column.
                    X1.Range("J" & 4 & ":" & LsUEY & X - 1).Select()
                    X1.Selection.Borders(7).LineStyle = 1
                    X1.Selection.Borders(7).Weight = 2
                    X1.Selection.Borders(8).LineStyle = 1
                    X1.Selection.Borders(8).Weight = 2
                    X1.Selection.Borders(9).LineStyle = 1
                    X1.Selection.Borders(9).Weight = 2
                    X1.Selection.Borders(10).LineStyle = 1
                    X1.Selection.Borders(10).Weight = 2

                    X1.Selection.Borders(11).LineStyle = 1
                    X1.Selection.Borders(11).Weight = 2
                    X1.Selection.Borders(12).LineStyle = 1
                    X1.Selection.Borders(12).Weight = 2
                Catch ex As Exception

                End Try

                '**********************************************************************************************************************
                X1.Cells(19, 10).Select()

                X += 1

                ' Second pass: each month of the selected year is compared with the same month of
                ' last year, in columns J–Q only.
                For I1 = 1 To 12

                    ' Headings go on row 19 the first time round. Bold is applied across A–Q, but
                    ' only J–Q receive text.
                    If showPMS_ALL = True Then

                        X1.Cells(X, 10) = fw("相比去年")
                        X1.Cells(X, 11) = fw("服務")
                        X1.Cells(X, 12) = fw("販售")
                        X1.Cells(X, 13) = fw("銷退")
                        X1.Cells(X, 14) = fw("人數")
                        X1.Cells(X, 15) = fw("其他支出")
                        X1.Cells(X, 16) = fw("其他收入")
                        X1.Cells(X, 17) = fw("損益")

                        X1.Range("A" & X & ":" & GetExcelCol(Zy) & X).Font.Bold = True

                        X1.Cells(X, 10).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        X1.Cells(X, 11).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        X1.Cells(X, 12).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        X1.Cells(X, 13).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        X1.Cells(X, 14).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        X1.Cells(X, 15).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        X1.Cells(X, 16).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        X1.Cells(X, 17).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

                        X += 1

                        showPMS_ALL = False
                    End If

                    ' Both years' rows for the month are loaded, last year into tbtemp1 and the
                    ' selected year into tbtemp2.
                    mt.DefaultView.RowFilter = " YM='" & L1 & "/" & AddZero(I1, 2) & "'"
                    tbtemp1 = mt.DefaultView.ToTable
                    mt.DefaultView.RowFilter = ""

                    mt.DefaultView.RowFilter = " YM='" & T1 & "/" & AddZero(I1, 2) & "'"
                    tbtemp2 = mt.DefaultView.ToTable
                    mt.DefaultView.RowFilter = ""

                    ' A comparison row is written only when last year has data for the month.
                    ' Otherwise the row stays blank, but X still moves on.
                    If tbtemp1.Rows.Count > 0 Then

                        X1.Cells(X, 10) = AddZero(I1, 2) & "月"
                        X1.Cells(X, 10).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        '服務
                        If tbtemp1.Rows(0).Item("Sale") & "" = "" Or Convert.ToDecimal(tbtemp1.Rows(0).Item("Sale")) = 0 Or tbtemp2.Rows(0).Item("Sale") & "" = "" Or Convert.ToDecimal(tbtemp2.Rows(0).Item("Sale")) = 0 Then
                            X1.Cells(X, 11) = ""
                        Else
                            ' The ratio is rounded to two places before 1 is subtracted, so the
                            ' change comes out in whole percent. For example, 1500 / 1200 = 1.25,
                            ' and (1.25 − 1) × 100 gives 25. For 900 / 1200 = 0.75 the result is
                            ' −25.
                            s1 = (Math.Round(tbtemp2.Rows(0).Item("Sale") / tbtemp1.Rows(0).Item("Sale"), 2, MidpointRounding.AwayFromZero) - 1) * 100
                            If s1 < 0 Then
                                ' Text format "@" is set before writing, so "25%" is stored as the
                                ' text shown and is not turned into the number 0.25. ColorIndex 3
                                ' makes negative changes red.
                                X1.Cells(X, 11).NumberFormatLocal = "@"
                                X1.Cells(X, 11).Font.ColorIndex = 3
                            Else
                                X1.Cells(X, 11).NumberFormatLocal = "@"
                            End If
                            X1.Cells(X, 11) = s1 & "%"
                            X1.Cells(X, 11).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        End If

                        '販售
                        If tbtemp1.Rows(0).Item("Item") & "" = "" Or Convert.ToDecimal(tbtemp1.Rows(0).Item("Item")) = 0 Or tbtemp2.Rows(0).Item("Item") & "" = "" Or Convert.ToDecimal(tbtemp2.Rows(0).Item("Item")) = 0 Then
                            X1.Cells(X, 12) = ""
                        Else
                            ' Same rule for Item: the selected year over last year, rounded, minus
                            ' 1, times 100.
                            d1a = (Math.Round(tbtemp2.Rows(0).Item("Item") / tbtemp1.Rows(0).Item("Item"), 2, MidpointRounding.AwayFromZero) - 1) * 100
                            If d1a < 0 Then
                                X1.Cells(X, 12).NumberFormatLocal = "@"
                                X1.Cells(X, 12).Font.ColorIndex = 3
                            Else
                                X1.Cells(X, 12).NumberFormatLocal = "@"
                            End If
                            X1.Cells(X, 12) = d1a & "%"
                            X1.Cells(X, 12).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        End If

                        '銷退
                        If tbtemp1.Rows(0).Item("RItem") & "" = "" Or Convert.ToDecimal(tbtemp1.Rows(0).Item("RItem")) = 0 Or tbtemp2.Rows(0).Item("RItem") & "" = "" Or Convert.ToDecimal(tbtemp2.Rows(0).Item("RItem")) = 0 Then
                            X1.Cells(X, 13) = ""
                        Else
                            ' Same rule for RItem, written to column 13.
                            s1a = (Math.Round(tbtemp2.Rows(0).Item("RItem") / tbtemp1.Rows(0).Item("RItem"), 2, MidpointRounding.AwayFromZero) - 1) * 100
                            If s1a < 0 Then
                                X1.Cells(X, 13).NumberFormatLocal = "@"
                                X1.Cells(X, 13).Font.ColorIndex = 3
                            Else
                                X1.Cells(X, 13).NumberFormatLocal = "@"
                            End If
                            X1.Cells(X, 13) = s1a & "%"
                            X1.Cells(X, 13).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        End If

                        '人數
                        If tbtemp1.Rows(0).Item("Popn") & "" = "" Or Convert.ToDecimal(tbtemp1.Rows(0).Item("Popn")) = 0 Or tbtemp2.Rows(0).Item("Popn") & "" = "" Or Convert.ToDecimal(tbtemp2.Rows(0).Item("Popn")) = 0 Then
                            X1.Cells(X, 14) = ""
                        Else
                            ' Same rule for Popn, written to column 14.
                            ds1a = (Math.Round(tbtemp2.Rows(0).Item("Popn") / tbtemp1.Rows(0).Item("Popn"), 2, MidpointRounding.AwayFromZero) - 1) * 100
                            If ds1a < 0 Then
                                X1.Cells(X, 14).NumberFormatLocal = "@"
                                X1.Cells(X, 14).Font.ColorIndex = 3
                            Else
                                X1.Cells(X, 14).NumberFormatLocal = "@"
                            End If
                            X1.Cells(X, 14) = ds1a & "%"
                            X1.Cells(X, 14).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        End If

                        '其他支出
                        If tbtemp1.Rows(0).Item("Income") & "" = "" Or Convert.ToDecimal(tbtemp1.Rows(0).Item("Income")) = 0 Or tbtemp2.Rows(0).Item("Income") & "" = "" Or Convert.ToDecimal(tbtemp2.Rows(0).Item("Income")) = 0 Then
                            X1.Cells(X, 15) = ""
                        Else
                            c1a = (Math.Round(tbtemp2.Rows(0).Item("Income") / tbtemp1.Rows(0).Item("Income"), 2, MidpointRounding.AwayFromZero) - 1) * 100
                            If c1a < 0 Then
                                X1.Cells(X, 15).NumberFormatLocal = "@"
                                X1.Cells(X, 15).Font.ColorIndex = 3
                            Else
                                X1.Cells(X, 15).NumberFormatLocal = "@"
                            End If
                            X1.Cells(X, 15) = c1a & "%"
                            X1.Cells(X, 15).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        End If

                        '其他收入
                        If tbtemp1.Rows(0).Item("Disbursement") & "" = "" Or Convert.ToDecimal(tbtemp1.Rows(0).Item("Disbursement")) = 0 Or tbtemp2.Rows(0).Item("Disbursement") & "" = "" Or Convert.ToDecimal(tbtemp2.Rows(0).Item("Disbursement")) = 0 Then
                            X1.Cells(X, 16) = ""
                        Else
                            ' Same rule for the Disbursement field, written to column 16.
                            c9a = (Math.Round(tbtemp2.Rows(0).Item("Disbursement") / tbtemp1.Rows(0).Item("Disbursement"), 2, MidpointRounding.AwayFromZero) - 1) * 100
                            If c9a < 0 Then
                                X1.Cells(X, 16).NumberFormatLocal = "@"
                                X1.Cells(X, 16).Font.ColorIndex = 3
                            Else
                                X1.Cells(X, 16).NumberFormatLocal = "@"
                            End If
                            X1.Cells(X, 16) = c9a & "%"
                            X1.Cells(X, 16).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        End If

                        Dim dr1 As String = tbtemp1.Rows(0).Item("Sale") + tbtemp1.Rows(0).Item("Item") - tbtemp1.Rows(0).Item("Income") + tbtemp1.Rows(0).Item("Disbursement") - tbtemp1.Rows(0).Item("RItem")
                        Dim dr2 As String = tbtemp2.Rows(0).Item("Sale") + tbtemp2.Rows(0).Item("Item") - tbtemp2.Rows(0).Item("Income") + tbtemp2.Rows(0).Item("Disbursement") - tbtemp2.Rows(0).Item("RItem")
                        If dr1 = "" Or Convert.ToDecimal(dr1) = 0 Or dr2 = "" Or Convert.ToDecimal(dr2) = 0 Then
                            X1.Cells(X, 17) = ""
                        Else
                            ' The profit change uses the same rounding rule. The string operands
                            ' are converted back to numbers for the division.
                            s1b = (Math.Round(dr2 / dr1, 2, MidpointRounding.AwayFromZero) - 1) * 100
                            If s1b < 0 Then
                                X1.Cells(X, 17).NumberFormatLocal = "@"
                                X1.Cells(X, 17).Font.ColorIndex = 3
                            Else
                                X1.Cells(X, 17).NumberFormatLocal = "@"
                            End If
                            X1.Cells(X, 17) = s1b & "%"
                            X1.Cells(X, 17).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        End If

                    End If

                    ' The row advances for every month, so months 1–12 fill rows 20–31 and the
                    ' totals row lands on row 32.
                    X += 1
                Next

                ' The totals row is coloured from the totals read back on the first sheet. Each
                ' selected-year total is divided by the last-year total for the same column, so
                ' tt5 goes over ds1, tt6 over ds2, and so on up to tt03 over tt3. A negative
                ' change turns the cell red.
                If (Math.Round(tt5 / ds1, 2, MidpointRounding.AwayFromZero) - 1) * 100 < 0 Then
                    X1.Cells(X, 11).NumberFormatLocal = "@"
                    X1.Cells(X, 11).Font.ColorIndex = 3
                Else
                    X1.Cells(X, 11).NumberFormatLocal = "@"
                End If
                If (Math.Round(tt6 / ds2, 2, MidpointRounding.AwayFromZero) - 1) * 100 < 0 Then
                    X1.Cells(X, 12).NumberFormatLocal = "@"
                    X1.Cells(X, 12).Font.ColorIndex = 3
                Else
                    X1.Cells(X, 12).NumberFormatLocal = "@"
                End If
                If (Math.Round(tt7 / ds3, 2, MidpointRounding.AwayFromZero) - 1) * 100 < 0 Then
                    X1.Cells(X, 13).NumberFormatLocal = "@"
                    X1.Cells(X, 13).Font.ColorIndex = 3
                Else
                    X1.Cells(X, 13).NumberFormatLocal = "@"
                End If
                If (Math.Round(tt8 / ds4, 2, MidpointRounding.AwayFromZero) - 1) * 100 < 0 Then
                    X1.Cells(X, 14).NumberFormatLocal = "@"
                    X1.Cells(X, 14).Font.ColorIndex = 3
                Else
                    X1.Cells(X, 14).NumberFormatLocal = "@"
                End If
                If (Math.Round(tt01 / tt1, 2, MidpointRounding.AwayFromZero) - 1) * 100 < 0 Then
                    X1.Cells(X, 15).NumberFormatLocal = "@"
                    X1.Cells(X, 15).Font.ColorIndex = 3
                Else
                    X1.Cells(X, 15).NumberFormatLocal = "@"
                End If
                If (Math.Round(tt02 / tt2, 2, MidpointRounding.AwayFromZero) - 1) * 100 < 0 Then
                    X1.Cells(X, 16).NumberFormatLocal = "@"
                    X1.Cells(X, 16).Font.ColorIndex = 3
                Else
                    X1.Cells(X, 16).NumberFormatLocal = "@"
                End If

                If (Math.Round(tt03 / tt3, 2, MidpointRounding.AwayFromZero) - 1) * 100 < 0 Then
                    X1.Cells(X, 17).NumberFormatLocal = "@"
                    X1.Cells(X, 17).Font.ColorIndex = 3
                Else
                    X1.Cells(X, 17).NumberFormatLocal = "@"
                End If

                X1.Cells(X, 10) = fw("合計")
                ' Each cell gets pri_getpr100 applied to the selected-year total and then the
                ' matching last-year total, in the same pairing as the colour tests above.
                X1.Cells(X, 11) = pri_getpr100(tt5, ds1)
                X1.Cells(X, 12) = pri_getpr100(tt6, ds2)
                X1.Cells(X, 13) = pri_getpr100(tt7, ds3)
                X1.Cells(X, 14) = pri_getpr100(tt8, ds4)
                X1.Cells(X, 15) = pri_getpr100(tt01, tt1)
                X1.Cells(X, 16) = pri_getpr100(tt02, tt2)
                X1.Cells(X, 17) = pri_getpr100(tt03, tt3)

                X1.Cells(X, 10).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                X1.Cells(X, 11).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                X1.Cells(X, 12).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                X1.Cells(X, 13).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                X1.Cells(X, 14).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                X1.Cells(X, 15).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                X1.Cells(X, 16).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                X1.Cells(X, 17).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

                X += 1

                Try
                    ' Borders for the comparison block, from its heading row 19 down to the totals
                    ' row just written.
                    X1.Range("J19:Q" & X - 1).Select()
                    X1.Selection.Borders(7).LineStyle = 1
                    X1.Selection.Borders(7).Weight = 2
                    X1.Selection.Borders(8).LineStyle = 1
                    X1.Selection.Borders(8).Weight = 2
                    X1.Selection.Borders(9).LineStyle = 1
                    X1.Selection.Borders(9).Weight = 2
                    X1.Selection.Borders(10).LineStyle = 1
                    X1.Selection.Borders(10).Weight = 2

                    X1.Selection.Borders(11).LineStyle = 1
                    X1.Selection.Borders(11).Weight = 2
                    X1.Selection.Borders(12).LineStyle = 1
                    X1.Selection.Borders(12).Weight = 2
                Catch ex As Exception

                End Try

                ' Leaves the selection on A1 so the sheet opens at the top when it is shown.
                X1.Cells(1, 1).Select()


            Catch Ex As Exception
                ' Any failure while building the sheet is raised again with its description kept,
                ' so the outer Catch shows it. The Finally still shows X1 and releases it.
                Err.Description = Err.Description
                Err.Raise(1)
            Finally
                X1.Visible = True
                ' Releases the COM reference to X1 whether or not the sheet was finished.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
            End Try
            ' A finished report returns here, which skips the noData section. The outer Finally
            ' still runs.
            Exit Sub

noData:
            ' Reached only when the query returns no rows. Raising the error sends the no-data
            ' message to the outer Catch.
            Err.Description = "無符合資料 !!"
            Err.Raise(1)
        Catch Ex As Exception
            ' Every error raised above, including the no-data case, is shown to the user here.
            ShowMsg(Me, Ex, Err, "", True)
        Finally

            ' Drops the temporary table after every run, whether it succeeded or failed.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnSaleYearGroup"), 0, False, "")

            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            ' Frees the data tables and restores the buttons and progress bar that were changed at
            ' the start.
            mt.Dispose()
            tbtemp1.Dispose()
            GC.Collect()

        End Try

    End Sub
End Class
