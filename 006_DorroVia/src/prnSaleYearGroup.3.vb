' Builds a two-year, per-warehouse sales summary in Excel when Button4 is clicked: the selected
' year sits on the right of the sheet and the year before it on the left. The handler first checks
' and logs the date inputs. It then rebuilds a temporary SQL table, reads it into a DataTable and
' groups the rows by warehouse. Next it writes a title block, a share-of-total table for each year
' and a year-over-year growth table below them. Finally it drops the temporary table and restores
' the form controls, whether or not the report succeeded.
Imports System.Data.SqlClient
Imports EZTSlogic
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Drawing.Printing
Partial Public Class prnSaleYearGroup
    Inherits System.Windows.Forms.Form

#Region "按鈕"
    ''' <summary>
    ''' Runs the whole report on the UI thread. Button3 and Button4 are hidden for the duration, and
    ''' Application.DoEvents is called inside the row loop, so hiding them keeps the user from
    ''' starting a second run while the first one is still writing to Excel.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '檢查日期
        If Mask1.Text.Trim = "/" Then
            MsgBox_fw("請輸入日期區間", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        If Mask2.Text.Trim = "/" Then
            MsgBox_fw("請輸入日期區間", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Dim s As String
        ' The selected year is combined with the month/day from each mask, so a day that does not
        ' exist in that year, such as the 30th of the second month, is rejected here. In this
        ' method the range only appears in the log text and the report title; the select on the
        ' temporary table below filters by warehouse only.
        If IsDate(ComboYear1.SelectedValue + "/" + Mask1.Text) = False Then
            MsgBox_fw("日期格式不正確", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        If IsDate(ComboYear1.SelectedValue + "/" + Mask2.Text) = False Then
            MsgBox_fw("日期格式不正確", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        '記錄查詢參數
        s = ""
        ' Builds the search log as "label:value" pairs, each followed by "|".
        s += "年度:" & ComboYear1.Text & "|"
        s += "日期區間:" & Mask1.Text & "~" & Mask2.Text & "|"
        ' s always holds both pairs at this point, so this always strips the final "|" separator.
        If s.Trim <> "" Then
            s = s.Substring(0, s.Length - 1)
        End If
        ' Records the query in the search log, using the form caption with its "[FormName]" prefix
        ' removed as the report title.
        Call ReportSearch(Name, Me.Text.Replace("[" & Me.Name & "]", ""), s)

        ' Every name in a "Dim a, b, c As New" list gets its own new DataTable. dt1 holds all
        ' rows, while dt2 and dt3 hold copies filtered to one warehouse and one year.
        Dim dt1, dt2, dt3 As New DataTable, user5Q As String

        Dim intNo As Integer = 0, YM1, YM2 As String
        ' YM2 is the selected year and YM1 is the year before it. For a selected year Y, January 1
        ' of Y is moved back one year and formatted as four digits, giving Y−1. Rows are later
        ' matched by comparing the YM column as text against these strings.
        YM2 = ComboYear1.SelectedValue
        YM1 = Format(DateAdd("yyyy", -1, CDate(YM2 & "/01/01")), "yyyy")

        Try
            Button3.Visible = False
            Button4.Visible = False
            ProgressBar2.Visible = True
            ProgressBar2.Value = 0
            ' cPrnNum is set from FormatData; user5Q becomes the second title line, made of the
            ' report name, the year and the entered month/day range.
            cPrnNum = FormatData()
            user5Q = fw("《 營 業  總 表 》") & ComboYear1.SelectedValue + "年" + Mask1.Text + "~" + Mask2.Text

            '刪除資料表
            Call Exec_Sql(AdoConn1, "Drop table " & MLogin.Ft_TableTemp("prnSaleYearGroup"), 0, False, "")

            ' The table is dropped first so that CreateTempP2 starts with no table of that name.
            ' The select below reads that same table, so it must exist and be filled once this
            ' call returns. It is dropped again in the outer Finally.
            CreateTempP2(AdoConn1)

            Dim Paper1 As String
            ' The first title line is the store name, or a prompt to enter the company name in
            ' settings when none is configured.
            Paper1 = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
            Dim chk2 As String = ""
            '僅計算指定庫別的收入/支出/損益資料
            If PuC109 = "A" Then
                ' The warehouse filter is applied only when PuC109 is "A" and PuWarehouseNoLock is
                ' False; in every other case every warehouse's rows are read.
                If Not PuWarehouseNoLock Then
                    chk2 = String.Format(" and WhID={0}", SqlInsert(PuWarehouse, False))
                Else
                    chk2 = ""
                End If
            Else
                chk2 = ""
            End If
            ' "where 1=1" lets chk2 be appended as either an empty string or " and WhID=...". Rows
            ' come back ordered by YM.
            s = " select * from " & MLogin.Ft_TableTemp("prnSaleYearGroup")
            s += " where 1=1 " & chk2
            s += " order by YM"

            AdoConn1.objCmd.CommandText = s
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt1)

            ' Without rows, control jumps to the Else branch, which raises the "no matching data"
            ' error that the outer Catch shows.
            If dt1.Rows.Count > 0 Then
                ' Each group is one warehouse, keyed by WhID. Both loops below walk these groups
                ' in the same order, so every warehouse gets one line in the share table and one
                ' line in the growth table.
                Dim qy = dt1.AsEnumerable().GroupBy(Function(x) x("WhID"))

                ' Only the first loop advances ProgressBar2, by one per warehouse, so its value
                ' ends at qy.Count and never reaches the maximum of qy.Count + 1.
                ProgressBar2.Maximum = qy.Count + 1
                ProgressBar2.Value = 0
                Try
                    '開啟 excel
                    PubOpenExcelApplication(X1)

                    ' Opens book3.xlsx from the Excel folder under the application path as the
                    ' base workbook, and keeps Excel hidden while the cells are written.
                    PubOpenExcel(X1, Apppath & "\Excel\book3.xlsx", False, "")
                    Call ExcelCLS()
                    X1.Visible = False
                    Dim btr As Integer
                    Dim iRadio As Integer
                    btr = 1
                    iRadio = 1
                    ' The sheet uses 31 columns, A to AE. Columns 1–15 hold the previous year,
                    ' column 16 (P) is a narrow blank gap, and columns 17–31 hold the selected
                    ' year.
                    Dim iMaxCol As Integer = 31
                    Dim bol1 As Boolean = True
                    Dim bol2 As Boolean = True
                    Dim myCol As String = GetExcelCol(iMaxCol)

                    '刪除多餘的排
                    X1.Columns.Delete()

                    '設定字型大小
                    X1.Cells.Font.Size = 10
                    '設定欄寬
                    X1.Columns("P:P").ColumnWidth = 2
                    ' The amount columns of both years get a thousands-separated format: negatives
                    ' are red and in parentheses, and zero is shown blank. NumberFormatLocal takes
                    ' the format in the local language, which is why the colour is written as a
                    ' localized word. Any failure here is swallowed, so the report still prints
                    ' unformatted.
                    Try
                        '設定數字欄格式
                        X1.Columns("B:B").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("D:D").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("F:F").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("H:H").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("J:J").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("L:L").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("N:N").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("R:R").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("T:T").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("V:V").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("X:X").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("Z:Z").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("AB:AB").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "
                        X1.Columns("AD:AD").NumberFormatLocal = "_-* #,##0_-;* [紅色](#,##0);_-* "" ""??_-;_-@_- "

                    Catch ex As Exception

                    End Try


                    ' ProgressBar1 is given a range here, but nothing in this method advances it.
                    ProgressBar1.Maximum = qy.Count
                    ProgressBar1.Value = 0
                    '----------------------excel資料填入----------------------
                    Dim ckp1, ckp2, ckp3, ckp4, ckp5, ckp6, ckp7, ckp8, ckp9, ckp10, ckp11 As Decimal
                    Dim wktext As String
                    Dim YearText As String
                    ' ckp1–ckp6 are the previous year's totals over all warehouses, one for each
                    ' of Sale, Item, RItem, Popn, Income and Disbursement. Convert.ToDecimal
                    ' throws on a DBNull field, which sends control to the Catch below.
                    ckp1 = (From row In dt1 Where CStr(row("YM")) = YM1).Sum(Function(x) Convert.ToDecimal(x("Sale")))
                    ckp2 = (From row In dt1 Where CStr(row("YM")) = YM1).Sum(Function(x) Convert.ToDecimal(x("Item")))
                    ckp3 = (From row In dt1 Where CStr(row("YM")) = YM1).Sum(Function(x) Convert.ToDecimal(x("RItem")))
                    ckp4 = (From row In dt1 Where CStr(row("YM")) = YM1).Sum(Function(x) Convert.ToDecimal(x("Popn")))
                    ckp5 = (From row In dt1 Where CStr(row("YM")) = YM1).Sum(Function(x) Convert.ToDecimal(x("Income")))
                    ckp6 = (From row In dt1 Where CStr(row("YM")) = YM1).Sum(Function(x) Convert.ToDecimal(x("Disbursement")))
                    ' Profit = Sale + Item − Income + Disbursement − RItem. For example, Sale
                    ' 1000, Item 200, Income 30, Disbursement 80 and RItem 50 give 1000 + 200 − 30
                    ' + 80 − 50 = 1200. The headers put Income in column 10 (other expenditure)
                    ' and Disbursement in column 12 (other income), which matches the signs used
                    ' here.
                    ckp7 = ckp1 + ckp2 - ckp5 + ckp6 - ckp3

                    ' ckp8–ckp13 are the same six totals for the selected year, and ckp14 is the
                    ' selected year's profit. All of these are denominators for the share columns
                    ' and numerators for the totals in the growth table.
                    ckp8 = (From row In dt1 Where CStr(row("YM")) = YM2).Sum(Function(x) Convert.ToDecimal(x("Sale")))
                    ckp9 = (From row In dt1 Where CStr(row("YM")) = YM2).Sum(Function(x) Convert.ToDecimal(x("Item")))
                    ckp10 = (From row In dt1 Where CStr(row("YM")) = YM2).Sum(Function(x) Convert.ToDecimal(x("RItem")))
                    ckp11 = (From row In dt1 Where CStr(row("YM")) = YM2).Sum(Function(x) Convert.ToDecimal(x("Popn")))
                    Dim ckp12, ckp13, ckp14 As Decimal
                    ckp12 = (From row In dt1 Where CStr(row("YM")) = YM2).Sum(Function(x) Convert.ToDecimal(x("Income")))
                    ckp13 = (From row In dt1 Where CStr(row("YM")) = YM2).Sum(Function(x) Convert.ToDecimal(x("Disbursement")))
                    ckp14 = ckp8 + ckp9 - ckp12 + ckp13 - ckp10
                    ' First pass: writes one row per warehouse showing each amount and its
                    ' percentage share of that year's total, with the previous year on the left
                    ' and the selected year on the right.
                    For Each item1 In qy
                        If bol1 Then
                            ' bol1 makes the title block and column header print only once, before
                            ' the first warehouse. The three title lines fill rows 1–3, so the
                            ' header lands on row 4 and data starts on row 5.
                            Call Dsp_cell(X1, 1, iRadio, iMaxCol, iRadio, Paper1, "", 0, "", 12, False, True, 0, False, "", False, -4108)
                            iRadio += 1
                            Call Dsp_cell(X1, 1, iRadio, iMaxCol, iRadio, user5Q, "", 0, "", 12, False, True, 0, False, "", False, -4108)
                            iRadio += 1
                            wktext = fw("列印日期：") & Cdays()
                            Call Dsp_cell(X1, 1, iRadio, iMaxCol, iRadio, wktext, "", 0, "", 12, False, True, 0, False, "", False, -4108)
                            ' The print-date line is left-aligned, unlike the two title lines
                            ' above it.
                            X1.Cells(iRadio, 1).HorizontalAlignment = Excel.Constants.xlLeft
                            iRadio += 1

                            ' The first header cell of each block carries the year, because column
                            ' 1 and column 17 later hold the warehouse name. Each amount column is
                            ' followed by its "share" column.
                            X1.Cells(iRadio, 1) = YM1 & fw("年")
                            X1.Cells(iRadio, 2) = fw("服務")
                            X1.Cells(iRadio, 3) = "佔比"
                            X1.Cells(iRadio, 4) = fw("販售")
                            X1.Cells(iRadio, 5) = "佔比"
                            X1.Cells(iRadio, 6) = fw("銷退")
                            X1.Cells(iRadio, 7) = "佔比"
                            X1.Cells(iRadio, 8) = fw("人數")
                            X1.Cells(iRadio, 9) = "佔比"
                            X1.Cells(iRadio, 10) = fw("其他支出")
                            X1.Cells(iRadio, 11) = "佔比"
                            X1.Cells(iRadio, 12) = fw("其他收入")
                            X1.Cells(iRadio, 13) = "佔比"
                            X1.Cells(iRadio, 14) = fw("損益")
                            X1.Cells(iRadio, 15) = "佔比"
                            ' Column 16 stays empty as the gap between the two year blocks.
                            X1.Cells(iRadio, 16) = ""
                            X1.Cells(iRadio, 17) = YM2 & fw("年")
                            X1.Cells(iRadio, 18) = fw("服務")
                            X1.Cells(iRadio, 19) = "佔比"
                            X1.Cells(iRadio, 20) = fw("販售")
                            X1.Cells(iRadio, 21) = "佔比"
                            X1.Cells(iRadio, 22) = fw("銷退")
                            X1.Cells(iRadio, 23) = "佔比"
                            X1.Cells(iRadio, 24) = fw("人數")
                            X1.Cells(iRadio, 25) = "佔比"
                            X1.Cells(iRadio, 26) = fw("其他支出")
                            X1.Cells(iRadio, 27) = "佔比"
                            X1.Cells(iRadio, 28) = fw("其他收入")
                            X1.Cells(iRadio, 29) = "佔比"
                            X1.Cells(iRadio, 30) = fw("損益")
                            X1.Cells(iRadio, 31) = "佔比"

                            ' Bolds and centres the header across A to AE, then puts column A back
                            ' to left alignment so that it lines up with the warehouse names.
                            X1.Range("A" & iRadio & ":" & GetExcelCol(iMaxCol) & iRadio).Font.Bold = True
                            X1.Range("A" & iRadio & ":" & GetExcelCol(iMaxCol) & iRadio).HorizontalAlignment = Excel.Constants.xlCenter

                            X1.Range("A" & iRadio & ":A" & iRadio).HorizontalAlignment = Excel.Constants.xlLeft
                            iRadio += 1
                            btr += 1
                            bol1 = False
                        End If
                        ' Copies this warehouse's row for the previous year into dt2, then clears
                        ' the filter so that later LINQ sums and filters see all of dt1. WhID is
                        ' quoted as text in the filter expression. Only Rows(0) is read, so any
                        ' further rows for the same year and warehouse are not shown.
                        dt1.DefaultView.RowFilter = " YM='" & YM1 & "' and WhID='" & item1.Key.ToString().Trim & "' "
                        dt2 = dt1.DefaultView.ToTable()
                        dt1.DefaultView.RowFilter = ""
                        Dim ckd1 As Decimal
                        ' A warehouse with no previous-year row leaves the left block blank, but
                        ' the right block is still filled, so a warehouse present in only one year
                        ' still gets a line.
                        If dt2.Rows.Count > 0 Then
                            X1.Cells(iRadio, 1) = dt2.Rows(0)("WhName") & ""
                            X1.Cells(iRadio, 2) = dt2.Rows(0)("Sale") & ""
                            ' The share is left blank when the year's total is zero or the field
                            ' is empty or zero. This keeps the division below from ever dividing
                            ' by zero.
                            If ckp1 = 0 Or (dt2.Rows(0)("Sale") & "") = "" Or Convert.ToDecimal(dt2.Rows(0)("Sale")) = 0 Then
                                X1.Cells(iRadio, 3) = ""
                            Else
                                ' Share = value ÷ year total × 100, rounded to 2 decimals with
                                ' halves away from zero. For example, 250 of 1000 gives "25%" and
                                ' 1 of 3 gives "33.33%". The cell receives text, because "%" is
                                ' appended.
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("Sale") & "") / Convert.ToDecimal(ckp1) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 3) = ckd1.ToString() & "%"
                            End If
                            X1.Cells(iRadio, 4) = dt2.Rows(0)("Item") & ""
                            If ckp2 = 0 Or (dt2.Rows(0)("Item") & "") = "" Or Convert.ToDecimal(dt2.Rows(0)("Item")) = 0 Then
                                X1.Cells(iRadio, 5) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("Item") & "") / Convert.ToDecimal(ckp2) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 5) = ckd1.ToString() & "%"
                            End If
                            X1.Cells(iRadio, 6) = dt2.Rows(0)("RItem") & ""
                            If ckp3 = 0 Or (dt2.Rows(0)("RItem") & "") = "" Or Convert.ToDecimal(dt2.Rows(0)("RItem")) = 0 Then
                                X1.Cells(iRadio, 7) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("RItem") & "") / Convert.ToDecimal(ckp3) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 7) = ckd1.ToString() & "%"
                            End If
                            X1.Cells(iRadio, 8) = dt2.Rows(0)("Popn") & ""
                            If ckp4 = 0 Or (dt2.Rows(0)("Popn") & "") = "" Or Convert.ToDecimal(dt2.Rows(0)("Popn")) = 0 Then
                                X1.Cells(iRadio, 9) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("Popn") & "") / Convert.ToDecimal(ckp4) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 9) = ckd1.ToString() & "%"
                            End If
                            X1.Cells(iRadio, 10) = dt2.Rows(0)("Income") & ""
                            If ckp5 = 0 Or (dt2.Rows(0)("Income") & "") = "" Or Convert.ToDecimal(dt2.Rows(0)("Income")) = 0 Then
                                X1.Cells(iRadio, 11) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("Income") & "") / Convert.ToDecimal(ckp5) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 11) = ckd1.ToString() & "%"
                            End If
                            X1.Cells(iRadio, 12) = dt2.Rows(0)("Disbursement") & ""
                            If ckp6 = 0 Or (dt2.Rows(0)("Disbursement") & "") = "" Or Convert.ToDecimal(dt2.Rows(0)("Disbursement")) = 0 Then
                                X1.Cells(iRadio, 13) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("Disbursement") & "") / Convert.ToDecimal(ckp6) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 13) = ckd1.ToString() & "%"
                            End If
                            ' Row profit uses the same formula as ckp7 and is computed by
                            ' late-bound arithmetic on the DataRow field objects.
                            X1.Cells(iRadio, 14) = dt2.Rows(0)("Sale") + dt2.Rows(0)("Item") - dt2.Rows(0)("Income") + dt2.Rows(0)("Disbursement") - dt2.Rows(0)("RItem")
                            ' Only the year's total profit is checked here, so a warehouse whose
                            ' own profit is zero still gets a "0%" share.
                            If ckp7 = 0 Then
                                X1.Cells(iRadio, 15) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("Sale") + dt2.Rows(0)("Item") - dt2.Rows(0)("Income") + dt2.Rows(0)("Disbursement") - dt2.Rows(0)("RItem")) / Convert.ToDecimal(ckp7) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 15) = ckd1.ToString() & "%"
                            End If

                        Else
                            X1.Cells(iRadio, 1) = ""
                        End If
                        ' dt2 is cleared before it is replaced by the next filtered copy.
                        dt2.Clear()

                        ' The same lookup for the selected year fills columns 17–31, using
                        ' ckp8–ckp14 as the denominators.
                        dt1.DefaultView.RowFilter = " YM='" & YM2 & "' and WhID='" & item1.Key.ToString().Trim & "' "
                        dt2 = dt1.DefaultView.ToTable()
                        dt1.DefaultView.RowFilter = ""

                        If dt2.Rows.Count > 0 Then

                            X1.Cells(iRadio, 17) = dt2.Rows(0)("WhName") & ""
                            X1.Cells(iRadio, 18) = dt2.Rows(0)("Sale") & ""
                            ' The same blank-on-zero rule as the left block applies here, checked
                            ' against the selected year's totals.
                            If ckp8 = 0 Or (dt2.Rows(0)("Sale") & "") = "" Or Convert.ToDecimal(dt2.Rows(0)("Sale")) = 0 Then
                                X1.Cells(iRadio, 19) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("Sale") & "") / Convert.ToDecimal(ckp8) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 19) = ckd1.ToString() & "%"
                            End If
                            X1.Cells(iRadio, 20) = dt2.Rows(0)("Item") & ""
                            If ckp9 = 0 Or (dt2.Rows(0)("Item") & "") = "" Or Convert.ToDecimal(dt2.Rows(0)("Item")) = 0 Then
                                X1.Cells(iRadio, 21) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("Item") & "") / Convert.ToDecimal(ckp9) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 21) = ckd1.ToString() & "%"
                            End If
                            X1.Cells(iRadio, 22) = dt2.Rows(0)("RItem") & ""
                            If ckp10 = 0 Or (dt2.Rows(0)("RItem") & "") = "" Or Convert.ToDecimal(dt2.Rows(0)("RItem")) = 0 Then
                                X1.Cells(iRadio, 23) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("RItem") & "") / Convert.ToDecimal(ckp10) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 23) = ckd1.ToString() & "%"
                            End If
                            X1.Cells(iRadio, 24) = dt2.Rows(0)("Popn") & ""
                            If ckp11 = 0 Or (dt2.Rows(0)("Popn") & "") = "" Or Convert.ToDecimal(dt2.Rows(0)("Popn")) = 0 Then
                                X1.Cells(iRadio, 25) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("Popn") & "") / Convert.ToDecimal(ckp11) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 25) = ckd1.ToString() & "%"
                            End If
                            X1.Cells(iRadio, 26) = dt2.Rows(0)("Income") & ""
                            If ckp12 = 0 Or (dt2.Rows(0)("Income") & "") = "" Or Convert.ToDecimal(dt2.Rows(0)("Income")) = 0 Then
                                X1.Cells(iRadio, 27) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("Income") & "") / Convert.ToDecimal(ckp12) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 27) = ckd1.ToString() & "%"
                            End If
                            X1.Cells(iRadio, 28) = dt2.Rows(0)("Disbursement") & ""
                            If ckp13 = 0 Or (dt2.Rows(0)("Disbursement") & "") = "" Or Convert.ToDecimal(dt2.Rows(0)("Disbursement")) = 0 Then
                                X1.Cells(iRadio, 29) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("Disbursement") & "") / Convert.ToDecimal(ckp13) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 29) = ckd1.ToString() & "%"
                            End If
                            ' Selected-year profit for this warehouse, on the same formula as
                            ' ckp14.
                            X1.Cells(iRadio, 30) = dt2.Rows(0)("Sale") + dt2.Rows(0)("Item") - dt2.Rows(0)("Income") + dt2.Rows(0)("Disbursement") - dt2.Rows(0)("RItem")

                            If ckp14 = 0 Then
                                X1.Cells(iRadio, 31) = ""
                            Else
                                ckd1 = Round(Convert.ToDecimal(dt2.Rows(0)("Sale") + dt2.Rows(0)("Item") - dt2.Rows(0)("Income") + dt2.Rows(0)("Disbursement") - dt2.Rows(0)("RItem")) / Convert.ToDecimal(ckp14) * 100, 2, MidpointRounding.AwayFromZero)
                                X1.Cells(iRadio, 31) = ckd1.ToString() & "%"
                            End If
                        Else
                            ' A warehouse with no selected-year row leaves the right block blank.
                            X1.Cells(iRadio, 17) = ""
                        End If
                        dt2.Clear()

                        ' Centres the whole row, then left-aligns the two warehouse-name cells.
                        X1.Range("A" & iRadio & ":" & GetExcelCol(iMaxCol) & iRadio).HorizontalAlignment = Excel.Constants.xlCenter
                        X1.Cells(iRadio, 1).HorizontalAlignment = Excel.Constants.xlLeft
                        X1.Cells(iRadio, 17).HorizontalAlignment = Excel.Constants.xlLeft
                        iRadio += 1
                        ProgressBar2.Value = ProgressBar2.Value + 1
                        ' Lets the form repaint every second warehouse so that the progress bar
                        ' moves during long runs.
                        If ProgressBar2.Value Mod 2 = 0 Then
                            Application.DoEvents()
                        End If
                        ' intNo ends as the number of warehouses. It sizes the growth arrays and
                        ' places the growth table's border.
                        intNo = intNo + 1
                    Next
                    ' The totals row repeats the year totals and profits under each amount column;
                    ' its share columns are left empty.
                    X1.Cells(iRadio, 1) = fw("合計")

                    X1.Cells(iRadio, 2) = ckp1
                    X1.Cells(iRadio, 4) = ckp2
                    X1.Cells(iRadio, 6) = ckp3
                    X1.Cells(iRadio, 8) = ckp4
                    X1.Cells(iRadio, 10) = ckp5
                    X1.Cells(iRadio, 12) = ckp6
                    X1.Cells(iRadio, 14) = ckp7

                    X1.Cells(iRadio, 17) = fw("合計")
                    X1.Cells(iRadio, 18) = ckp8
                    X1.Cells(iRadio, 20) = ckp9
                    X1.Cells(iRadio, 22) = ckp10
                    X1.Cells(iRadio, 24) = ckp11
                    X1.Cells(iRadio, 26) = ckp12
                    X1.Cells(iRadio, 28) = ckp13
                    X1.Cells(iRadio, 30) = ckp14

                    X1.Range("A" & iRadio & ":" & GetExcelCol(iMaxCol) & iRadio).HorizontalAlignment = Excel.Constants.xlCenter
                    iRadio += 1

                    ' Borders from the header row (row 4) to the totals row, drawn for each year
                    ' block separately so that column P stays without lines. Border indexes 7–12
                    ' are the four outer edges plus the inside vertical and inside horizontal
                    ' lines; each is given a continuous thin line.
                    Try
                        X1.Range("A" & 4 & ":O" & iRadio - 1).Select()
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
                        X1.Range("Q" & 4 & ":AE" & iRadio - 1).Select()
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

                    ' Leaves one empty row after the totals. With 3 warehouses, data fills rows
                    ' 5–7, totals sit on row 8, row 9 stays empty and the growth header lands on
                    ' row 10, which is 7 + intNo.
                    iRadio += 1
                    ' The arrays have intNo + 1 slots and are indexed by ckk, which grows only for
                    ' warehouses that have rows in both years, so ckk never passes intNo.
                    Dim cNCJ(intNo) As Double
                    Dim cNBB(intNo) As Double
                    Dim cNUQ(intNo) As Double
                    Dim cNBC(intNo) As Double
                    Dim cNSG(intNo) As Double
                    Dim cNDB(intNo) As Double
                    Dim cNNK(intNo) As Double

                    ' The variables ending in 1, together with dc1, hold the all-warehouse growth
                    ' figures printed on the growth totals row. They stay 0 unless at least one
                    ' warehouse reaches the matching calculation.
                    Dim cNCJ1, cNBB1, cNUQ1, cNBC1, cNSG1, cNDB1, dc1 As Double
                    Dim ckk As Integer = 0
                    bol2 = True
                    ' Second pass: under the right block, writes each warehouse's growth from the
                    ' previous year to the selected year for the seven measures, in columns 17–24.
                    For Each item1 In qy
                        If bol2 Then
                            ' The header row is written once, before the first warehouse, and
                            ' bolded across A to AE.
                            X1.Cells(iRadio, 17) = fw("相比去年")
                            X1.Cells(iRadio, 18) = fw("服務")
                            X1.Cells(iRadio, 19) = fw("販售")
                            X1.Cells(iRadio, 20) = fw("銷退")
                            X1.Cells(iRadio, 21) = fw("人數")
                            X1.Cells(iRadio, 22) = fw("其他支出")
                            X1.Cells(iRadio, 23) = fw("其他收入")
                            X1.Cells(iRadio, 24) = fw("損益")

                            X1.Range("A" & iRadio & ":" & GetExcelCol(iMaxCol) & iRadio).Font.Bold = True
                            iRadio += 1
                            bol2 = False
                        End If
                        ' Takes this warehouse's previous-year row into dt2 and its selected-year
                        ' row into dt3, clearing the filter after each so that dt1 is left
                        ' unfiltered.
                        dt1.DefaultView.RowFilter = " YM='" & YM1 & "' and WhID='" & item1.Key.ToString().Trim & "' "
                        dt2 = dt1.DefaultView.ToTable()
                        dt1.DefaultView.RowFilter = ""
                        dt1.DefaultView.RowFilter = " YM='" & YM2 & "' and WhID='" & item1.Key.ToString().Trim & "' "
                        dt3 = dt1.DefaultView.ToTable()
                        dt1.DefaultView.RowFilter = ""
                        ' A growth figure needs rows in both years. Otherwise the line stays
                        ' blank, but it still takes a row, because iRadio advances below.
                        If dt2.Rows.Count > 0 And dt3.Rows.Count > 0 Then
                            X1.Cells(iRadio, 17) = dt2.Rows(0)("WhName") & ""
                            ' Growth is left blank when the selected year's total is zero, or when
                            ' either year's value is empty or zero. The zero check on the
                            ' previous-year value guards the division.
                            If ckp8 = 0 Or dt2.Rows(0)("Sale") & "" = "" Or Convert.ToDecimal(dt2.Rows(0)("Sale")) = 0 Or
                                dt3.Rows(0)("Sale") & "" = "" Or Convert.ToDecimal(dt3.Rows(0)("Sale")) = 0 Then
                                X1.Cells(iRadio, 18) = ""
                            Else
                                wktext = dt2.Rows(0)("Sale") & ""
                                YearText = dt3.Rows(0)("Sale") & ""
                                ' Growth = (selected ÷ previous, rounded to 2 decimals, − 1) ×
                                ' 100. Rounding before subtracting limits it to whole percents.
                                ' For example, 800 then 1000 gives ratio 1.25, shown as 25%; 1000
                                ' then 900 gives 0.9, shown as −10%.
                                cNCJ(ckk) = CDbl(Round(CDbl(YearText) / CDbl(wktext), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                ' The all-warehouse growth uses the year totals, ckp8 over ckp1,
                                ' and has the same value on every pass. It is set only inside this
                                ' branch, so it stays 0 if no warehouse qualifies.
                                cNCJ1 = CDec(Round(CDec(ckp8) / CDec(ckp1), 2, MidpointRounding.AwayFromZero) - 1) * 100

                                ' Negative growth gets font colour index 3 (red). Both branches
                                ' set the text format "@" before the value is written, so the "%"
                                ' string stays as typed instead of being read as a number.
                                If cNCJ(ckk) < 0 Then
                                    X1.Cells(iRadio, 18).NumberFormatLocal = "@"
                                    X1.Cells(iRadio, 18).Font.ColorIndex = 3
                                Else
                                    X1.Cells(iRadio, 18).NumberFormatLocal = "@"
                                End If

                                X1.Cells(iRadio, 18) = Convert.ToString(cNCJ(ckk)) & "%"
                                X1.Cells(iRadio, 18).HorizontalAlignment = Excel.Constants.xlCenter
                            End If

                            ' Item growth, following the same rules as Sale; the all-warehouse
                            ' figure is ckp9 over ckp2.
                            If ckp9 = 0 Or dt2.Rows(0)("Item") & "" = "" Or Convert.ToDecimal(dt2.Rows(0)("Item")) = 0 Or
                                dt3.Rows(0)("Item") & "" = "" Or Convert.ToDecimal(dt3.Rows(0)("Item")) = 0 Then
                                X1.Cells(iRadio, 19) = ""

                            Else


                                wktext = dt2.Rows(0)("Item") & ""
                                YearText = dt3.Rows(0)("Item") & ""
                                cNBB(ckk) = CDbl(Round(CDbl(YearText) / CDbl(wktext), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                cNBB1 = CDec(Round(CDec(ckp9) / CDec(ckp2), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                If cNBB(ckk) < 0 Then
                                    X1.Cells(iRadio, 19).NumberFormatLocal = "@"
                                    X1.Cells(iRadio, 19).Font.ColorIndex = 3
                                Else
                                    X1.Cells(iRadio, 19).NumberFormatLocal = "@"
                                End If
                                X1.Cells(iRadio, 19) = Convert.ToString(cNBB(ckk)) & "%"
                                X1.Cells(iRadio, 19).HorizontalAlignment = Excel.Constants.xlCenter
                            End If


                            If ckp10 = 0 Or dt2.Rows(0)("RItem") & "" = "" Or Convert.ToDecimal(dt2.Rows(0)("RItem")) = 0 Or
                                dt3.Rows(0)("RItem") & "" = "" Or Convert.ToDecimal(dt3.Rows(0)("RItem")) = 0 Then
                                X1.Cells(iRadio, 20) = ""

                            Else
                                wktext = dt2.Rows(0)("RItem") & ""
                                YearText = dt3.Rows(0)("RItem") & ""
                                cNUQ(ckk) = CDbl(Round(CDbl(YearText) / CDbl(wktext), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                cNUQ1 = CDec(Round(CDec(ckp10) / CDec(ckp3), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                If cNUQ(ckk) < 0 Then
                                    X1.Cells(iRadio, 20).NumberFormatLocal = "@"
                                    X1.Cells(iRadio, 20).Font.ColorIndex = 3
                                Else
                                    X1.Cells(iRadio, 20).NumberFormatLocal = "@"
                                End If
                                X1.Cells(iRadio, 20) = Convert.ToString(cNUQ(ckk)) & "%"
                                X1.Cells(iRadio, 20).HorizontalAlignment = Excel.Constants.xlCenter
                            End If

                            If ckp11 = 0 Or dt2.Rows(0)("Popn") & "" = "" Or Convert.ToDecimal(dt2.Rows(0)("Popn")) = 0 Or
                                dt3.Rows(0)("Popn") & "" = "" Or Convert.ToDecimal(dt3.Rows(0)("Popn")) = 0 Then
                                X1.Cells(iRadio, 21) = ""

                            Else
                                wktext = dt2.Rows(0)("Popn") & ""
                                YearText = dt3.Rows(0)("Popn") & ""
                                cNBC(ckk) = CDbl(Round(CDbl(YearText) / CDbl(wktext), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                cNBC1 = CDec(Round(CDec(ckp11) / CDec(ckp4), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                If cNBC(ckk) < 0 Then
                                    X1.Cells(iRadio, 21).NumberFormatLocal = "@"
                                    X1.Cells(iRadio, 21).Font.ColorIndex = 3
                                Else
                                    X1.Cells(iRadio, 21).NumberFormatLocal = "@"
                                End If
                                X1.Cells(iRadio, 21) = Convert.ToString(cNBC(ckk)) & "%"
                                X1.Cells(iRadio, 21).HorizontalAlignment = Excel.Constants.xlCenter
                            End If

                            If ckp12 = 0 Or dt2.Rows(0)("Income") & "" = "" Or Convert.ToDecimal(dt2.Rows(0)("Income")) = 0 Or
                                dt3.Rows(0)("Income") & "" = "" Or Convert.ToDecimal(dt3.Rows(0)("Income")) = 0 Then
                                X1.Cells(iRadio, 22) = ""
                            Else
                                wktext = dt2.Rows(0)("Income") & ""
                                YearText = dt3.Rows(0)("Income") & ""
                                cNSG(ckk) = CDbl(Round(CDbl(YearText) / CDbl(wktext), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                cNSG1 = CDec(Round(CDec(ckp12) / CDec(ckp5), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                If cNSG(ckk) < 0 Then
                                    X1.Cells(iRadio, 22).NumberFormatLocal = "@"
                                    X1.Cells(iRadio, 22).Font.ColorIndex = 3
                                Else
                                    X1.Cells(iRadio, 22).NumberFormatLocal = "@"
                                End If
                                X1.Cells(iRadio, 22) = Convert.ToString(cNSG(ckk)) & "%"
                                X1.Cells(iRadio, 22).HorizontalAlignment = Excel.Constants.xlCenter
                            End If

                            If ckp13 = 0 Or dt2.Rows(0)("Disbursement") & "" = "" Or Convert.ToDecimal(dt2.Rows(0)("Disbursement")) = 0 Or
                                dt3.Rows(0)("Disbursement") & "" = "" Or Convert.ToDecimal(dt3.Rows(0)("Disbursement")) = 0 Then
                                X1.Cells(iRadio, 23) = ""
                            Else
                                wktext = dt2.Rows(0)("Disbursement") & ""
                                YearText = dt3.Rows(0)("Disbursement") & ""
                                cNDB(ckk) = CDbl(Round(CDbl(YearText) / CDbl(wktext), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                cNDB1 = CDec(Round(CDec(ckp13) / CDec(ckp6), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                If cNDB(ckk) < 0 Then
                                    X1.Cells(iRadio, 23).NumberFormatLocal = "@"
                                    X1.Cells(iRadio, 23).Font.ColorIndex = 3
                                Else
                                    X1.Cells(iRadio, 23).NumberFormatLocal = "@"
                                End If
                                X1.Cells(iRadio, 23) = Convert.ToString(cNDB(ckk)) & "%"
                                X1.Cells(iRadio, 23).HorizontalAlignment = Excel.Constants.xlCenter
                            End If
                            ' Profit for each year, kept as text. The & operator binds more
                            ' loosely than + and −, so the arithmetic runs first and the result is
                            ' then turned into a string.
                            Dim cnk As String = dt2.Rows(0)("Sale") + dt2.Rows(0)("Item") - dt2.Rows(0)("Income") + dt2.Rows(0)("Disbursement") - dt2.Rows(0)("RItem") & ""
                            Dim cnk1 As String = dt3.Rows(0)("Sale") + dt3.Rows(0)("Item") - dt3.Rows(0)("Income") + dt3.Rows(0)("Disbursement") - dt3.Rows(0)("RItem") & ""
                            ' Profit growth follows the same rules. A profit that changes sign
                            ' between the years gives a negative ratio: for example, −100 then 50
                            ' gives a ratio of −0.5 and is shown as −150%.
                            If ckp14 = 0 Or cnk = "" Or Convert.ToDecimal(cnk) = 0 Or cnk1 = "" Or Convert.ToDecimal(cnk1) = 0 Then
                                X1.Cells(iRadio, 24) = ""
                            Else
                                wktext = dt2.Rows(0)("Sale") + dt2.Rows(0)("Item") - dt2.Rows(0)("Income") + dt2.Rows(0)("Disbursement") - dt2.Rows(0)("RItem") & ""
                                YearText = dt3.Rows(0)("Sale") + dt3.Rows(0)("Item") - dt3.Rows(0)("Income") + dt3.Rows(0)("Disbursement") - dt3.Rows(0)("RItem") & ""
                                cNNK(ckk) = CDbl(Round(CDbl(YearText) / CDbl(wktext), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                dc1 = CDec(Round(CDec(ckp14) / CDec(ckp7), 2, MidpointRounding.AwayFromZero) - 1) * 100
                                If cNNK(ckk) < 0 Then
                                    X1.Cells(iRadio, 24).NumberFormatLocal = "@"
                                    X1.Cells(iRadio, 24).Font.ColorIndex = 3
                                Else
                                    X1.Cells(iRadio, 24).NumberFormatLocal = "@"
                                End If
                                X1.Cells(iRadio, 24) = Convert.ToString(cNNK(ckk)) & "%"
                                X1.Cells(iRadio, 24).HorizontalAlignment = Excel.Constants.xlCenter
                            End If
                            ' ckk advances only for warehouses that had rows in both years, so
                            ' array slots stay packed.
                            ckk += 1
                        Else
                            X1.Cells(iRadio, 17) = ""
                        End If

                        X1.Cells(iRadio, 17).HorizontalAlignment = Excel.Constants.xlLeft
                        ' The row advances for every warehouse, including those left blank above.
                        iRadio += 1
                    Next

                    ' The growth totals row is formatted the same way: text format, and red when
                    ' the total growth is negative.
                    If cNCJ1 < 0 Then
                        X1.Cells(iRadio, 18).NumberFormatLocal = "@"
                        X1.Cells(iRadio, 18).Font.ColorIndex = 3
                    Else
                        X1.Cells(iRadio, 18).NumberFormatLocal = "@"
                    End If

                    If cNBB1 < 0 Then
                        X1.Cells(iRadio, 19).NumberFormatLocal = "@"
                        X1.Cells(iRadio, 19).Font.ColorIndex = 3
                    Else
                        X1.Cells(iRadio, 19).NumberFormatLocal = "@"
                    End If

                    If cNUQ1 < 0 Then
                        X1.Cells(iRadio, 20).NumberFormatLocal = "@"
                        X1.Cells(iRadio, 20).Font.ColorIndex = 3
                    Else
                        X1.Cells(iRadio, 20).NumberFormatLocal = "@"
                    End If
                    If cNBC1 < 0 Then
                        X1.Cells(iRadio, 21).NumberFormatLocal = "@"
                        X1.Cells(iRadio, 21).Font.ColorIndex = 3
                    Else
                        X1.Cells(iRadio, 21).NumberFormatLocal = "@"
                    End If

                    If cNSG1 < 0 Then
                        X1.Cells(iRadio, 22).NumberFormatLocal = "@"
                        X1.Cells(iRadio, 22).Font.ColorIndex = 3
                    Else
                        X1.Cells(iRadio, 22).NumberFormatLocal = "@"
                    End If

                    If cNDB1 < 0 Then
                        X1.Cells(iRadio, 23).NumberFormatLocal = "@"
                        X1.Cells(iRadio, 23).Font.ColorIndex = 3
                    Else
                        X1.Cells(iRadio, 23).NumberFormatLocal = "@"
                    End If

                    If dc1 < 0 Then
                        X1.Cells(iRadio, 24).NumberFormatLocal = "@"
                        X1.Cells(iRadio, 24).Font.ColorIndex = 3
                    Else
                        X1.Cells(iRadio, 24).NumberFormatLocal = "@"
                    End If

                    ' Writes the all-warehouse growth figures. They are still 0, shown as "0%",
                    ' for any measure where no warehouse qualified.
                    X1.Cells(iRadio, 17) = fw("合計")
                    X1.Cells(iRadio, 18) = Convert.ToString(cNCJ1) & "%"
                    X1.Cells(iRadio, 19) = Convert.ToString(cNBB1) & "%"
                    X1.Cells(iRadio, 20) = Convert.ToString(cNUQ1) & "%"
                    X1.Cells(iRadio, 21) = Convert.ToString(cNBC1) & "%"
                    X1.Cells(iRadio, 22) = Convert.ToString(cNSG1) & "%"
                    X1.Cells(iRadio, 23) = Convert.ToString(cNDB1) & "%"
                    X1.Cells(iRadio, 24) = Convert.ToString(dc1) & "%"

                    X1.Cells(iRadio, 17).HorizontalAlignment = Excel.Constants.xlCenter
                    X1.Cells(iRadio, 18).HorizontalAlignment = Excel.Constants.xlCenter
                    X1.Cells(iRadio, 19).HorizontalAlignment = Excel.Constants.xlCenter
                    X1.Cells(iRadio, 20).HorizontalAlignment = Excel.Constants.xlCenter
                    X1.Cells(iRadio, 21).HorizontalAlignment = Excel.Constants.xlCenter
                    X1.Cells(iRadio, 22).HorizontalAlignment = Excel.Constants.xlCenter
                    X1.Cells(iRadio, 23).HorizontalAlignment = Excel.Constants.xlCenter
                    X1.Cells(iRadio, 24).HorizontalAlignment = Excel.Constants.xlCenter

                    iRadio += 1

                    Try
                        ' Borders from the growth header row (7 + intNo) down to the growth totals
                        ' row, over columns Q to X only.
                        X1.Range("Q" & 7 + intNo & ":X" & iRadio - 1).Select()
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

                    iRadio += 1
                    ' Selects A1 so that the sheet opens at its top-left corner.
                    X1.Cells(1, 1).Select()
                Catch ex As Exception
                    ' Re-raises any Excel-stage failure through the VB Err object, so the outer
                    ' Catch reports it. The inner Finally still runs first.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' Excel is made visible, whether the fill succeeded or failed, which hands the
                    ' workbook to the user. Only this reference to the Excel object is released;
                    ' Excel itself stays open.
                    X1.Visible = True
                    Marshal.ReleaseComObject(X1)
                End Try
            Else
                ' An empty result is reported through the same error path as a real failure.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' Every error from validation onwards, including the "no matching data" case, is shown
            ' here by ShowMsg.
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Drops the temporary table again on every exit path, and brings back the buttons
            ' hidden at the start.
            Call Exec_Sql(AdoConn1, "Drop table " & MLogin.Ft_TableTemp("prnSaleYearGroup"), 0, False, "")
            Button3.Visible = True
            Button4.Visible = True
            ProgressBar2.Visible = False
            ' Disposes only dt1 and dt2; dt3 is not disposed here.
            dt1.Dispose()
            dt2.Dispose()
            GC.Collect()

        End Try
    End Sub
#End Region


End Class
