' Builds one Excel (.xls) receivables statement per customer with NPOI and saves them all in one
' new timestamped folder under prnTemp; the folder path goes back to the caller through
' reffineName. The input rows are sorted by customer code C04, and each change of code copies that
' customer's rows out and writes a sheet for them. Each sheet has title and customer-info rows, a
' column header, one row per document with amounts in columns 6 to 11, a totals row, a note, an
' optional signature line, and then column widths and print settings. Form controls choose the
' content: portrait printing, memo and remark checkboxes, signature printing, and ck1, which keeps
' only overdue rows. Memo lines come from dt, matched on 單號, and any exception ends the whole run
' with a message box.
Imports System.IO
Imports EzTooL.Fun_App
Imports EzTooL.Fun_Days
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 列印應收帳款明細表 20150207 增加顧客連絡人
    ''' </summary>
    Private Sub open_excel_cus_new2(ByRef sdtRS As DataTable, ByRef cTitle1 As String, ByRef cTitle As String, dt As DataTable, ByRef reffineName As String)
        ' Running totals for one customer's sheet. Only indexes 6 to 11 are used, and each matches
        ' the amount column it is summed from and printed under in the totals row.
        Dim nMoney(12) As Double
        Dim i As Integer
        ' The Sds used throughout the code is this same sDs variable, because Visual Basic names
        ' ignore case; it carries each cell's text before that text is written. sTs builds up the
        ' memo text for the current sales number.
        Dim sDs As String, sTs As String = ""
        ' tr1, tr3, tr4 and tr5 hold the freight, overall discount, untaxed amount and tax read
        ' from the detail lines of a sales number; tr6 holds the sum of tr4 and tr5.
        Dim tr1 As String = "", tr3 As String = "", tr4 As String = "", tr5 As String = "", tr6 As String = ""
        ' True while the header block still has to be written for the current customer's sheet. It
        ' is set again for each new customer and cleared once the column header row is done.
        Dim bPrnT = True
        ' The last non-empty sales number (A01) whose detail cells and memo were written. It is
        ' declared once per call and is not reset between customers.
        Dim bl13Total As String = ""
        Dim dtNew As New DataTable
        ' Customer code of the group being printed. It starts as a sentinel, so the first row's
        ' code differs from it and opens the first workbook.
        Dim SNO As String = "TempData"
        ' True until the output folder exists. The folder is created once per call and every
        ' customer's file is saved into it.
        Dim bF1 As Boolean = True
        ' Portrait printing forces the three hide options on. As a result, columns 7, 9 and 10 are
        ' set to zero width near the end of every sheet.
        If CheckCol_直印_2.Checked = True Then
            CheckCol_應退_2.Checked = True
            CheckCol_應收未清_2.Checked = True
            CheckCol_應退已清_2.Checked = True
        End If
        ' Cleared first so the caller gets an empty path when nothing reaches the folder step, for
        ' example when the input table has no rows.
        reffineName = ""
        Try
            ' Sorting by C04 puts each customer's rows next to each other, which the SNO change
            ' test below relies on. CopyToDataTable throws when the query yields no rows, so an
            ' empty input goes straight to the Catch at the bottom.
            dtNew = (From x In sdtRS Order By x("C04")).CopyToDataTable
            ' Every row of the sorted copy is visited, but only the first row of each customer
            ' code does any work. That visit prints the customer's whole group, and the group's
            ' other rows fall through without effect.
            For Each dr As Object In dtNew.Rows
                ' The totals are reset on every visited row. Because a whole group is summed and
                ' printed within a single visit, this still gives exactly one total per customer.
                nMoney(6) = 0
                nMoney(7) = 0
                nMoney(8) = 0
                nMoney(9) = 0
                nMoney(10) = 0
                nMoney(11) = 0
                If SNO <> dr("C04").ToString.Trim Then
                    SNO = dr("C04").ToString.Trim
                    bPrnT = True
                    ' Clear empties the table the caller passed in, but dtNew is a separate copy,
                    ' so the outer loop is not affected. The next line points the ByRef parameter
                    ' at this customer's subset, so after the call the caller's variable refers to
                    ' the last customer's table.
                    sdtRS.Clear()
                    sdtRS = (From x In dtNew Where x("C04").ToString.Trim = SNO).CopyToDataTable
                    '20150306檢查資料筆數
                    Dim row_no As Integer = 0
                    '列印的excel_col_no_欄數
                    Dim excel_col_no As Integer = 12
                    ' A fresh workbook is made for each customer and becomes its own .xls file at
                    ' the end of this block. Each row below gets cells 0 to excel_col_no (12),
                    ' which makes 13 columns.
                    Dim excel_book As New HSSFWorkbook()
                    Dim get_excel As New MemoryStream()
                    Dim excel_sheet As HSSFSheet = excel_book.CreateSheet()
                    '設置excel字體檔案設定
                    Dim excel_font_9 As HSSFFont = excel_book.CreateFont()
                    Dim excel_font_10 As HSSFFont = excel_book.CreateFont()
                    Dim excel_font_12 As HSSFFont = excel_book.CreateFont()
                    Dim excel_font_14 As HSSFFont = excel_book.CreateFont()
                    ' fun_excel_font receives the size and bold flag shown here. The font named
                    ' excel_font_9 gets size 10 without bold, and excel_font_10 gets size 10 with
                    ' bold.
                    Call fun_excel_font(excel_font_9, 10, False, 0)
                    Call fun_excel_font(excel_font_10, 10, True, 0)
                    Call fun_excel_font(excel_font_12, 12, True, 0)
                    Call fun_excel_font(excel_font_14, 14, True, 0)
                    '設置excel欄位顏色及格式設定
                    Dim excelstyle_line_box_100 As HSSFCellStyle = excel_book.CreateCellStyle()
                    Dim excelstyle_line_box_9 As HSSFCellStyle = excel_book.CreateCellStyle()
                    Dim excelstyle_line_box_10 As HSSFCellStyle = excel_book.CreateCellStyle()
                    Dim excelstyle_title_14 As HSSFCellStyle = excel_book.CreateCellStyle()
                    Dim excelstyle_line_unbox_12 As HSSFCellStyle = excel_book.CreateCellStyle()
                    Dim excelstyle_line_unbox_14 As HSSFCellStyle = excel_book.CreateCellStyle()
                    Dim excelstyle_line_box_9_ps As HSSFCellStyle = excel_book.CreateCellStyle()
                    Dim excelstyle_line_box_10_ps As HSSFCellStyle = excel_book.CreateCellStyle()
                    Dim excelstyle_line_box_9_cs As HSSFCellStyle = excel_book.CreateCellStyle()
                    Dim excelstyle_line_box_9_money As HSSFCellStyle = excel_book.CreateCellStyle()
                    Dim excelstyle_line_unbox_100 As HSSFCellStyle = excel_book.CreateCellStyle()
                    Dim excelstyle_line_box_10_money As HSSFCellStyle = excel_book.CreateCellStyle()
                    Dim excelDateFormat As HSSFDataFormat = excel_book.CreateDataFormat()
                    ' Centred title style using the 14-point bold font. It is used for the two
                    ' report titles and for the signature line.
                    With excelstyle_title_14
                        .VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                        .Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                        .SetFont(excel_font_14)
                    End With
                    '標題及中文部分
                    '全部對齊
                    With excelstyle_line_unbox_12
                        .VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                        .Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                        .SetFont(excel_font_12)
                    End With
                    ' Column-header style: top and bottom borders, with the bold size-10 font
                    ' centred.
                    With excelstyle_line_box_9
                        .BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                        .BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                        .VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                        .Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                        .SetFont(excel_font_10)
                    End With
                    ' Totals-row style with a top border only, so one line runs across the whole
                    ' totals row.
                    With excelstyle_line_box_10
                        .BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                        .VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                        .Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                        .SetFont(excel_font_10)
                    End With
                    ' Plain centred style for the sales number, return number, date and
                    ' payment-method cells.
                    With excelstyle_line_box_100
                        .VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                        .Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                        .SetFont(excel_font_9)
                    End With
                    With excelstyle_line_box_9_ps
                        .VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                        .Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                        .SetFont(excel_font_9)
                    End With
                    ' Left-aligned wrapping style for the customer and memo cells, whose text can
                    ' contain line breaks.
                    With excelstyle_line_box_9_cs
                        .VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                        .Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                        .WrapText = True
                        .SetFont(excel_font_9)
                    End With
                    '數字對齊
                    With excelstyle_line_box_10_ps
                        .VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                        .Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                        .SetFont(excel_font_9)
                    End With
                    ' Both amount styles use the number format that FormatData returns; the totals
                    ' version also draws a top border.
                    With excelstyle_line_box_9_money
                        .VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                        .Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                        .SetFont(excel_font_9)
                        .DataFormat = excelDateFormat.GetFormat(FormatData())
                    End With
                    With excelstyle_line_box_10_money
                        .BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                        .VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                        .Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                        .SetFont(excel_font_9)
                        .DataFormat = excelDateFormat.GetFormat(FormatData())
                    End With
                    ' The first sheet row is created here because the header branch fills rowTR
                    ' before it creates any row of its own.
                    Dim rowTR As HSSFRow = excel_sheet.CreateRow(row_no)
                    Dim CelTR As HSSFCell
                    For i = 0 To sdtRS.Rows.Count - 1
                        If bPrnT Then
                            '標題開始建置
                            For nCol = 0 To excel_col_no
                                ' NPOI's GetCell returns Nothing for a cell that was never
                                ' created. For that reason every row creates cells 0 to
                                ' excel_col_no before GetCell is used to style and fill them.
                                Dim cellTR As HSSFCell = rowTR.CreateCell(nCol)
                            Next
                            CelTR = rowTR.GetCell(0)
                            CelTR.CellStyle = excelstyle_title_14
                            CelTR.SetCellValue(cTitle1)
                            ' Called on columns 0 through excel_col_no of the title row; the same
                            ' call follows each full-width header line.
                            Call setCellDataType(excel_sheet, row_no, 0, row_no, excel_col_no)
                            row_no += 1
                            '第二行標題
                            rowTR = excel_sheet.CreateRow(row_no)
                            '標題開始建置
                            For nCol = 0 To excel_col_no
                                Dim cellTR As HSSFCell = rowTR.CreateCell(nCol)
                            Next
                            CelTR = rowTR.GetCell(0)
                            CelTR.CellStyle = excelstyle_title_14
                            CelTR.SetCellValue(cTitle)
                            Call setCellDataType(excel_sheet, row_no, 0, row_no, excel_col_no)
                            row_no += 1
                            '第三行標題列印日期
                            If PuC109 = "B" Then
                                ' When PuC109 is "B", the warehouse name from ComboWarehouse is
                                ' left off the print-date line.
                                Sds = fw("列印日期:") & Cdays()
                            Else
                                Sds = fw("列印日期:") & Cdays() & fw(" 據點:") & ComboWarehouse.Text
                            End If
                            rowTR = excel_sheet.CreateRow(row_no)
                            '標題開始建置
                            For nCol = 0 To excel_col_no
                                Dim cellTR As HSSFCell = rowTR.CreateCell(nCol)
                            Next
                            CelTR = rowTR.GetCell(0)
                            CelTR.CellStyle = excelstyle_line_unbox_12
                            CelTR.SetCellValue(Sds)
                            Call setCellDataType(excel_sheet, row_no, 0, row_no, excel_col_no)
                            row_no += 1
                            '標題開始建置第四行

                            Dim sStrC308 As String = ""
                            ' The keyword clause is added to the date-range line only when txtKW
                            ' contains text.
                            If txtKW.Text.Trim = "" Then
                                sStrC308 &= ""
                            Else
                                sStrC308 &= fw("，關鍵字: ") & txtKW.Text.Trim & ""
                            End If

                            Sds = fw("日期區間:") & TxtDay1.Text & "~" & TxtDay2.Text & sStrC308
                            '標題開始建置第五行
                            rowTR = excel_sheet.CreateRow(row_no)
                            '標題開始建置
                            For nCol = 0 To excel_col_no
                                Dim cellTR As HSSFCell = rowTR.CreateCell(nCol)
                            Next
                            CelTR = rowTR.GetCell(0)
                            CelTR.CellStyle = excelstyle_line_unbox_12
                            CelTR.SetCellValue(Sds)
                            Call setCellDataType(excel_sheet, row_no, 0, row_no, excel_col_no)
                            ' The customer line comes from the group's first row: the name, then
                            ' each non-empty phone, e-mail and address after commas, with Mailno
                            ' in parentheses. In portrait mode the e-mail and address are left out
                            ' here and printed on their own rows below.
                            Sds = fw("顧客資訊:") & sdtRS.Rows(i)("C04N").ToString.Trim
                            If Trim(sdtRS.Rows(i)("cellphone1") & "") <> "" Then
                                Sds &= "," & Trim(sdtRS.Rows(i)("cellphone1") & "")
                            End If
                            If Trim(sdtRS.Rows(i)("cellphone2") & "") <> "" Then
                                Sds &= "," & Trim(sdtRS.Rows(i)("cellphone2") & "")
                            End If
                            '顧客列印版的 不印出連絡人地址 20151019
                            If CheckCol_直印_2.Checked = False Then
                                If Trim(sdtRS.Rows(i)("Email") & "") <> "" Then
                                    Sds &= "," & Trim(sdtRS.Rows(i)("Email") & "")
                                End If
                            End If
                            If Trim(sdtRS.Rows(i)("Mailno") & "") <> "" Then
                                Sds &= ",(" & Trim(sdtRS.Rows(i)("Mailno") & "") & ")"
                            End If
                            If CheckCol_直印_2.Checked = False Then
                                If Trim(sdtRS.Rows(i)("Address") & "") <> "" Then
                                    Sds &= "," & Trim(sdtRS.Rows(i)("Address") & "")
                                End If
                            End If
                            row_no += 1
                            '標題開始建置第六行
                            rowTR = excel_sheet.CreateRow(row_no)
                            '標題開始建置
                            For nCol = 0 To excel_col_no
                                Dim cellTR As HSSFCell = rowTR.CreateCell(nCol)
                            Next
                            CelTR = rowTR.GetCell(0)
                            CelTR.CellStyle = excelstyle_line_unbox_12
                            CelTR.SetCellValue(Sds)
                            Call setCellDataType(excel_sheet, row_no, 0, row_no, excel_col_no)
                            '標題開始建置第七行 顧客郵遞 20151006
                            If CheckCol_直印_2.Checked Then
                                ' These rows appear only in portrait mode, and each one only when
                                ' its field is non-empty. So the header block is five to seven
                                ' rows tall before the column header.
                                If Trim(sdtRS.Rows(i)("Email") & "") <> "" Then
                                    row_no += 1
                                    rowTR = excel_sheet.CreateRow(row_no)
                                    '標題開始建置
                                    For nCol = 0 To excel_col_no
                                        Dim cellTR As HSSFCell = rowTR.CreateCell(nCol)
                                    Next
                                    CelTR = rowTR.GetCell(0)
                                    CelTR.CellStyle = excelstyle_line_unbox_12
                                    CelTR.SetCellValue("顧客mail:" & Trim(sdtRS.Rows(i)("Email") & ""))
                                    Call setCellDataType(excel_sheet, row_no, 0, row_no, excel_col_no)
                                End If
                                If Trim(sdtRS.Rows(i)("Address") & "") <> "" Then
                                    row_no += 1
                                    rowTR = excel_sheet.CreateRow(row_no)
                                    '標題開始建置
                                    For nCol = 0 To excel_col_no
                                        Dim cellTR As HSSFCell = rowTR.CreateCell(nCol)
                                    Next
                                    CelTR = rowTR.GetCell(0)
                                    CelTR.CellStyle = excelstyle_line_unbox_12
                                    CelTR.SetCellValue("顧客地址:" & Trim(sdtRS.Rows(i)("Address") & ""))
                                    Call setCellDataType(excel_sheet, row_no, 0, row_no, excel_col_no)
                                End If
                            End If
                            '標題完成
                            row_no += 1
                            '設定標題的顯示
                            rowTR = excel_sheet.CreateRow(row_no)
                            '標題開始建置
                            For nCol = 0 To excel_col_no
                                Dim cellTR As HSSFCell = rowTR.CreateCell(nCol)
                            Next
                            ' A taller row so that the two-line labels in this header fit.
                            rowTR.HeightInPoints = 29
                            Sds = fw("銷售單號")
                            CelTR = rowTR.GetCell(0)
                            CelTR.CellStyle = excelstyle_line_box_9
                            CelTR.SetCellValue(Sds)
                            Sds = fw("銷退單號")
                            CelTR = rowTR.GetCell(1)
                            CelTR.CellStyle = excelstyle_line_box_9
                            CelTR.SetCellValue(Sds)
                            Sds = fw("顧客名稱")
                            ' Cells 0 to 5 are headed sales number, return number, date, customer
                            ' name, entry staff and payment method. The customer cell 3 is written
                            ' before the date cell 2.
                            CelTR = rowTR.GetCell(3)
                            CelTR.CellStyle = excelstyle_line_box_9
                            CelTR.SetCellValue(Sds)
                            Sds = fw("日期")
                            CelTR = rowTR.GetCell(2)
                            CelTR.CellStyle = excelstyle_line_box_9
                            CelTR.SetCellValue(Sds)
                            Sds = fw("打單人員")
                            CelTR = rowTR.GetCell(4)
                            CelTR.CellStyle = excelstyle_line_box_9
                            CelTR.SetCellValue(Sds)
                            Sds = fw("收款方式")
                            CelTR = rowTR.GetCell(5)
                            CelTR.CellStyle = excelstyle_line_box_9
                            CelTR.SetCellValue(Sds)
                            ' Column 6 is headed with ComType's text only when a type is selected,
                            ' rbC04 is checked and the type is not "00003". In every other case it
                            ' uses the default receivable label.
                            If ComType.SelectedValue <> "" And rbC04.Checked Then
                                If ComType.SelectedValue = "00003" Then
                                    Sds = fw("應收") & vbNewLine & fw("帳款")
                                Else
                                    Sds = fw("應收 ") & vbNewLine & ComType.Text.Trim
                                End If
                            Else
                                Sds = fw("應收") & vbNewLine & fw("帳款")
                            End If
                            CelTR = rowTR.GetCell(6)
                            CelTR.CellStyle = excelstyle_line_box_9
                            ' WrapText is set on the shared excelstyle_line_box_9 object. It
                            ' therefore applies to every cell that uses this style, not only to
                            ' this one.
                            CelTR.CellStyle.WrapText = True
                            CelTR.SetCellValue(Sds)
                            Sds = fw("應退") & vbNewLine & fw("帳款")
                            CelTR = rowTR.GetCell(7)
                            CelTR.CellStyle = excelstyle_line_box_9
                            CelTR.CellStyle.WrapText = True
                            CelTR.SetCellValue(Sds)
                            Sds = fw("應收") & vbNewLine & fw("已結清")
                            CelTR = rowTR.GetCell(8)
                            CelTR.CellStyle = excelstyle_line_box_9
                            CelTR.CellStyle.WrapText = True
                            CelTR.SetCellValue(Sds)
                            Sds = fw("應收") & vbNewLine & fw("未結清")
                            CelTR = rowTR.GetCell(9)
                            CelTR.CellStyle = excelstyle_line_box_9
                            CelTR.CellStyle.WrapText = True
                            CelTR.SetCellValue(Sds)
                            Sds = fw("應退") & vbNewLine & fw("已結清")
                            CelTR = rowTR.GetCell(10)
                            CelTR.CellStyle = excelstyle_line_box_9
                            CelTR.CellStyle.WrapText = True
                            CelTR.SetCellValue(Sds)
                            Sds = fw("應退") & vbNewLine & fw("未結清")
                            CelTR = rowTR.GetCell(11)
                            CelTR.CellStyle = excelstyle_line_box_9
                            CelTR.CellStyle.WrapText = True
                            CelTR.SetCellValue(Sds)
                            '20150409 增加購買摘要 的column
                            If ckMemo.Checked = True Then
                                ' Column 12 heading: memo and due date joined by │ when ckMemo and
                                ' ck1 are both on, only one of them when just one is on, and blank
                                ' when neither is.
                                If ck1 = True Then
                                    Sds = fw("購買摘要│收款期限")
                                Else
                                    Sds = fw("購買摘要")
                                End If
                            Else
                                If ck1 = True Then
                                    Sds = fw("收款期限")
                                Else
                                    Sds = ""
                                End If
                            End If
                            CelTR = rowTR.GetCell(12)
                            CelTR.CellStyle = excelstyle_line_box_9
                            CelTR.SetCellValue(Sds)
                            '標題阻斷完成
                            row_no += 1
                            bPrnT = False
                        End If
                        Dim print_ar_data As String = ""
                        ' With ck1 on, only overdue rows are printed and their due date is added
                        ' to the memo. Rows dropped with Continue For add nothing to the totals
                        ' and do not advance ProgressBar1.
                        If ck1 = True Then
                            '收款期限判斷 1.其餘欄位有值納入，如:日期如為空則不納入 2.改抓抬頭的收款期限
                            Dim nTerm As Integer = 0
                            ' A datei value of -1 drops the row, 0 falls back to the default term
                            ' in PuC746, and any other value is used as the term in days.
                            If CDBL_X(sdtRS.Rows(i)("datei")) = -1 Then
                                Continue For
                            ElseIf CDBL_X(sdtRS.Rows(i)("datei")) = 0 Then
                                nTerm = CInt(PuC746)
                            Else
                                nTerm = CInt(CDBL_X(sdtRS.Rows(i)("datei")))
                            End If
                            ' Rows whose C01 is not a date, or whose balance is zero, are dropped
                            ' before a due date is worked out.
                            If Not IsDate(sdtRS.Rows(i)("C01")) Then Continue For
                            If CDBL_X(sdtRS.Rows(i)("Balance")) = 0 Then Continue For
                            ' The due date is C01 plus the term in days. Example: a document dated
                            ' 40 days ago with a 30-day term fell due 10 days ago and is printed;
                            ' with a 45-day term the due date is still in the future, so the row
                            ' is skipped.
                            Dim NTermdate As Date = DateAdd(DateInterval.Day, nTerm, Convert.ToDateTime(sdtRS.Rows(i)("C01")))
                            If NTermdate > Today Then Continue For
                            '客戶名稱是空方框的略過
                            If (sdtRS.Rows(i)("C04N") & "") = "" Then
                                ' Rows with an empty customer name C04N are skipped as well.
                                print_ar_data = ""
                                Continue For
                            Else
                                ' The │ prefix matches the separator in the column 12 heading. The
                                ' invariant culture keeps the slashes in the date independent of
                                ' regional settings.
                                print_ar_data = "│" & NTermdate.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                            End If
                        End If

                        '建置資料來源
                        rowTR = excel_sheet.CreateRow(row_no)
                        '標題開始建置
                        For nCol = 0 To excel_col_no
                            Dim cellTR As HSSFCell = rowTR.CreateCell(nCol)
                        Next
                        ' The six amount fields are written back in place as CDBL_X results. The
                        ' cell values and running totals further down then read these converted
                        ' values.
                        sdtRS.Rows(i)("C37") = CDBL_X(sdtRS.Rows(i)("C37"))
                        sdtRS.Rows(i)("C38") = CDBL_X(sdtRS.Rows(i)("C38"))
                        sdtRS.Rows(i)("re1") = CDBL_X(sdtRS.Rows(i)("re1"))
                        sdtRS.Rows(i)("re2") = CDBL_X(sdtRS.Rows(i)("re2"))
                        sdtRS.Rows(i)("re3") = CDBL_X(sdtRS.Rows(i)("re3"))
                        sdtRS.Rows(i)("Balance") = CDBL_X(sdtRS.Rows(i)("Balance"))
                        '收款期限
                        If CDBL_X(sdtRS.Rows(i)("C37")) = 0 Then
                            Sds = ""
                        Else
                            Sds = sdtRS.Rows(i)("ARType") & ""
                        End If
                        ' The payment method ARType appears in column 5 only when the receivable
                        ' amount C37 is non-zero.
                        CelTR = rowTR.GetCell(5)
                        CelTR.CellStyle = excelstyle_line_box_100
                        CelTR.SetCellValue(Sds)
                        Dim dC01, sDia, sC34, sc04N, sC05n As String
                        'sC04n給EXCEL上的CELL
                        dC01 = sdtRS.Rows(i)("A01") & "" : sDia = sdtRS.Rows(i)("reno") & ""
                        sC34 = sdtRS.Rows(i)("C01") & "" : sc04N = "" : sC05n = sdtRS.Rows(i)("C05N") & ""
                        '顧客資料 20150408
                        If Trim(sdtRS.Rows(i)("C04N") & "") <> "" Then
                            sc04N &= Trim(sdtRS.Rows(i)("C04N") & "")
                        End If
                        '20150409 增加另行列出 顧客連絡方式 及 顧客地址
                        If ckMemo.Checked = True Then
                            ' With ckMemo on, each phone number is added to the customer cell on
                            ' its own line. These lines also count in the row-height calculation
                            ' further down.
                            If Trim(sdtRS.Rows(i)("cellphone1") & "") <> "" Then
                                sc04N &= vbNewLine & Trim(sdtRS.Rows(i)("cellphone1") & "")
                            End If
                            If Trim(sdtRS.Rows(i)("cellphone2") & "") <> "" Then
                                sc04N &= vbNewLine & Trim(sdtRS.Rows(i)("cellphone2") & "")
                            End If
                        End If
                        '單號不同是才印以下資料 最後一筆是有3筆以上的資料
                        If bl13Total <> sdtRS.Rows(i)("A01").ToString.Trim And sdtRS.Rows(i)("A01").ToString.Trim <> "" Then
                            ' Detail cells and the memo are written only on the first row of each
                            ' non-empty sales number. Later rows with the same A01 get only the
                            ' payment-method and amount columns.
                            sTs = ""
                            bl13Total = sdtRS.Rows(i)("A01").ToString.Trim
                            ' This query over dt is deferred: it runs only when ckMemo is on and
                            ' the loop below enumerates it.
                            Dim drData = From x In dt Where x("單號").ToString.Trim = bl13Total
                            If ckMemo.Checked = True Then
                                tr1 = 0 : tr3 = 0 : tr4 = 0 : tr5 = 0
                                ' Each detail line becomes "[code]name quantity*price=amount",
                                ' with every number passed through FormatRound. A discount percent
                                ' is added when it is not 100, and a combination-item tag is added
                                ' when present; lines are joined with line breaks.
                                For Each dc As DataRow In drData
                                    If sTs <> "" Then sTs = sTs & vbNewLine
                                    sTs = sTs & "[" & dc("產品代號").ToString.Trim & "]" & _
                                                dc("產品名稱").ToString.Trim & " " & _
                                                FormatRound(dc("數量").ToString.Trim) & "*" & _
                                                FormatRound(dc("單價").ToString.Trim) & "=" & _
                                                FormatRound(dc("金額").ToString.Trim)
                                    If dc("折扣數").ToString.Trim <> "" Then
                                        If CDBL_X(dc("折扣數").ToString.Trim) <> 100 Then
                                            sTs = sTs & "(" & FormatRound(dc("折扣數").ToString.Trim) & "%)"
                                        End If
                                    End If
                                    If dc("組合品").ToString.Trim <> "" Then
                                        sTs = sTs & "[組合品:" & dc("組合品").ToString.Trim & "]"
                                    End If
                                    ' These values are overwritten on every detail line, so the
                                    ' freight, discount, untaxed and tax figures printed are those
                                    ' of the last matching line.
                                    tr1 = FormatRound(dc("運費").ToString.Trim)
                                    tr3 = FormatRound(dc("折扣金額").ToString.Trim)
                                    tr4 = FormatRound(dc("未稅額").ToString.Trim)
                                    tr5 = FormatRound(dc("稅額").ToString.Trim)
                                Next
                                If CDBL_X(tr1) <> 0 Then
                                    sTs = sTs & vbNewLine & fw("運費收入") & ":" & tr1
                                End If
                                If CDBL_X(tr3) <> 0 And CDBL_X(tr1) = 0 Then
                                    sTs = sTs & vbNewLine & fw("總額折扣") & ":" & tr3
                                ElseIf CDBL_X(tr1) <> 0 Or CDBL_X(tr1) <> 0 Then
                                    sTs = sTs & "，" & fw("總額折扣") & ":" & tr3
                                End If
                                ' The tax-inclusive figure is the untaxed amount plus the tax; for
                                ' example, 100 and 5 give 105. This line is added only when the
                                ' untaxed amount is non-zero.
                                If CDBL_X(tr4) <> 0 Then
                                    tr6 = Convert.ToString(CDBL_X(tr4) + CDBL_X(tr5))
                                    sTs = sTs & vbNewLine & fw("未稅額:") & tr4
                                    sTs = sTs & fw(" 稅額:") & tr5
                                    sTs = sTs & fw(" 含稅額:") & tr6
                                End If
                            End If
                            ' The due date from the ck1 branch is added whether or not ckMemo is
                            ' on; it is empty when ck1 is off.
                            sTs = sTs & print_ar_data
                            ' Counts this customer's rows that share the sales number in 單號. Both
                            ' branches fill cells 0 to 4 and 12 the same way; the multi-row branch
                            ' also sets WrapText on the shared excelstyle_line_box_9_cs style.
                            If (From x In sdtRS Where x("單號").ToString.Trim = bl13Total).Count = 1 Then
                                Sds = dC01
                                CelTR = rowTR.GetCell(0)
                                CelTR.CellStyle = excelstyle_line_box_100
                                CelTR.SetCellValue(Sds)
                                Sds = sDia
                                CelTR = rowTR.GetCell(1)
                                CelTR.CellStyle = excelstyle_line_box_100
                                CelTR.SetCellValue(Sds)
                                Sds = sC34
                                CelTR = rowTR.GetCell(2)
                                CelTR.CellStyle = excelstyle_line_box_100
                                CelTR.SetCellValue(Sds)
                                Sds = sc04N
                                CelTR = rowTR.GetCell(3)
                                CelTR.CellStyle = excelstyle_line_box_9_cs
                                CelTR.SetCellValue(Sds)
                                Sds = sC05n
                                CelTR = rowTR.GetCell(4)
                                CelTR.CellStyle = excelstyle_line_box_9_cs
                                CelTR.SetCellValue(Sds)
                                ' With ckPrnPs on, a non-empty Ps remark is added to the memo on
                                ' its own line.
                                If ckPrnPs.Checked = True Then
                                    If Trim(sdtRS.Rows(i)("Ps") & "") <> "" Then
                                        sTs = sTs & vbNewLine & "[備註]" & Trim(sdtRS.Rows(i)("Ps") & "")
                                    End If
                                End If
                                Sds = sTs
                                CelTR = rowTR.GetCell(12)
                                CelTR.CellStyle = excelstyle_line_box_9_cs
                                CelTR.SetCellValue(Sds)
                                If ckMemo.Checked = True Then
                                    ' The row height follows whichever has more lines, the memo or
                                    ' the customer cell. Example: a three-line memo and a two-line
                                    ' customer cell give memoLen 3, so the height becomes 5 ×
                                    ' DefaultRowHeight / 15 points.
                                    Dim MemoLenA() As String = Split(sTs, vbNewLine)
                                    Dim MemoLenB() As String = Split(sc04N, vbNewLine)
                                    Dim memoLen As Integer
                                    If MemoLenA.Length >= MemoLenB.Length Then
                                        memoLen = MemoLenA.Length
                                    Else
                                        memoLen = MemoLenB.Length
                                    End If
                                    If memoLen <> 0 And memoLen > 0 Then
                                        rowTR.HeightInPoints = (memoLen + 2) * excel_sheet.DefaultRowHeight / 15
                                    End If
                                End If
                            Else
                                'EXCEL start
                                Sds = dC01
                                CelTR = rowTR.GetCell(0)
                                CelTR.CellStyle = excelstyle_line_box_100
                                CelTR.SetCellValue(Sds)
                                Sds = sDia
                                CelTR = rowTR.GetCell(1)
                                CelTR.CellStyle = excelstyle_line_box_100
                                CelTR.SetCellValue(Sds)
                                Sds = sC34
                                CelTR = rowTR.GetCell(2)
                                CelTR.CellStyle = excelstyle_line_box_100
                                CelTR.SetCellValue(Sds)
                                Sds = sc04N
                                CelTR = rowTR.GetCell(3)
                                CelTR.CellStyle = excelstyle_line_box_9_cs
                                CelTR.SetCellValue(Sds)
                                Sds = sC05n
                                CelTR = rowTR.GetCell(4)
                                CelTR.CellStyle = excelstyle_line_box_9_cs
                                CelTR.SetCellValue(Sds)
                                If ckPrnPs.Checked = True Then
                                    If Trim(sdtRS.Rows(i)("Ps") & "") <> "" Then
                                        sTs = sTs & vbNewLine & "[備註]" & Trim(sdtRS.Rows(i)("Ps") & "")
                                    End If
                                End If
                                Sds = sTs
                                CelTR = rowTR.GetCell(12)
                                CelTR.CellStyle = excelstyle_line_box_9_cs
                                CelTR.CellStyle.WrapText = True
                                CelTR.SetCellValue(Sds)
                                If ckMemo.Checked = True Then
                                    Dim MemoLenA() As String = Split(sTs, vbNewLine)
                                    Dim MemoLenB() As String = Split(sc04N, vbNewLine)
                                    Dim memoLen As Integer
                                    If MemoLenA.Length >= MemoLenB.Length Then
                                        memoLen = MemoLenA.Length
                                    Else
                                        memoLen = MemoLenB.Length
                                    End If
                                    If memoLen <> 0 And memoLen > 0 Then
                                        rowTR.HeightInPoints = (memoLen + 2) * excel_sheet.DefaultRowHeight / 15
                                    End If
                                End If
                            End If
                        End If
                        ' Runs only while no sales number has been printed yet in this call. Such
                        ' rows get the detail cells in the non-wrapping ps style, and a memo that
                        ' holds at most the remark.
                        If bl13Total = "" Then
                            Dim sLinkOption As String = ""
                            If ckMemo.Checked = True Then
                                sLinkOption = ""
                            Else
                                If Trim(sdtRS.Rows(i)("cellphone1") & "") <> "" Then
                                    sLinkOption = Trim(sdtRS.Rows(i)("cellphone1") & "")
                                End If
                                If Trim(sdtRS.Rows(i)("cellphone2") & "") <> "" Then
                                    If sLinkOption <> "" Then sLinkOption = sLinkOption & " "
                                    sLinkOption = sLinkOption & Trim(sdtRS.Rows(i)("cellphone2") & "")
                                End If
                            End If
                            Sds = dC01
                            CelTR = rowTR.GetCell(0)
                            CelTR.CellStyle = excelstyle_line_box_100
                            CelTR.SetCellValue(Sds)
                            Sds = sDia
                            CelTR = rowTR.GetCell(1)
                            CelTR.CellStyle = excelstyle_line_box_100
                            CelTR.SetCellValue(Sds)
                            Sds = sC34
                            CelTR = rowTR.GetCell(2)
                            CelTR.CellStyle = excelstyle_line_box_100
                            CelTR.SetCellValue(Sds)
                            Sds = sc04N
                            CelTR = rowTR.GetCell(3)
                            CelTR.CellStyle = excelstyle_line_box_9_ps
                            CelTR.SetCellValue(Sds)
                            Sds = sC05n
                            CelTR = rowTR.GetCell(4)
                            CelTR.CellStyle = excelstyle_line_box_9_ps
                            CelTR.SetCellValue(Sds)
                            Sds = ""
                            If ckPrnPs.Checked = True Then
                                If Trim(sdtRS.Rows(i)("Ps") & "") <> "" Then
                                    ' Sds starts empty, so a printed remark begins with a line
                                    ' break.
                                    Sds = Sds & vbNewLine & "[備註]" & Trim(sdtRS.Rows(i)("Ps") & "")
                                End If
                            End If
                            CelTR = rowTR.GetCell(12)
                            CelTR.CellStyle = excelstyle_line_box_9_ps
                            CelTR.CellStyle.WrapText = True
                            CelTR.SetCellValue(Sds)
                        End If

                        ' The amount columns follow the header: 6 is C37 receivable, 7 is re1
                        ' refund, 8 is C38 receivable settled, 9 is Balance receivable unsettled,
                        ' 10 is re2 refund settled, and 11 is re3 refund unsettled.
                        Sds = CDBL_X(sdtRS.Rows(i)("C37"))
                        CelTR = rowTR.GetCell(6)
                        CelTR.CellStyle = excelstyle_line_box_9_money
                        CelTR.SetCellValue(FormatRound(Sds))
                        Sds = CDBL_X(sdtRS.Rows(i)("re1"))
                        CelTR = rowTR.GetCell(7)
                        CelTR.CellStyle = excelstyle_line_box_9_money
                        CelTR.SetCellValue(FormatRound(Sds))
                        Sds = CDBL_X(sdtRS.Rows(i)("C38"))
                        CelTR = rowTR.GetCell(8)
                        CelTR.CellStyle = excelstyle_line_box_9_money
                        CelTR.SetCellValue(FormatRound(Sds))
                        Sds = CDBL_X(sdtRS.Rows(i)("Balance"))
                        CelTR = rowTR.GetCell(9)
                        CelTR.CellStyle = excelstyle_line_box_9_money
                        CelTR.SetCellValue(FormatRound(Sds))
                        Sds = CDBL_X(sdtRS.Rows(i)("re2"))
                        CelTR = rowTR.GetCell(10)
                        CelTR.CellStyle = excelstyle_line_box_9_money
                        CelTR.SetCellValue(FormatRound(Sds))
                        Sds = CDBL_X(sdtRS.Rows(i)("re3"))
                        CelTR = rowTR.GetCell(11)
                        CelTR.CellStyle = excelstyle_line_box_9_money
                        CelTR.SetCellValue(FormatRound(Sds))
                        ' The totals add up the values already converted by CDBL_X earlier in this
                        ' row's processing.
                        nMoney(6) += sdtRS.Rows(i)("C37")
                        nMoney(7) += sdtRS.Rows(i)("re1")
                        nMoney(8) += sdtRS.Rows(i)("C38")
                        nMoney(9) += sdtRS.Rows(i)("Balance")
                        nMoney(10) += sdtRS.Rows(i)("re2")
                        nMoney(11) += sdtRS.Rows(i)("re3")
                        row_no += 1
                        'EXCEL end
                        ProgressBar1.Value += 1
                        ' Only rows that reach this point advance the bar. DoEvents on every tenth
                        ' step lets the form repaint during long runs.
                        If ProgressBar1.Value Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next
                    '資料筆數列印
                    rowTR = excel_sheet.CreateRow(row_no)
                    '標題開始建置
                    For nCol = 0 To excel_col_no
                        ' Every totals cell gets the top-border style first, so the border runs
                        ' across all thirteen columns.
                        Dim cellTR As HSSFCell = rowTR.CreateCell(nCol)
                        cellTR.CellStyle = excelstyle_line_box_10
                    Next
                    CelTR = rowTR.GetCell(4)
                    CelTR.CellStyle = excelstyle_line_box_10
                    CelTR.SetCellValue(fw("合  計 :"))
                    CelTR = rowTR.GetCell(6)
                    CelTR.CellStyle = excelstyle_line_box_10_money
                    CelTR.SetCellValue(FormatRound(nMoney(6)))
                    CelTR = rowTR.GetCell(7)
                    CelTR.CellStyle = excelstyle_line_box_10_money
                    CelTR.SetCellValue(FormatRound(nMoney(7)))
                    CelTR = rowTR.GetCell(8)
                    CelTR.CellStyle = excelstyle_line_box_10_money
                    CelTR.SetCellValue(FormatRound(nMoney(8)))
                    CelTR = rowTR.GetCell(9)
                    CelTR.CellStyle = excelstyle_line_box_10_money
                    CelTR.SetCellValue(FormatRound(nMoney(9)))
                    CelTR = rowTR.GetCell(10)
                    CelTR.CellStyle = excelstyle_line_box_10_money
                    CelTR.SetCellValue(FormatRound(nMoney(10)))
                    CelTR = rowTR.GetCell(11)
                    CelTR.CellStyle = excelstyle_line_box_10_money
                    CelTR.SetCellValue(FormatRound(nMoney(11)))
                    CelTR = rowTR.GetCell(12)
                    CelTR.CellStyle = excelstyle_line_box_10_money
                    ' Column 12 shows the unsettled sum of receivables and refunds; for example,
                    ' 1200 in column 9 and 300 in column 11 give 1500.
                    CelTR.SetCellValue(fw("未結清統計:") & FormatRound((CDBL_X(nMoney(9)) + CDBL_X(nMoney(11))).ToString))
                    '資料筆數列印結束
                    row_no += 1
                    '列印合計結
                    rowTR = excel_sheet.CreateRow(row_no)
                    ' The TxtC308 note goes under the totals, and the call that follows covers
                    ' that row and the three rows after it.
                    CelTR = rowTR.CreateCell(0)
                    CelTR.CellStyle = excelstyle_line_box_100
                    CelTR.CellStyle.WrapText = True
                    CelTR.SetCellValue(TxtC308.Text.Trim)
                    Call setCellDataType(excel_sheet, row_no, 0, row_no + 3, excel_col_no)
                    '合計列印結束
                    row_no += 5
                    ' The jump of five rows before this line skips the four note rows plus one
                    ' blank row. The signature row is always created, but it is filled only when
                    ' ckPrnSign is checked.
                    rowTR = excel_sheet.CreateRow(row_no)
                    Sds = ""
                    Sds += fw("審    核 ______________") & Space(4)
                    Sds += fw("製    表 ______________") & Space(4)
                    Sds += fw("簽    收 ______________")
                    If ckPrnSign.Checked = True Then
                        CelTR = rowTR.CreateCell(0)
                        CelTR.CellStyle = excelstyle_title_14
                        CelTR.SetCellValue(Sds)
                        Call setCellDataType(excel_sheet, row_no, 0, row_no + 1, excel_col_no)
                    End If
                    '結束所有內容列印
                    'desgin open size
                    excel_sheet.SetColumnWidth(0, 150 * 25.6)
                    ' Widths are given in 1/256 of a character. So 150 × 25.6 = 3840 makes column
                    ' 0 fifteen characters wide, and 11 × 256 makes column 1 eleven characters
                    ' wide.
                    excel_sheet.SetColumnWidth(1, 11 * 256)
                    excel_sheet.SetColumnWidth(2, 9 * 256)
                    ' A width of 0 hides a column, and columns 3, 4 and 5 always end at 0.
                    ' Customer name, staff and payment method therefore show only in the header
                    ' block; both branches give column 4 a width of 0.
                    excel_sheet.SetColumnWidth(3, 0 * 17 * 2)
                    If ComboC05.SelectedValue = "" Then
                        excel_sheet.SetColumnWidth(4, 0 * 17 * 2)
                    Else
                        excel_sheet.SetColumnWidth(4, 0 * 17 * 2)
                    End If
                    excel_sheet.SetColumnWidth(5, 0 * 12 * 2)
                    excel_sheet.SetColumnWidth(6, 8 * 256)
                    excel_sheet.SetColumnWidth(7, 8 * 256)
                    excel_sheet.SetColumnWidth(8, 8 * 256)
                    excel_sheet.SetColumnWidth(9, 8 * 256)
                    excel_sheet.SetColumnWidth(10, 8 * 256)
                    excel_sheet.SetColumnWidth(11, 8 * 256)
                    '摘要寬
                    If CheckCol_直印_2.Checked Then
                        ' The memo column is 200 × 64 = 12800 units (50 characters) in portrait
                        ' mode, and 232 × 64 = 14848 units (58 characters) otherwise.
                        excel_sheet.SetColumnWidth(12, 200 * 64)
                    ElseIf ckMemo.Checked = True Then
                        excel_sheet.SetColumnWidth(12, 232 * 64)
                    Else
                        excel_sheet.SetColumnWidth(12, 232 * 64)
                    End If
                    ' Each checked hide option collapses its column: 7 refund, 9 receivable
                    ' unsettled, 10 refund settled.
                    If CheckCol_應退_2.Checked Then
                        excel_sheet.SetColumnWidth(7, 0 * 5 * 2)
                    End If
                    If CheckCol_應收未清_2.Checked Then
                        excel_sheet.SetColumnWidth(9, 0 * 5 * 2)
                    End If
                    If CheckCol_應退已清_2.Checked Then
                        excel_sheet.SetColumnWidth(10, 0 * 5 * 2)
                    End If
                    '結束頁面配置
                    excel_sheet.PrintSetup.PaperSize = 9
                    excel_sheet.VerticallyCenter = False
                    excel_sheet.HorizontallyCenter = False
                    excel_sheet.PrintSetup.FitWidth = 1
                    excel_sheet.PrintSetup.FitHeight = 1
                    excel_sheet.FitToPage = False
                    excel_sheet.DisplayGridlines = True
                    excel_sheet.IsPrintGridlines = True
                    '列印方向
                    If CheckCol_直印_2.Checked Then
                        ' Portrait prints at 90 percent scale; otherwise the sheet prints
                        ' landscape at 100 percent.
                        excel_sheet.PrintSetup.Landscape = False
                        excel_sheet.PrintSetup.Scale = 90
                    Else
                        excel_sheet.PrintSetup.Landscape = True
                        excel_sheet.PrintSetup.Scale = 100
                    End If
                    '設定邊緣
                    excel_sheet.SetMargin(MarginType.TopMargin, 0.3) '上
                    ' Margins are in inches, 0.3 on every side.
                    excel_sheet.SetMargin(MarginType.LeftMargin, 0.3) '左
                    excel_sheet.SetMargin(MarginType.RightMargin, 0.3) '右
                    excel_sheet.SetMargin(MarginType.BottomMargin, 0.3) '下
                    '結束寫入檔案
                    excel_book.Write(get_excel)
                    get_excel.Flush()
                    get_excel.Position = 0
                    '設定已存在檔案
                    Dim byteArray As Byte() = get_excel.ToArray()
                    Dim strXyear As String = "" '建立年月日資料夾
                    Try
                        ' The folder is created only once per call, named with the current time
                        ' down to milliseconds, under prnTemp beside the executable. Its path is
                        ' returned through reffineName, and any failure here is swallowed and then
                        ' caught by the existence check below.
                        If bF1 Then
                            strXyear = Format(Now(), "yyMMddHHmmssfff")
                            If Not My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\prnTemp\" & strXyear) Then
                                System.IO.Directory.CreateDirectory(Application.StartupPath & "\prnTemp\" & strXyear)
                            End If
                            reffineName = Application.StartupPath & "\prnTemp\" & strXyear
                            bF1 = False
                        End If
                    Catch ex As Exception
                    End Try
                    '命名要存入的檔案名稱
                    Dim fileName = "請款" & dr("C04N").ToString.Trim & TxtDay1.Text.Trim & TxtDay2.Text.Trim
                    ' The file name is 請款 followed by the trimmed customer name and the text of
                    ' both date boxes.
                    Dim RFname As String = ""
                    ' When ReplaceData_KeyID returns False, the text it leaves in RFname becomes
                    ' the error description. Err.Raise then jumps to the outer Catch, which skips
                    ' all remaining customers and shows that text.
                    If ReplaceData_KeyID(fileName, RFname) = False Then
                        Err.Description = RFname
                        Err.Raise(1)
                    End If
                    ' Reached with a missing folder when the creation step above failed silently;
                    ' raises the folder-failure message.
                    If My.Computer.FileSystem.DirectoryExists(reffineName) = False Then
                        Err.Description = "產生目錄失敗!!"
                        Err.Raise(1)
                    End If
                    '復製目的地 資料夾
                    Dim sCopyDestination As String = reffineName & String.Format("\{0}.xls", fileName)
                    ' FileMode.Create replaces an existing file. So two customer codes with the
                    ' same trimmed name in one run leave only the later workbook.
                    Dim fs = New FileStream(sCopyDestination, FileMode.Create)
                    fs.Write(byteArray, 0, byteArray.Length)
                    fs.Flush()
                    fs.Close()
                End If
            Next
        Catch ex As Exception
            ' Any failure, including the errors raised above, ends the whole loop. Files already
            ' written stay in the folder, and the message shows Err.Description.
            MsgBox(Err.Description)
        End Try
    End Sub

End Class
