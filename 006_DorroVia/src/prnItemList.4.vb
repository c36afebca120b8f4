' Builds an Excel workbook listing the cost-change records of one product over a date range, then
' opens it. After validating the form inputs, it counts the matching TBBCostAvg rows to size the
' progress bar and lists the distinct products in the range. For each product it queries that
' product's change rows in A01 order and writes them with NPOI into a single sheet. Paging works
' by counting lines: a header block is written whenever sys_FirstPage is set, each printed detail
' row advances IIi, and reaching nMaxLine writes a subtotal and forces a new header. The workbook
' is saved under the application's TEMP folder and passed to Fun_Excel.pub_open_prnExcel, and any
' error is handed to Fun_Days.ShowMsg.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel

Partial Public Class prnItemList
    Inherits Form

    ''' <summary>
    ''' Reads its criteria from TxtItem, txtDay1 and TxtDay. Validation failures raised with
    ''' Err.Raise go to the outer Catch, as other exceptions do, where they are passed to
    ''' Fun_Days.ShowMsg instead of leaving the method.
    ''' </summary>
    Private Sub subPrn成本異動2()
        Dim t1, t2, cprnOrderBy As String
        Dim i, ii As Integer
        Dim M_Sql As String
        Dim sys_dt_tb1 As New DataTable
        Dim sys_dt_tb2 As New DataTable
        ' nMaxLine is the line budget per page. The header block counts as 8 lines because IIi is
        ' set to 8 after it, so a page holds 31 - 8 = 23 detail rows before a subtotal and a new
        ' header are forced.
        nMaxLine = 31
        ' Only index 4 of these arrays is used below. Both add up column C05, the change quantity:
        ' CNumber3(4) feeds the 小計 rows and CNumber4(4) feeds the 合計 row.
        Dim CNumber3(4) As Double
        Dim CNumber4(4) As Double
        Try
            ' The buttons stay hidden while the workbook is built, so the report cannot be started
            ' again mid-run. The Finally block shows them again and hides the progress bar whether
            ' the run succeeds or fails.
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            ' A product code is required. Err.Raise here jumps straight to the outer Catch, so no
            ' query runs.
            If TxtItem.Text.Trim = "" Then Err.Description = "錯誤!!請選擇商品代號!!" : Err.Raise(1)
            t1 = Fun_Days.FormatDay(txtDay1.Text, "yyyy/MM/dd")
            t2 = Fun_Days.FormatDay(TxtDay.Text, "yyyy/MM/dd")
            ' With the yyyy/MM/dd pattern, year, month and day are zero-padded in that order, so
            ' comparing the two strings orders them as dates.
            If t1 > t2 Then Err.Description = "起始年月，不可超過本月。" : Err.Raise(1)

            Dim DayTarget As String = Fun_Days.FormatDay(t1, "yyyy/MM")
            cPrnNum = Fun_Days.FormatData()

            cprnOrderBy = ""

            Dim ct1 = Fun_frmAuto.fw("《 商 品 成 本 異 動 紀 錄 表 》") & cprnOrderBy
            Dim ct2 As String = IIf(Fun_Days.PuStoreName.Trim = "", Fun_frmAuto.fw("請至[設定]輸入公司名稱"), Fun_Days.PuStoreName.Trim)
            ' Counts the cost rows in the date range for the chosen product; the result only sets
            ' the progress bar's range.
            M_Sql = "select count(*) as Vs From TBBCostAvg a "
            M_Sql &= " Where a.C01 between " & Fun_Days.SqlInsert(t1, False) & " and " & Fun_Days.SqlInsert(t2, False) & ""
            If Fun_App10.Trim(TxtItem.Text) <> "" Then
                M_Sql &= $" and a.C02={Fun_Days.SqlInsert(TxtItem.Text.Trim, False)}"
            End If


            Dim zNum_tem As Double = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, M_Sql, False)
            ' Adding 1 keeps Maximum above zero when the count is 0. Value is stepped once per
            ' printed detail row further down.
            ProgressBar1.Maximum = zNum_tem + 1

            ' Distinct product codes in the range, each with its name from TBA011. The left join
            ' keeps cost rows that have no matching TBA011 record.
            M_Sql = " select distinct(a.C02) as Item ,b.C01 as itemName from TBBCostAvg a " & " left join TBA011 b on a.C02=b.A01 "
            M_Sql &= " Where a.C01 between " & Fun_Days.SqlInsert(t1, False) & " and " & Fun_Days.SqlInsert(t2, False) & ""
            If Fun_App10.Trim(TxtItem.Text) <> "" Then
                M_Sql &= $" and a.C02={Fun_Days.SqlInsert(TxtItem.Text.Trim, False)}"
            End If
            M_Sql &= "order by a.C02 "
            ' Every query in this method goes through the shared AdoConn1 command and adapter, so
            ' CommandText and SelectCommand are reassigned before each Fill.
            Fun_Days.AdoConn1.objCmd.CommandText = M_Sql
            Fun_Days.AdoConn1.objAdapt.SelectCommand = Fun_Days.AdoConn1.objCmd
            Fun_Days.AdoConn1.objAdapt.Fill(sys_dt_tb1)


            ' With no product in range, the Else branch raises the "no matching data" message.
            If sys_dt_tb1.Rows.Count > 0 Then

                Try
                    ' sys_iRow1 is the 0-based index of the next sheet row to fill. sys_RowIdx is
                    ' the page number printed in the header, and sys_FirstPage makes the next loop
                    ' pass write a header block.
                    Dim sys_iRow1 As Integer = 0
                    Dim sys_RowIdx As Integer = 1
                    Dim sys_EndColumn As Integer = 10
                    Dim sys_FirstPage As Boolean = True
                    ' Chr(64 + 10) gives "J", the column letter passed to Excel_boder_line as the
                    ' right end of the range.
                    Dim sys_Col As String = Chr(64 + sys_EndColumn)
                    Dim sys_workbook As New HSSFWorkbook
                    Dim sys_ms As New MemoryStream
                    Dim sys_sheet As HSSFSheet = sys_workbook.CreateSheet

                    Dim HEdit As HSSFDataFormat
                    HEdit = sys_workbook.CreateDataFormat
                    sys_workbook.CreateDataFormat()

                    ' NPOI widths are in 1/256 of a character. 5120 is 20 characters, 2048 is 8,
                    ' and the remark column 10 is the widest at 9728, which is 38 characters.
                    sys_sheet.SetColumnWidth(0, 5120)
                    sys_sheet.SetColumnWidth(1, 4864)
                    sys_sheet.SetColumnWidth(2, 3840)
                    sys_sheet.SetColumnWidth(3, 2048)
                    sys_sheet.SetColumnWidth(4, 2048)
                    sys_sheet.SetColumnWidth(5, 3072)
                    sys_sheet.SetColumnWidth(6, 3072)
                    sys_sheet.SetColumnWidth(7, 3072)
                    sys_sheet.SetColumnWidth(8, 3072)
                    sys_sheet.SetColumnWidth(9, 3072)
                    sys_sheet.SetColumnWidth(10, 9728)

                    ' The bold 14 font is for the two title lines, the bold 10 font for the
                    ' smaller header lines, and the regular 12 font for the column headings,
                    ' detail and totals. The red regular 12 font is used for negative quantities.
                    Dim sys_font14 As IFont = sys_workbook.CreateFont
                    Fun_Excel.fun_excel_font(sys_font14, 14, True, 0)
                    Dim sys_font12 As IFont = sys_workbook.CreateFont
                    Fun_Excel.fun_excel_font(sys_font12, 12, True, 0)
                    Dim sys_font10 As IFont = sys_workbook.CreateFont
                    Fun_Excel.fun_excel_font(sys_font10, 10, True, 0)
                    Dim sys_font12_2 As IFont = sys_workbook.CreateFont
                    Fun_Excel.fun_excel_font(sys_font12_2, 12, False, 0)
                    Dim sys_font12_ As IFont = sys_workbook.CreateFont
                    sys_font12_.Color = HSSFColor.RED.index
                    Fun_Excel.fun_excel_font(sys_font12_, 12, False, 0)

                    ' The three top styles have no borders and are used only in the header block:
                    ' centred for the titles, left for the date range, product and print date, and
                    ' right for the page number.
                    Dim sys_style_top As HSSFCellStyle
                    sys_style_top = sys_workbook.CreateCellStyle
                    sys_style_top.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    sys_style_top.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    sys_style_top.SetFont(sys_font14)

                    Dim sys_style_top_2 As HSSFCellStyle
                    sys_style_top_2 = sys_workbook.CreateCellStyle
                    sys_style_top_2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    sys_style_top_2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    sys_style_top_2.SetFont(sys_font10)

                    Dim sys_style_top_1 As HSSFCellStyle
                    sys_style_top_1 = sys_workbook.CreateCellStyle
                    sys_style_top_1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    sys_style_top_1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    sys_style_top_1.SetFont(sys_font10)

                    ' The two title styles frame the column-heading row with medium top and bottom
                    ' borders. Left-aligned text labels use one and right-aligned numeric labels
                    ' use the other, and WrapText lets the vbLf breaks in the labels show.
                    Dim sys_style_title As HSSFCellStyle
                    sys_style_title = sys_workbook.CreateCellStyle
                    sys_style_title.BorderTop = NPOI.SS.UserModel.BorderStyle.Medium
                    sys_style_title.BorderBottom = NPOI.SS.UserModel.BorderStyle.Medium
                    sys_style_title.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    sys_style_title.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    sys_style_title.WrapText = True
                    sys_style_title.SetFont(sys_font12_2)

                    Dim sys_styleT2 As HSSFCellStyle
                    sys_styleT2 = sys_workbook.CreateCellStyle
                    sys_styleT2.BorderTop = NPOI.SS.UserModel.BorderStyle.Medium
                    sys_styleT2.BorderBottom = NPOI.SS.UserModel.BorderStyle.Medium
                    sys_styleT2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    sys_styleT2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    sys_styleT2.WrapText = True
                    sys_styleT2.SetFont(sys_font12_2)

                    ' Dash-dot bottom border, left aligned: used for the four text columns of each
                    ' detail row.
                    Dim styleTT0 As HSSFCellStyle
                    styleTT0 = sys_workbook.CreateCellStyle
                    styleTT0.BorderBottom = NPOI.SS.UserModel.BorderStyle.DashDot
                    styleTT0.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styleTT0.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    styleTT0.SetFont(sys_font12_2)

                    ' Thin bottom border: styleTT is for the remark text, and styleTTR is for the
                    ' right-aligned numbers of a detail row.
                    Dim styleTT As HSSFCellStyle
                    styleTT = sys_workbook.CreateCellStyle
                    styleTT.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styleTT.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styleTT.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    styleTT.SetFont(sys_font12_2)

                    Dim styleTTR As HSSFCellStyle
                    styleTTR = sys_workbook.CreateCellStyle
                    styleTTR.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styleTTR.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styleTTR.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    styleTTR.SetFont(sys_font12_2)

                    ' Same as styleTTR but with the red font. It is applied to the quantity cell
                    ' when C05 is negative.
                    Dim styleTTR1 As HSSFCellStyle
                    styleTTR1 = sys_workbook.CreateCellStyle
                    styleTTR1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styleTTR1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styleTTR1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    styleTTR1.SetFont(sys_font12_)


                    ' Thin top border: used by the 小計 and 合計 rows. styleR2 right-aligns the
                    ' quantity and styleRT is used for the other cells.
                    Dim styleRT As HSSFCellStyle
                    styleRT = sys_workbook.CreateCellStyle
                    styleRT.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    styleRT.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styleRT.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    styleRT.SetFont(sys_font12_2)

                    Dim styleR2 As HSSFCellStyle
                    styleR2 = sys_workbook.CreateCellStyle
                    styleR2.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    styleR2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styleR2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    styleR2.SetFont(sys_font12_2)

                    Dim xRowA As HSSFRow
                    Dim xSellValue As HSSFCell
                    ' Row 0 is created before the loop, so the first header line is written into
                    ' it. After that, every step that advances sys_iRow1 creates the next row
                    ' right away.
                    xRowA = sys_sheet.CreateRow(sys_iRow1)

                    For i = 0 To sys_dt_tb1.Rows.Count - 1
                        ' IIi counts the lines used on the current page. sys_FirstPage is True at
                        ' the start of each product, so the header sets IIi to 8 before any detail
                        ' row reads it.
                        Dim IIi As Integer
                        Dim sys_sql1 As String

                        ' Both quantity sums restart for each product. Neither is reset at a page
                        ' break.
                        CNumber4(4) = 0
                        CNumber3(4) = 0

                        ' money1 and money2 are TBA011.C09 minus the before-change cost C07 and
                        ' minus the after-change cost C08. For example, C09 = 100, C07 = 60 and
                        ' C08 = 70 give 40 and 30, which column 9 shows as "40 > 30".
                        sys_sql1 = " select a.*,(b.C09-a.C07) as money1,(b.C09-a.C08) as money2 from TBBCostAvg a  "
                        sys_sql1 &= " left join TBA011 b on a.C02=b.A01 "
                        sys_sql1 &= " where a.C02={0}"
                        sys_sql1 &= " and a.C01 between " & Fun_Days.SqlInsert(t1, False) & " and " & Fun_Days.SqlInsert(t2, False) & ""
                        sys_sql1 &= "order by a.A01 "
                        ' String.Format puts the product code, as passed through SqlInsert, into
                        ' the {0} placeholder.
                        sys_sql1 = String.Format(sys_sql1, Fun_Days.SqlInsert(sys_dt_tb1.Rows(i)("Item"), False))

                        Fun_Days.AdoConn1.objCmd.CommandText = sys_sql1
                        Fun_Days.AdoConn1.objAdapt.SelectCommand = Fun_Days.AdoConn1.objCmd
                        ' Fill appends to sys_dt_tb2, which is why the table is cleared and reset
                        ' after each product.
                        Fun_Days.AdoConn1.objAdapt.Fill(sys_dt_tb2)

                        For ii = 0 To sys_dt_tb2.Rows.Count - 1
                            ' The header block takes six sheet rows: company name, report title,
                            ' date range with page number, product, print date, and column
                            ' headings. It is written at the start of a loop pass, before the row
                            ' filter below is checked.
                            If sys_FirstPage Then
                                xSellValue = xRowA.CreateCell(0)
                                xSellValue.CellStyle = sys_style_top
                                xSellValue.SetCellValue(ct2)
                                ' Called for columns 0 to sys_EndColumn of the row just written.
                                Fun_Excel.setCellDataType(sys_sheet, sys_iRow1, 0, sys_iRow1, sys_EndColumn)
                                sys_iRow1 += 1

                                xRowA = sys_sheet.CreateRow(sys_iRow1)
                                xSellValue = xRowA.CreateCell(0)
                                xSellValue.CellStyle = sys_style_top
                                xSellValue.SetCellValue(ct1)
                                Fun_Excel.setCellDataType(sys_sheet, sys_iRow1, 0, sys_iRow1, sys_EndColumn)
                                sys_iRow1 += 1

                                xRowA = sys_sheet.CreateRow(sys_iRow1)
                                xSellValue = xRowA.CreateCell(0)
                                xSellValue.CellStyle = sys_style_top_2
                                xSellValue.SetCellValue(Fun_frmAuto.fw("異動日期區間:") & t1 & "~" & t2)
                                xSellValue = xRowA.CreateCell(10)
                                xSellValue.CellStyle = sys_style_top_1
                                ' sys_RowIdx starts at 1 and rises once per header block. It is
                                ' not reset between products, so page numbers run through the
                                ' whole workbook.
                                xSellValue.SetCellValue(Fun_frmAuto.fw("頁數:") & Fun_Excel.SetStr(sys_RowIdx, 8, "R"))

                                sys_iRow1 += 1
                                xRowA = sys_sheet.CreateRow(sys_iRow1)
                                Dim strbta02 As String = ""
                                ' The product code and name come from the sys_dt_tb1 row of the
                                ' product being printed.
                                strbta02 = Fun_frmAuto.fw("商品:") + Fun_App10.Trim(sys_dt_tb1.Rows(i)("Item")) + Space(1) + sys_dt_tb1.Rows(i)("ItemName")
                                xSellValue = xRowA.CreateCell(0)
                                xSellValue.CellStyle = sys_style_top_2
                                xSellValue.SetCellValue(strbta02)

                                sys_iRow1 += 1
                                xRowA = sys_sheet.CreateRow(sys_iRow1)
                                xSellValue = xRowA.CreateCell(0)
                                xSellValue.CellStyle = sys_style_top_2
                                xSellValue.SetCellValue(Fun_frmAuto.fw("列印日期:") & Fun_Days.Cdays())

                                sys_iRow1 += 1
                                xRowA = sys_sheet.CreateRow(sys_iRow1)
                                ' Row height is in twentieths of a point, so 650 is 32.5 points.
                                ' This leaves room for the two-line labels built with vbLf.
                                xRowA.Height = 650
                                xSellValue = xRowA.CreateCell(0)
                                xSellValue.CellStyle = sys_style_title
                                xSellValue.SetCellValue(Fun_frmAuto.fw("異動日期"))
                                xSellValue = xRowA.CreateCell(1)
                                xSellValue.CellStyle = sys_style_title
                                xSellValue.SetCellValue(Fun_frmAuto.fw("進貨單號"))
                                xSellValue = xRowA.CreateCell(2)
                                xSellValue.CellStyle = sys_style_title
                                xSellValue.SetCellValue(Fun_frmAuto.fw("單據日期"))
                                xSellValue = xRowA.CreateCell(3)
                                xSellValue.CellStyle = sys_style_title
                                xSellValue.SetCellValue(Fun_frmAuto.fw("操作"))
                                xSellValue = xRowA.CreateCell(4)
                                xSellValue.CellStyle = sys_styleT2
                                xSellValue.SetCellValue(Fun_frmAuto.fw("異動") & vbLf & Fun_frmAuto.fw("量"))
                                xSellValue = xRowA.CreateCell(5)
                                xSellValue.CellStyle = sys_styleT2
                                xSellValue.SetCellValue(Fun_frmAuto.fw("異動前") & vbLf & Fun_frmAuto.fw("進價"))
                                xSellValue = xRowA.CreateCell(6)
                                xSellValue.CellStyle = sys_styleT2
                                xSellValue.SetCellValue(Fun_frmAuto.fw("異動後") & vbLf & Fun_frmAuto.fw("進價"))
                                xSellValue = xRowA.CreateCell(7)
                                xSellValue.CellStyle = sys_styleT2
                                xSellValue.SetCellValue(Fun_frmAuto.fw("異動前") & vbLf & Fun_frmAuto.fw("成本"))
                                xSellValue = xRowA.CreateCell(8)
                                xSellValue.CellStyle = sys_styleT2
                                xSellValue.SetCellValue(Fun_frmAuto.fw("異動後") & vbLf & Fun_frmAuto.fw("成本"))
                                xSellValue = xRowA.CreateCell(9)
                                xSellValue.CellStyle = sys_styleT2
                                xSellValue.SetCellValue(Fun_frmAuto.fw("異動前後") & vbLf & Fun_frmAuto.fw("毛利"))
                                xSellValue = xRowA.CreateCell(10)
                                xSellValue.CellStyle = sys_style_title
                                xSellValue.SetCellValue(Fun_frmAuto.fw("異動備註"))


                                ' The header leaves sys_iRow1 on a fresh row for the first detail
                                ' line.
                                sys_iRow1 += 1
                                xRowA = sys_sheet.CreateRow(sys_iRow1)

                                sys_RowIdx += 1
                                ' The 8 counted for the header is more than its six sheet rows,
                                ' which shortens the detail space on each page.
                                IIi = 8
                                sys_FirstPage = False
                            End If

                            ' A row is skipped only when its C10 is "R", it is not the last row,
                            ' the next row's C10 is "E" or "R", and both rows share the same C04.
                            ' For the last row the first test is already True, so OrElse stops
                            ' there, the ii + 1 lookups never run, and the last row is printed.
                            If Not (sys_dt_tb2.Rows(ii)("C10").ToString.Trim = "R" And ii <> sys_dt_tb2.Rows.Count - 1) OrElse Not (sys_dt_tb2.Rows(ii + 1)("C10").ToString.Trim = "E" Or sys_dt_tb2.Rows(ii + 1)("C10").ToString.Trim = "R") OrElse sys_dt_tb2.Rows(ii)("C04").ToString.Trim <> sys_dt_tb2.Rows(ii + 1)("C04").ToString.Trim Then

                                Dim stokYN As String = ""
                                ' Maps the operation code to its label. Any other code leaves the
                                ' 操作 column empty.
                                Select Case sys_dt_tb2.Rows(ii)("C10").ToString.Trim
                                    Case "A" : stokYN = Fun_frmAuto.fw("新增")
                                    Case "E" : stokYN = Fun_frmAuto.fw("修改")
                                    Case "D" : stokYN = Fun_frmAuto.fw("刪除")
                                    Case "R" : stokYN = Fun_frmAuto.fw("修改刪除")
                                End Select

                                xSellValue = xRowA.CreateCell(0)
                                xSellValue.CellStyle = styleTT0
                                ' The change date is C01 followed by C11, separated by a space.
                                xSellValue.SetCellValue(sys_dt_tb2.Rows(ii)("C01") & " " & sys_dt_tb2.Rows(ii).Item("C11"))

                                xSellValue = xRowA.CreateCell(1)
                                xSellValue.CellStyle = styleTT0
                                ' When C14 is "A", "(加工)" is appended to the document number. Both
                                ' branches create cell 2, so the next SetCellValue writes the
                                ' document date C12 there.
                                If Fun_App10.Trim(sys_dt_tb2.Rows(ii)("C14")) = "A" Then
                                    xSellValue.SetCellValue(Fun_App10.Trim(sys_dt_tb2.Rows(ii)("C04")) & "(加工)")
                                    xSellValue = xRowA.CreateCell(2)
                                    xSellValue.CellStyle = styleTT0
                                Else
                                    xSellValue.SetCellValue(sys_dt_tb2.Rows(ii)("C04"))
                                    xSellValue = xRowA.CreateCell(2)
                                    xSellValue.CellStyle = styleTT0
                                End If
                                xSellValue.SetCellValue(sys_dt_tb2.Rows(ii)("C12"))
                                xSellValue = xRowA.CreateCell(3)
                                xSellValue.CellStyle = styleTT0
                                xSellValue.SetCellValue(stokYN)

                                xSellValue = xRowA.CreateCell(4)
                                xSellValue.CellStyle = styleTTR
                                xSellValue.SetCellValue(sys_dt_tb2.Rows(ii)("C05"))
                                ' For a negative C05, the cell at column 4 is created again with
                                ' styleTTR1, the style whose font was set to red.
                                If CDbl(sys_dt_tb2.Rows(ii)("C05")) < 0 Then
                                    xSellValue = xRowA.CreateCell(4)
                                    xSellValue.CellStyle = styleTTR1
                                End If
                                xSellValue = xRowA.CreateCell(5)
                                xSellValue.CellStyle = styleTTR
                                ' The price and cost columns do not follow field order. Columns 5
                                ' and 6 take C09 and C06, and columns 7 and 8 take C07 and C08.
                                xSellValue.SetCellValue(Fun_Days.FormatRound(sys_dt_tb2.Rows(ii)("C09").ToString, False, False))

                                xSellValue = xRowA.CreateCell(6)
                                xSellValue.CellStyle = styleTTR
                                xSellValue.SetCellValue(Fun_Days.FormatRound(sys_dt_tb2.Rows(ii)("C06").ToString, False, False))

                                xSellValue = xRowA.CreateCell(7)
                                xSellValue.CellStyle = styleTTR
                                xSellValue.SetCellValue(Fun_Days.FormatRound(sys_dt_tb2.Rows(ii)("C07").ToString, False, False))

                                xSellValue = xRowA.CreateCell(8)
                                xSellValue.CellStyle = styleTTR
                                xSellValue.SetCellValue(Fun_Days.FormatRound(sys_dt_tb2.Rows(ii)("C08").ToString, False, False))

                                xSellValue = xRowA.CreateCell(9)
                                xSellValue.CellStyle = styleTTR
                                xSellValue.SetCellValue(Fun_Days.FormatRound(sys_dt_tb2.Rows(ii)("money1").ToString, False, False) & " > " & Fun_Days.FormatRound(sys_dt_tb2.Rows(ii)("money2").ToString, False, False))


                                ' The cost-sharing amount C16 is added to the remark C15 only when
                                ' it is numeric and Fun_App.DEC_X gives a non-zero value for it.
                                ' Otherwise only C15 is shown.
                                If IsNumeric(sys_dt_tb2.Rows(ii)("C16")) Then
                                    If Fun_App.DEC_X(sys_dt_tb2.Rows(ii)("C16")) <> 0 Then
                                        xSellValue = xRowA.CreateCell(10)
                                        xSellValue.CellStyle = styleTT
                                        xSellValue.SetCellValue(sys_dt_tb2.Rows(ii)("C15") & " 【費用與折扣分攤入成本:" & sys_dt_tb2.Rows(ii)("C16") & "】")
                                    Else
                                        xSellValue = xRowA.CreateCell(10)
                                        xSellValue.CellStyle = styleTT
                                        xSellValue.SetCellValue(sys_dt_tb2.Rows(ii)("C15"))
                                    End If
                                Else
                                    xSellValue = xRowA.CreateCell(10)
                                    xSellValue.CellStyle = styleTT
                                    xSellValue.SetCellValue(sys_dt_tb2.Rows(ii)("C15"))
                                End If

                                ' The quantities are added only for rows that pass the filter
                                ' above, so skipped rows count in neither sum.
                                CNumber4(4) += sys_dt_tb2.Rows(ii)("C05")
                                CNumber3(4) += sys_dt_tb2.Rows(ii)("C05")
                                ' Each printed detail row uses one page line and one sheet row,
                                ' and steps the progress bar once.
                                IIi += 1
                                sys_iRow1 += 1
                                xRowA = sys_sheet.CreateRow(sys_iRow1)
                                ProgressBar1.Value += 1

                                ' The page is full. This happens after 23 printed rows, because
                                ' IIi starts at 8.
                                If IIi >= nMaxLine Then
                                    Fun_Excel.Excel_boder_line(Fun_Excel.X1, "A", sys_iRow1, sys_Col, sys_iRow1, 1, 2, 8)
                                    sys_FirstPage = True
                                    ' More rows follow. A subtotal is written, then sys_iRow1
                                    ' moves on by 2 to leave a blank row, and sys_FirstPage makes
                                    ' the next loop pass start a new header.
                                    If ii <> sys_dt_tb2.Rows.Count - 1 Then

                                        xSellValue = xRowA.CreateCell(0)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue(Fun_frmAuto.fw("小  計 :"))
                                        xSellValue = xRowA.CreateCell(1)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")
                                        xSellValue = xRowA.CreateCell(2)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")
                                        xSellValue = xRowA.CreateCell(3)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")
                                        xSellValue = xRowA.CreateCell(4)
                                        xSellValue.CellStyle = styleR2
                                        ' Because CNumber3(4) is not cleared at page breaks, each
                                        ' 小計 shows the running quantity for the product so far.
                                        ' For example, page-one rows of 5 and -2 show 3, and a
                                        ' page-two row of 4 then shows 7.
                                        xSellValue.SetCellValue(Fun_Days.FormatRound(CNumber3(4), False, False))
                                        xSellValue = xRowA.CreateCell(5)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")
                                        xSellValue = xRowA.CreateCell(6)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")
                                        xSellValue = xRowA.CreateCell(7)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")
                                        xSellValue = xRowA.CreateCell(8)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")

                                        xSellValue = xRowA.CreateCell(9)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")

                                        xSellValue = xRowA.CreateCell(10)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")

                                        sys_iRow1 += 2
                                        xRowA = sys_sheet.CreateRow(sys_iRow1)
                                    Else
                                        xSellValue = xRowA.CreateCell(0)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue(Fun_frmAuto.fw("小  計 :"))
                                        xSellValue = xRowA.CreateCell(1)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")
                                        xSellValue = xRowA.CreateCell(2)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")
                                        xSellValue = xRowA.CreateCell(3)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")
                                        xSellValue = xRowA.CreateCell(4)
                                        xSellValue.CellStyle = styleR2
                                        xSellValue.SetCellValue(Fun_Days.FormatRound(CNumber3(4), False, False))
                                        xSellValue = xRowA.CreateCell(5)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")
                                        xSellValue = xRowA.CreateCell(6)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")
                                        xSellValue = xRowA.CreateCell(7)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")
                                        xSellValue = xRowA.CreateCell(8)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")

                                        xSellValue = xRowA.CreateCell(9)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")

                                        xSellValue = xRowA.CreateCell(10)
                                        xSellValue.CellStyle = styleRT
                                        xSellValue.SetCellValue("")

                                        sys_iRow1 += 1
                                        xRowA = sys_sheet.CreateRow(sys_iRow1)
                                    End If

                                Else
                                    ' The last row ended on a partly filled page. Blank rows are
                                    ' skipped so the subtotal lands where it would on a full page.
                                    If ii = sys_dt_tb2.Rows.Count - 1 Then
                                        If nMaxLine - IIi > 0 Then
                                            ' For example, IIi = 20 moves sys_iRow1 on by 31 - 20
                                            ' = 11 rows before the subtotal.
                                            sys_iRow1 += (nMaxLine - IIi)
                                            xRowA = sys_sheet.CreateRow(sys_iRow1)

                                            xSellValue = xRowA.CreateCell(0)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue(Fun_frmAuto.fw("小  計 :"))
                                            xSellValue = xRowA.CreateCell(1)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            xSellValue = xRowA.CreateCell(2)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            xSellValue = xRowA.CreateCell(3)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            xSellValue = xRowA.CreateCell(4)
                                            xSellValue.CellStyle = styleR2
                                            xSellValue.SetCellValue(Fun_Days.FormatRound(CNumber3(4), False, False))
                                            xSellValue = xRowA.CreateCell(5)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            xSellValue = xRowA.CreateCell(6)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            xSellValue = xRowA.CreateCell(7)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            xSellValue = xRowA.CreateCell(8)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")

                                            xSellValue = xRowA.CreateCell(9)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")

                                            xSellValue = xRowA.CreateCell(10)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")

                                            sys_iRow1 += 1
                                            xRowA = sys_sheet.CreateRow(sys_iRow1)
                                        Else
                                            xSellValue = xRowA.CreateCell(0)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue(Fun_frmAuto.fw("小  計 :"))
                                            xSellValue = xRowA.CreateCell(1)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            xSellValue = xRowA.CreateCell(2)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            xSellValue = xRowA.CreateCell(3)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            xSellValue = xRowA.CreateCell(4)
                                            xSellValue.CellStyle = styleR2
                                            xSellValue.SetCellValue(Fun_Days.FormatRound(CNumber3(4), False, False))
                                            xSellValue = xRowA.CreateCell(5)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            xSellValue = xRowA.CreateCell(6)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            xSellValue = xRowA.CreateCell(7)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            xSellValue = xRowA.CreateCell(8)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")

                                            xSellValue = xRowA.CreateCell(9)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")

                                            xSellValue = xRowA.CreateCell(10)
                                            xSellValue.CellStyle = styleRT
                                            xSellValue.SetCellValue("")
                                            sys_iRow1 += 1
                                            xRowA = sys_sheet.CreateRow(sys_iRow1)

                                        End If
                                    End If
                                End If
                            End If
                        Next
                        ' Clear removes this product's rows and Reset drops the schema, so the
                        ' next product's Fill starts from an empty table.
                        sys_dt_tb2.Clear()
                        sys_dt_tb2.Reset()


                        ' The 合計 row comes after each product's detail. If a product has no detail
                        ' rows, the inner loop never runs and only this row is written, showing 0.
                        xSellValue = xRowA.CreateCell(0)
                        xSellValue.CellStyle = styleRT
                        xSellValue.SetCellValue(Fun_frmAuto.fw("合  計 :"))
                        xSellValue = xRowA.CreateCell(1)
                        xSellValue.CellStyle = styleRT
                        xSellValue.SetCellValue("")
                        xSellValue = xRowA.CreateCell(2)
                        xSellValue.CellStyle = styleRT
                        xSellValue.SetCellValue("")
                        xSellValue = xRowA.CreateCell(3)
                        xSellValue.CellStyle = styleRT
                        xSellValue.SetCellValue("")
                        xSellValue = xRowA.CreateCell(4)
                        xSellValue.CellStyle = styleR2
                        xSellValue.SetCellValue(Fun_Days.FormatRound(CNumber4(4), False, False))
                        xSellValue = xRowA.CreateCell(5)
                        xSellValue.CellStyle = styleRT
                        xSellValue.SetCellValue("")

                        xSellValue = xRowA.CreateCell(6)
                        xSellValue.CellStyle = styleRT
                        xSellValue.SetCellValue("")

                        xSellValue = xRowA.CreateCell(7)
                        xSellValue.CellStyle = styleRT
                        xSellValue.SetCellValue("")
                        xSellValue = xRowA.CreateCell(8)
                        xSellValue.CellStyle = styleRT
                        xSellValue.SetCellValue("")

                        xSellValue = xRowA.CreateCell(9)
                        xSellValue.CellStyle = styleRT
                        xSellValue.SetCellValue("")

                        xSellValue = xRowA.CreateCell(10)
                        xSellValue.CellStyle = styleRT
                        xSellValue.SetCellValue("")

                        sys_iRow1 += 1
                        xRowA = sys_sheet.CreateRow(sys_iRow1)
                        ' The next product starts with its own header block, which also resets IIi
                        ' to 8.
                        sys_FirstPage = True
                    Next

                    ' Landscape, centred across the page. Because FitToPage is False, printing
                    ' uses Scale 100 rather than the FitWidth and FitHeight values.
                    sys_sheet.PrintSetup.PaperSize = 9
                    sys_sheet.PrintSetup.Landscape = True
                    sys_sheet.VerticallyCenter = False
                    sys_sheet.HorizontallyCenter = True
                    sys_sheet.PrintSetup.FitWidth = 1
                    sys_sheet.PrintSetup.FitHeight = 1
                    sys_sheet.FitToPage = False

                    sys_sheet.PrintSetup.Scale = 100
                    ' Gridlines show on screen but are not printed.
                    sys_sheet.DisplayGridlines = True
                    sys_sheet.IsPrintGridlines = False

                    ' NPOI margins are in inches, so each edge gets 0.3 inch.
                    sys_sheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                    sys_sheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                    sys_sheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                    sys_sheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)

                    ' The workbook is serialized into the memory stream, and the stream's bytes
                    ' are then copied to disk.
                    sys_workbook.Write(sys_ms)
                    sys_ms.Flush()
                    sys_ms.Position = 0
                    Dim path As String = ""
                    Dim bmb() As Byte = sys_ms.ToArray
                    ' The file name is the current time down to milliseconds, so runs started at
                    ' least a millisecond apart get different files under Apppath\TEMP.
                    path = Fun_Days.Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    Dim sSize = New FileStream(path, FileMode.Create)
                    sSize.Write(bmb, 0, bmb.Length)
                    sSize.Flush()
                    sSize.Close()

                    Dim zRtnA = ""

                    ' If the opener returns False, its message in zRtnA is raised and reported by
                    ' the outer handler.
                    If Not Fun_Excel.pub_open_prnExcel(Fun_Excel.X1, path, zRtnA) Then Err.Description = zRtnA : Err.Raise(1)

                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try

            Else
                ' Reached when no TBBCostAvg row in the date range matches the product.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' This is the single point where every failure in the method is reported to the user.
            Fun_Days.ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Runs on success and on failure: it drops the temp table named by
            ' MLogin.Ft_TableTemp, restores the buttons, hides the progress bar, and disposes both
            ' DataTables.
            Fun_Days.Exec_Sql(Fun_Days.AdoConn1, "Drop table " & MLogin.Ft_TableTemp("prnItemList"), 0, False, "")
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            sys_dt_tb1.Dispose()
            sys_dt_tb2.Dispose()
            System.GC.Collect()
        End Try

    End Sub

End Class
