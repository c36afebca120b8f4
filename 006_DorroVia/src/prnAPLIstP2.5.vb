' Exports the payables report as an Excel .xls workbook, plus the lookup, help and mode-switch
' handlers on the same form. subPrn2 builds a query through get_TSQL, fills a DataTable and writes
' one NPOI sheet with five header rows, one row per record and a totals row. The file is written
' under Apppath\TEMP and passed to pub_open_prnExcel. The rbC02/rbC04 radio pair decides the
' report mode; it drives the title prefix, the column headings and which filter controls are
' visible, while the txtC02 and txtC04 lookups fill the filters shown in the sheet header.
Imports System.Text
Imports System.IO

Partial Public Class prnAPLIstP2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and opens the Excel report. Any failure, including an empty result, is raised as an
    ''' error and reported once by the outer Catch. The Finally block always brings the buttons back
    ''' and hides the progress bar.
    ''' </summary>
    Private Sub subPrn2()

        Dim tmpdt1 As New DataTable

        Dim ErrStr As String = ""

        Dim AmtMAX(8) As Double
        Dim SourceText As New StringBuilder
        Try
            ' The action buttons are hidden while the export runs, so the user cannot start a
            ' second export before the Finally block shows them again.
            cmdExcel.Visible = False
            Button2.Visible = False
            LinkLabel1.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData()
            '檢查條件式=================
            Dim titAD As String = ""
            ' titAD is appended to the report title below, so this call must run before the title
            ' is built.
            Dim chkAD As Boolean = TIT_AD(ComboWarehouse, titAD)
            '=============================

            Dim PK As String = "", title As String = ""
            ' The title starts with the party type taken from the radio buttons: customer when
            ' rbC04 is checked, otherwise supplier.
            If rbC04.Checked = True Then
                PK = fw("顧客")
            Else
                PK = fw("廠商")
            End If
            title = PK & fw("《 應付帳款表 》") & titAD

            Dim stmp2 As String = ""

            '建立暫存檔table=================================
            Call CreateTemp(AdoConn1)
            '================================================

            'EXCEL 開頭: 【公司總名稱】=========
            Dim PuStoreName2 As String = ""
            ' IIf evaluates both branches. The fallback text, which asks the user to enter the
            ' company name in settings, is computed even when PuStoreName is not blank.
            PuStoreName2 = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            '=====================================

            Dim ProCheck As String = ""

            '呼叫[查詢語法]
            get_TSQL(ProCheck, SourceText)
            '現在將 SQL 設置為所需字串
            AdoConn1.objCmd.CommandText = SourceText.ToString
            ' The query text from get_TSQL runs on the shared AdoConn1 command, and every
            ' resulting row is loaded into tmpdt1 before any sheet work starts.
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tmpdt1)

            ' An empty result skips workbook creation entirely. The else branch raises the "no
            ' matching data" message, which the outer Catch shows.
            If tmpdt1.Rows.Count > 0 Then
                ' The bar advances once per data row, so it ends at Rows.Count, one below this
                ' maximum.
                ProgressBar1.Maximum = tmpdt1.Rows.Count + 1
                ProgressBar1.Value = 0
                Try
                    '初值設定=======================================
                    AmtMAX(5) = 0
                    AmtMAX(6) = 0
                    AmtMAX(7) = 0
                    '================================================
                    Dim i, ii As Integer
                    Dim CountRow As Integer = 1
                    Dim EndRow As Integer = 0
                    Dim MaxCol As Integer = 6
                    Dim chk1 As Boolean = True
                    ' EndRow is the zero-based index of the sheet row being written. chk1 makes
                    ' the header block print only on the first pass of the record loop.
                    Dim ExcelCol As String = GetExcelCol(MaxCol)

                    Dim workbook As New NPOI.HSSF.UserModel.HSSFWorkbook
                    Dim file As New MemoryStream
                    Dim worksheet As NPOI.HSSF.UserModel.HSSFSheet = workbook.CreateSheet
                    Dim dataformat As NPOI.HSSF.UserModel.HSSFDataFormat = workbook.CreateDataFormat
                    dataformat = workbook.CreateDataFormat
                    '文字大小
                    Dim Font_1, Font_2, Font_2b, Font_subtitle As NPOI.SS.UserModel.IFont
                    '文字位置
                    Dim Style_Title, Style_Title2, Style_Title3, Style_value, Style_value2, style_blank2, style_blank3 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim myRow As NPOI.HSSF.UserModel.HSSFRow
                    Dim cell As NPOI.HSSF.UserModel.HSSFCell
                    For i = 0 To MaxCol
                        ' NPOI column widths are in 1/256 of a character, so every column first
                        ' gets 11 characters. Columns A to D are then widened for the number,
                        ' date, name and contact fields.
                        worksheet.SetColumnWidth(i, 256 * 11)
                    Next
                    worksheet.SetColumnWidth(0, 256 * 19)
                    worksheet.SetColumnWidth(1, 256 * 10)
                    worksheet.SetColumnWidth(2, 256 * 14)
                    worksheet.SetColumnWidth(3, 256 * 22)
                    '===============================================================================
                    '設定字形大小, 粗體
                    Font_1 = workbook.CreateFont
                    fun_excel_font(Font_1, 14, True, 0)
                    Font_2 = workbook.CreateFont
                    fun_excel_font(Font_2, 12, True, 0)
                    Font_2b = workbook.CreateFont
                    fun_excel_font(Font_2b, 10, True, 0)
                    Font_subtitle = workbook.CreateFont
                    fun_excel_font(Font_subtitle, 10, False, 0)
                    '設定置放格式
                    Style_Title = workbook.CreateCellStyle
                    Style_Title.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    Style_Title.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    Style_Title.SetFont(Font_1)
                    Style_Title2 = workbook.CreateCellStyle
                    Style_Title2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    Style_Title2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    Style_Title2.SetFont(Font_2)
                    ' Style_Title3 gives the heading row medium borders above and below.
                    ' Style_value and Style_value2 give data cells a hairline bottom border,
                    ' aligned left for text and right for amounts. style_blank2 and style_blank3
                    ' put a thin top border on the totals row.
                    Style_Title3 = workbook.CreateCellStyle
                    Style_Title3.BorderTop = NPOI.SS.UserModel.BorderStyle.MEDIUM
                    Style_Title3.BorderBottom = NPOI.SS.UserModel.BorderStyle.MEDIUM
                    Style_Title3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    Style_Title3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    Style_Title3.SetFont(Font_2b)
                    Style_value = workbook.CreateCellStyle
                    Style_value.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    Style_value.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    Style_value.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    Style_value.SetFont(Font_subtitle)
                    Style_value2 = workbook.CreateCellStyle
                    Style_value2.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    Style_value2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    Style_value2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    Style_value2.SetFont(Font_subtitle)
                    style_blank2 = workbook.CreateCellStyle
                    style_blank2.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_blank2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_blank2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_blank2.SetFont(Font_subtitle)
                    style_blank3 = workbook.CreateCellStyle
                    style_blank3.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_blank3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_blank3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_blank3.SetFont(Font_subtitle)

                    ' Row 0 is created before the loop. Each step writes into the current myRow
                    ' and then creates the next row, so when the loop ends myRow is an empty row
                    ' just below the last record, and the totals go there.
                    myRow = worksheet.CreateRow(EndRow)
                    '=================================================================================
                    For i = 0 To tmpdt1.Rows.Count - 1
                        ' The header block uses sheet rows 0 to 4: company name, title, print
                        ' date, filter line and column headings. For three records the data sits
                        ' in rows 5 to 7 and the totals in row 8.
                        If chk1 = True Then
                            cell = myRow.CreateCell(0)
                            cell.CellStyle = Style_Title
                            cell.SetCellValue(PuStoreName2)
                            ' Called with the row span from column 0 to MaxCol for each full-width
                            ' header line.
                            setCellDataType(worksheet, EndRow, 0, EndRow, MaxCol)
                            EndRow += 1
                            myRow = worksheet.CreateRow(EndRow)
                            cell = myRow.CreateCell(0)
                            cell.CellStyle = Style_Title
                            cell.SetCellValue(title)
                            setCellDataType(worksheet, EndRow, 0, EndRow, MaxCol)
                            EndRow += 1
                            myRow = worksheet.CreateRow(EndRow)
                            ' When PuC109 is "B" the warehouse name is left out of the print-date
                            ' line. Otherwise the text of ComboWarehouse is appended.
                            If PuC109 = "B" Then
                                stmp2 = fw("列印日期:") & Cdays()
                            Else
                                stmp2 = fw("列印日期:") & Cdays() & fw(" 據點:") & ComboWarehouse.Text
                            End If
                            cell = myRow.CreateCell(0)
                            cell.CellStyle = Style_Title2
                            cell.SetCellValue(stmp2)
                            setCellDataType(worksheet, EndRow, 0, EndRow, MaxCol)
                            EndRow += 1
                            myRow = worksheet.CreateRow(EndRow)
                            stmp2 = ""
                            ' Each non-empty filter adds its own leading full-width comma, and the
                            ' date range is prepended afterwards. With only supplier S01 set, the
                            ' line reads "日期區間:d1~d2，廠商: [S01] name". With no filters it is just
                            ' the date range.
                            If txtC02.Text.Trim = "" Then
                                stmp2 = stmp2 & ""
                            Else
                                stmp2 = stmp2 & fw("，廠商: [") & txtC02.Text.Trim & "] " & LabC02.Text.Trim & ""
                            End If
                            If txtC04.Text.Trim = "" Then
                                stmp2 = stmp2 & ""
                            Else
                                stmp2 = stmp2 & fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim & ""
                            End If
                            If txtKW.Text.Trim = "" Then
                                stmp2 = stmp2 & ""
                            Else
                                stmp2 = stmp2 & fw("，關鍵字: ") & txtKW.Text.Trim & ""
                            End If
                            stmp2 = fw("日期區間:") & TxtDay1.Text & "~" & TxtDay2.Text & stmp2
                            cell = myRow.CreateCell(0)
                            cell.CellStyle = Style_Title2
                            cell.SetCellValue(stmp2)
                            setCellDataType(worksheet, EndRow, 0, EndRow, MaxCol)

                            EndRow += 1
                            myRow = worksheet.CreateRow(EndRow)
                            ' All seven cells are created before GetCell is used. GetCell returns
                            ' Nothing for a cell that was never created, and setting its style
                            ' would then fail.
                            For col As Integer = 0 To MaxCol
                                cell = myRow.CreateCell(col)
                            Next
                            ' In supplier mode the column A heading depends on CheckBox1: it reads
                            ' as receipt/return number when checked and receipt number otherwise.
                            ' In customer mode the headings are sales-return number and customer
                            ' name.
                            If rbC02.Checked = True Then
                                If CheckBox1.Checked = True Then
                                    cell = myRow.GetCell(0)
                                    cell.CellStyle = Style_Title3
                                    cell.SetCellValue(fw("進/退貨單號"))
                                Else
                                    cell = myRow.GetCell(0)
                                    cell.CellStyle = Style_Title3
                                    cell.SetCellValue(fw("進貨單號"))
                                End If
                                cell = myRow.GetCell(2)
                                cell.CellStyle = Style_Title3
                                cell.SetCellValue(fw("廠商名稱"))
                            Else
                                '將 column_index 設置為 'A'
                                cell = myRow.GetCell(0)
                                cell.CellStyle = Style_Title3
                                cell.SetCellValue(fw("銷退單號"))
                                '將 column_index 設置為 'C'
                                cell = myRow.GetCell(2)
                                cell.CellStyle = Style_Title3
                                cell.SetCellValue(fw("顧客名稱"))
                            End If
                            cell = myRow.GetCell(1)
                            cell.CellStyle = Style_Title3
                            cell.SetCellValue(fw("日期"))
                            cell = myRow.GetCell(3)
                            cell.CellStyle = Style_Title3
                            cell.SetCellValue(fw("聯絡資料"))
                            cell = myRow.GetCell(4)
                            cell.CellStyle = Style_Title3
                            cell.SetCellValue(fw("應付帳款"))
                            cell = myRow.GetCell(5)
                            cell.CellStyle = Style_Title3
                            cell.SetCellValue(fw("已付帳款"))
                            cell = myRow.GetCell(6)
                            cell.CellStyle = Style_Title3
                            cell.SetCellValue(fw("未付帳款"))

                            EndRow += 1
                            myRow = worksheet.CreateRow(EndRow)
                            CountRow += 1
                            ' ii and CountRow change here and in the loop, but nothing in this
                            ' method reads them.
                            ii = 5
                            chk1 = False
                        End If
                        ' Cells are created fresh for every data row for the same reason as in the
                        ' heading row, because GetCell is used to reach them.
                        For col As Integer = 0 To MaxCol
                            cell = myRow.CreateCell(col)
                        Next
                        '將 column_index 設置為 'A'
                        If tmpdt1.Rows(i).Item("cType") = "2" Then
                            cell = myRow.GetCell(0)
                            cell.CellStyle = Style_value
                            cell.SetCellValue(tmpdt1.Rows(i).Item("A01") & fw("(退回)"))
                        Else
                            cell = myRow.GetCell(0)
                            cell.CellStyle = Style_value
                            cell.SetCellValue(tmpdt1.Rows(i).Item("A01") & "")
                        End If
                        '將 column_index 設置為 'B'
                        cell = myRow.GetCell(1)
                        cell.CellStyle = Style_value
                        cell.SetCellValue(tmpdt1.Rows(i).Item("C01") & "")
                        '將 column_index 設置為 'C'
                        cell = myRow.GetCell(2)
                        cell.CellStyle = Style_value
                        cell.SetCellValue(tmpdt1.Rows(i).Item("C02N") & "")
                        '將 column_index 設置為 'D'
                        cell = myRow.GetCell(3)
                        cell.CellStyle = Style_value
                        cell.SetCellValue(tmpdt1.Rows(i).Item("cellphone") & "")

                        '將 column_index 設置為 'E'
                        cell = myRow.GetCell(4)
                        cell.CellStyle = Style_value2
                        ' Appending "" turns a DBNull column value into an empty string before
                        ' CDBL_X converts it. The same pattern protects the text columns above.
                        cell.SetCellValue(FormatRound(CDBL_X(tmpdt1.Rows(i).Item("C16") & ""), False))
                        cell = myRow.GetCell(5)
                        cell.CellStyle = Style_value2
                        cell.SetCellValue(FormatRound(CDBL_X(tmpdt1.Rows(i).Item("C17") & ""), False))
                        cell = myRow.GetCell(6)
                        cell.CellStyle = Style_value2
                        cell.SetCellValue(FormatRound(CDBL_X(tmpdt1.Rows(i).Item("Balance") & ""), False))
                        ' The Ps note goes in an eighth column only when ckPrnPs is checked. That
                        ' cell is created outside the 0 to MaxCol range, so it has no header and
                        ' no totals cell.
                        If ckPrnPs.Checked = True Then
                            cell = myRow.CreateCell(7)
                            cell.CellStyle = Style_value
                            cell.SetCellValue(tmpdt1.Rows(i).Item("Ps"))
                        End If
                        '加總計算=================================================
                        AmtMAX(5) += CDBL_X(tmpdt1.Rows(i).Item("C16") & "")
                        AmtMAX(6) += CDBL_X(tmpdt1.Rows(i).Item("C17") & "")
                        AmtMAX(7) += CDBL_X(tmpdt1.Rows(i).Item("Balance") & "")
                        '================================================
                        ii += 1

                        EndRow += 1
                        myRow = worksheet.CreateRow(EndRow)
                        ProgressBar1.Value += 1
                    Next i
                    Dim j As Integer
                    ' The totals row reuses the empty row left by the last loop pass. Its first
                    ' three cells stay blank but still get the top-border style, so the border
                    ' runs across the whole row.
                    For j = 0 To MaxCol
                        cell = myRow.CreateCell(j)
                    Next
                    cell = myRow.GetCell(0)
                    cell.CellStyle = style_blank2
                    cell.SetCellValue("")
                    cell = myRow.GetCell(1)
                    cell.CellStyle = style_blank2
                    cell.SetCellValue("")
                    cell = myRow.GetCell(2)
                    cell.CellStyle = style_blank2
                    cell.SetCellValue("")
                    cell = myRow.GetCell(3)
                    cell.CellStyle = style_blank2
                    cell.SetCellValue(fw("合  計 :"))
                    '將 column_index 設置為 'E'
                    cell = myRow.GetCell(4)
                    cell.CellStyle = style_blank3
                    cell.SetCellValue(FormatRound(AmtMAX(5), False))
                    cell = myRow.GetCell(5)
                    cell.CellStyle = style_blank3
                    cell.SetCellValue(FormatRound(AmtMAX(6), False))
                    cell = myRow.GetCell(6)
                    cell.CellStyle = style_blank3
                    cell.SetCellValue(FormatRound(AmtMAX(7), False))

                    ' Print setup: the given paper size code, landscape, gridlines shown and
                    ' printed, and 0.3 margins on every side. With FitToPage off, printing uses
                    ' the 100 percent scale, and the FitWidth and FitHeight values do not apply.
                    worksheet.PrintSetup.PaperSize = 9
                    worksheet.PrintSetup.Landscape = True
                    worksheet.VerticallyCenter = False
                    worksheet.HorizontallyCenter = False
                    worksheet.PrintSetup.FitWidth = 1
                    worksheet.PrintSetup.FitHeight = 1
                    worksheet.FitToPage = False
                    worksheet.PrintSetup.Scale = 100
                    worksheet.DisplayGridlines = True
                    worksheet.IsPrintGridlines = True
                    worksheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                    worksheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                    worksheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                    worksheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)
                    ' The workbook is written to memory first and its bytes are then copied to
                    ' disk.
                    workbook.Write(file) : file.Flush()
                    file.Position = 0
                    Dim SFD As String = ""
                    Dim myData = file.ToArray
                    ' The file name is a timestamp down to milliseconds, so repeated exports in
                    ' the same TEMP folder get different names.
                    SFD = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    'Save the document To disk. 
                    Dim fs As New FileStream(SFD, FileMode.Create)
                    fs.Write(myData, 0, myData.Length)
                    fs.Flush()
                    fs.Close()
                    Dim ERR11 As String = ""
                    ' If the opener fails, its message becomes the error description and is raised
                    ' into the inner Catch.
                    If pub_open_prnExcel(X1, SFD, ERR11) = False Then
                        Err.Description = ERR11
                        Err.Raise(1)
                    End If
                Catch ex As Exception
                    ' The inner Catch raises the error again, so all failures reach ShowMsg
                    ' through the single outer handler.
                    ErrStr = Strings.Right(ex.StackTrace.ToString, 4)
                    Err.Description = Err.Description & ""
                    Err.Raise(1)
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Runs on success, on error and when no rows were found, so the form never stays in
            ' its busy state. The DataTable is disposed here as well.
            cmdExcel.Visible = True
            Button2.Visible = True
            LinkLabel1.Visible = True
            ProgressBar1.Visible = False
            tmpdt1.Dispose()
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Opens help topic "12-06" for this screen.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp("12-06", "", "")
    End Sub

    ''' <summary>
    ''' Supplier lookup. The arrays are sized 0 to 3, and only indexes 1 to 3 are filled or read.
    ''' The lookup lists TBA006 rows with C19 = 'A', ordered by A01.
    ''' </summary>
    Private Sub txtC02_DoubleClick(sender As Object, e As EventArgs) Handles txtC02.DoubleClick
        Dim HK() As String = Nothing '搜尋視窗的抬頭
        Dim WH() As Double = Nothing '搜尋視窗的欄位寬度
        Dim HN() As String = Nothing '傳回值1
        Dim HF() As String = Nothing '傳回值2

        Dim AA As String = ""

        Dim SQL As String = ""

        AA = MBastIn.LanguageText("1298", "")

        ReDim HK(3)
        ReDim WH(3)
        ReDim HN(3)
        ReDim HF(3)

        HK(1) = fw("代碼") : WH(1) = CDbl("1")
        HK(2) = fw("名稱") : WH(2) = CDbl("1")
        HK(3) = fw("簡稱") : WH(3) = CDbl("1")

        SQL = " Select  a.A01,a.C01,a.C02 "
        SQL += " From TBA006 a Where 1=1  and a.C19='A' "
        SQL += " order by a.A01  "
        ' On a selection, the code (HN(1)) goes into txtC02 and the short name (HN(3)) into
        ' LabC02. Cancelling clears both, which removes the supplier filter from the query and
        ' from the sheet header.
        If frmSupplierQuest.gHelp(AA, SQL, HK, WH, HN, HF, "A", False) Then
            txtC02.Text = HN(1)
            LabC02.Text = HN(3)
        Else
            txtC02.Text = ""
            LabC02.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Customer lookup. The column layout and the SQL come from cusqryhead, and CP reports whether
    ''' a customer was picked.
    ''' </summary>
    Private Sub txtC04_DoubleClick(sender As Object, e As EventArgs) Handles txtC04.DoubleClick
        Dim HK() As String = Nothing '搜尋視窗的抬頭
        Dim WH() As Double = Nothing '搜尋視窗的欄位寬度
        Dim HN() As String = Nothing '傳回值1
        Dim HF() As String = Nothing '傳回值2
        Dim SqlQ As New DataTable
        Dim CP As Boolean = False
        Dim SG5 As String = ""

        Dim vstr5 As String = ""
        ' The text already typed in txtC04 is passed to the lookup as a starting value only while
        ' LinkLabel2 shows "顧客代碼". Otherwise an empty value is passed.
        If LinkLabel2.Text = "顧客代碼" Then
            cusqryhead(HK, WH, HN, HF, CP, SG5, vstr5, Nothing, Nothing, Nothing, "", False, False, Me.txtC04.Text)
        Else
            cusqryhead(HK, WH, HN, HF, CP, SG5, vstr5, Nothing, Nothing, Nothing, "", False, False, "")
        End If

        ' A pick fills the code from HN(1) and the name from HN(2). Anything else clears both,
        ' just like the supplier lookup.
        If CP = True Then
            txtC04.Text = HN(1)
            LabC04.Text = HN(2)
        Else
            txtC04.Text = ""
            LabC04.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Handles both radio buttons, so it runs for the button being unchecked and again for the one
    ''' being checked. Both runs give the same result because every setting depends only on the
    ''' current Checked states.
    ''' </summary>
    Private Sub rbC04_CheckedChanged(sender As Object, e As EventArgs) Handles rbC02.CheckedChanged, rbC04.CheckedChanged
        Dim MemoTxt1 As String = "(顧客名稱、電話、單號、備註)"
        Dim MemoTxt2 As String = "(廠商名稱、電話、單號、備註)"
        LinkLabel2.Visible = rbC04.Checked
        txtC04.Visible = rbC04.Checked
        LabC04.Visible = rbC04.Checked
        ' Both party filters are cleared on every switch, so a supplier code chosen in supplier
        ' mode can't leak into a customer-mode report and the reverse.
        txtC04.Text = ""
        LabC04.Text = ""
        lblC02.Visible = rbC02.Checked
        txtC02.Visible = rbC02.Checked
        LabC02.Visible = rbC02.Checked
        txtC02.Text = ""
        LabC02.Text = ""
        Label5.Visible = rbC02.Checked
        ComboType.Visible = rbC02.Checked
        LabC23.Visible = rbC02.Checked
        ComboC23.Visible = rbC02.Checked

        ' CheckBox1, the sort controls and ck1 apply only in supplier mode. Label3 switches its
        ' hint to list the fields the keyword search covers for the current party type.
        CheckBox1.Visible = rbC02.Checked
        If rbC02.Checked = True Then
            lkSort.Visible = True
            ComboSort.Visible = True
            ck1.Visible = True
            Label3.Text = MemoTxt2
        Else
            lkSort.Visible = False
            ComboSort.Visible = False
            ck1.Visible = False
            Label3.Text = MemoTxt1
        End If
    End Sub

End Class
