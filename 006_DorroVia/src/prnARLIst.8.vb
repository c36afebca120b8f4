' Exports an accounts-receivable summary held in a DataTable to an Excel 97 (.xls) workbook with
' NPOI, one sheet row per customer across ten columns, then saves it as a timestamped file and
' passes the path to pub_open_prnExcel. The single method sets up fonts and cell styles once, then
' walks the rows. It writes a title and column-header block before the first customer and again
' after each forced page break, fills the amount and contact cells, and adds each amount to a
' per-column running total. After the loop it writes a totals row, sets column widths and A4
' landscape print options, serializes the workbook to memory and writes it to disk. It reads
' ComboWarehouse, TxtDay1, TxtDay2, Ckpage and ProgressBar1 on the form, so it must run on the
' form's UI thread with those controls filled in.
Imports System.IO
Imports NPOI.HSSF.UserModel 'EXCEL----------------------------
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports NPOI.POIFS.FileSystem
Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the sheet from sdtRS, whose rows must carry every column read below: customer code
    ''' and name, the prior-period, receivable, refund and settled amounts, cellphone1, cellphone2
    ''' and 傳真. Of the three ByRef strings only reffineName is written, and it is set to an empty
    ''' string. cTitle1 and cTitle become the two centered title rows of each header block.
    ''' </summary>
    Private Sub open_excel_cus_new4(ByRef sdtRS As DataTable, ByRef cTitle1 As String, ByRef cTitle As String, ByRef reffineName As String)

        '列印到EXCEL
        '--------------------------------------------------------
        Dim b As String
        ' Zero-based index of the sheet row being filled; every block ends by incrementing it and
        ' creating the row at the new index, so rowdata always points at an empty row ready for
        ' the next block.
        Dim iRows As Integer = 0
        ' Running totals indexed by column number, so A_N(1) to A_N(8) feed cells 1 to 8 of the
        ' totals row; they start at zero, so an empty table yields a totals row of zeros.
        Dim A_N(8) As Double
        ' Last column index, not a count: the loops run 0 To 9 and create ten cells per row,
        ' matching the ten headers.
        Dim iColsCount As Integer = 9 '(行數值-1)


        '----------------------------------
        Dim myFirst As Boolean = True
        Dim dataSource As New DataTable
        reffineName = ""
        '----------------------------------
        Try
            ' The whole workbook is built in memory; nothing touches disk until it has been
            ' serialized into m near the end.
            Dim workbook As New HSSFWorkbook
            Dim m As New MemoryStream()
            Dim sheet As HSSFSheet = CType(workbook.CreateSheet(), HSSFSheet)
            Dim font10 As HSSFFont = CType(workbook.CreateFont, HSSFFont)
            Dim font10b As HSSFFont = CType(workbook.CreateFont, HSSFFont)
            Dim font14b As HSSFFont = CType(workbook.CreateFont, HSSFFont)
            Dim font12b As HSSFFont = CType(workbook.CreateFont, HSSFFont)

            ' The sizes passed here are what count: font14b, used by the s14B title style, is
            ' given 12, and font12b is given 14.
            fun_excel_font(font10, 10)
            fun_excel_font(font10b, 10, True)
            fun_excel_font(font14b, 12, True)
            fun_excel_font(font12b, 14, True)

            ''''-----資料欄位用------
            Dim s12B As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            Dim s12 As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            Dim s12C As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            Dim s12L As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            Dim s14B As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            Dim s13230 As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            Dim s1312 As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            Dim s1305 As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            Dim s05 As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            Dim s05Km As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            Dim s12Cm As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            Dim s14KlB As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            Dim s12G As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            '------
            Dim sr05 As HSSFCellStyle = CType(workbook.CreateCellStyle(), HSSFCellStyle)
            '------
            Dim dataFormat As HSSFDataFormat = CType(workbook.CreateDataFormat(), HSSFDataFormat)
            '----------------------------------
            s14B.VerticalAlignment = VerticalAlignment.Center
            ' s14B centers the title rows; s1312 right-aligns the labels in column 0 and s13230
            ' left-aligns their values in column 1, so each label sits flush against its value.
            s14B.Alignment = HorizontalAlignment.Center
            s14B.SetFont(font14b)
            '
            s13230.VerticalAlignment = VerticalAlignment.Center
            s13230.Alignment = HorizontalAlignment.Left
            s13230.SetFont(font10b)
            '
            s1312.VerticalAlignment = VerticalAlignment.Center
            s1312.Alignment = HorizontalAlignment.Right
            s1312.SetFont(font10b)


            ' s12 is the column-header style; its thin top and bottom borders frame the header
            ' row.
            s12.BorderTop = BorderStyle.Thin
            s12.BorderBottom = BorderStyle.Thin
            s12.VerticalAlignment = VerticalAlignment.Center
            s12.Alignment = HorizontalAlignment.Center
            s12.SetFont(font10b)

            '
            s12C.BorderTop = BorderStyle.Thin
            s12C.VerticalAlignment = VerticalAlignment.Center
            s12C.Alignment = HorizontalAlignment.Center
            s12C.SetFont(font10b)

            s12L.VerticalAlignment = VerticalAlignment.Center
            s12L.Alignment = HorizontalAlignment.Center
            s12L.SetFont(font10b)
            '
            s12B.VerticalAlignment = VerticalAlignment.Center
            s12B.Alignment = HorizontalAlignment.Center
            s12B.SetFont(font10)
            '
            s05.VerticalAlignment = VerticalAlignment.Center
            s05.Alignment = HorizontalAlignment.Left
            s05.SetFont(font10)
            '------
            s12Cm.VerticalAlignment = VerticalAlignment.Center
            s12Cm.Alignment = HorizontalAlignment.Left
            s12Cm.WrapText = True
            s12Cm.SetFont(font10)
            '----------------------------------
            s05Km.VerticalAlignment = VerticalAlignment.Center
            s05Km.Alignment = HorizontalAlignment.Right
            s05Km.SetFont(font10)
            '----------------------------------
            s14KlB.VerticalAlignment = VerticalAlignment.Center
            s14KlB.Alignment = HorizontalAlignment.Center
            s14KlB.SetFont(font10)
            s14KlB.DataFormat = dataFormat.GetFormat(Fun_Days.FormatData)
            '----------------------------------
            sr05.BorderTop = BorderStyle.Thin
            ' sr05 styles the totals cells; its top border, together with s12C on the remaining
            ' cells, draws a line across the whole totals row.
            sr05.VerticalAlignment = VerticalAlignment.Center
            sr05.Alignment = HorizontalAlignment.Center
            sr05.SetFont(font10)
            sr05.DataFormat = dataFormat.GetFormat(Fun_Days.FormatData)
            '
            Dim rowdata As HSSFRow = CType(sheet.CreateRow(iRows), HSSFRow)
            ' Counts printed lines since the last header block, not sheet rows: each customer adds
            ' one line plus one for every contact entry beyond the first, and this count drives
            ' the forced page break.
            Dim iRow30 As Int16 = 0
            '-----------------------------------------------
            '第一行開始 迴圈每一筆資料
            For Each iRow1 As Object In sdtRS.Rows
                ' myFirst starts True and is set back to True after each forced page break, so a
                ' header block of six rows (two titles, print date, site, date range, column
                ' headers) comes before the first customer and again at the top of each new page.
                ' The block starts at the current iRows, which is row 0 on the first pass.
                If myFirst = True Then
                    ' All cells are created before any is styled because GetCell returns Nothing
                    ' for a cell that does not exist; cells 2 to 9 stay empty but exist.
                    For iCells As Integer = 0 To iColsCount
                        rowdata.CreateCell(iCells)
                    Next
                    ''''--------------------------------
                    Dim rowdataT0 As HSSFCell = CType(rowdata.GetCell(0), HSSFCell)
                    rowdataT0.CellStyle = s14B
                    rowdataT0.SetCellValue(cTitle1)
                    ' setCellDataType receives the single row iRows and columns 0 to iColsCount,
                    ' so it is applied across the full ten-column width of each title row.
                    setCellDataType(sheet, iRows, 0, iRows, iColsCount)
                    iRows += 1
                    rowdata = CType(sheet.CreateRow(iRows), HSSFRow)
                    For iCells As Integer = 0 To iColsCount
                        rowdata.CreateCell(iCells)
                    Next
                    Dim rowdataT1 As HSSFCell = CType(rowdata.GetCell(0), HSSFCell)
                    rowdataT1.CellStyle = s14B
                    rowdataT1.SetCellValue(cTitle)
                    setCellDataType(sheet, iRows, 0, iRows, iColsCount)
                    iRows += 1
                    rowdata = CType(sheet.CreateRow(iRows), HSSFRow)
                    For iCells As Integer = 0 To iColsCount
                        rowdata.CreateCell(iCells)
                    Next
                    Dim rowdataT2 As HSSFCell = CType(rowdata.GetCell(0), HSSFCell)
                    rowdataT2.CellStyle = s1312
                    rowdataT2.SetCellValue("列印日期:")
                    Dim rowdataT3 As HSSFCell = CType(rowdata.GetCell(1), HSSFCell)
                    rowdataT3.CellStyle = s13230
                    ' Fun_Days.Cdays supplies the print-date value next to its label.
                    rowdataT3.SetCellValue(Fun_Days.Cdays)
                    iRows += 1
                    rowdata = CType(sheet.CreateRow(iRows), HSSFRow)
                    For iCells As Integer = 0 To iColsCount
                        rowdata.CreateCell(iCells)
                    Next
                    Dim rowdataT4 As HSSFCell = CType(rowdata.GetCell(0), HSSFCell)
                    rowdataT4.CellStyle = s1312
                    rowdataT4.SetCellValue("據點:")
                    Dim rowdataT5 As HSSFCell = CType(rowdata.GetCell(1), HSSFCell)
                    rowdataT5.CellStyle = s13230
                    ' Site and date range come straight from the form's controls, so they reflect
                    ' what is on screen when the export runs; the two date texts are trimmed and
                    ' joined by " ~ ".
                    rowdataT5.SetCellValue(ComboWarehouse.Text)
                    iRows += 1
                    rowdata = CType(sheet.CreateRow(iRows), HSSFRow)
                    For iCells As Integer = 0 To iColsCount
                        rowdata.CreateCell(iCells)
                    Next
                    Dim rowdataT6 As HSSFCell = CType(rowdata.GetCell(0), HSSFCell)
                    rowdataT6.CellStyle = s1312
                    rowdataT6.SetCellValue("日期區間:")
                    Dim rowdataT7 As HSSFCell = CType(rowdata.GetCell(1), HSSFCell)
                    rowdataT7.CellStyle = s13230
                    rowdataT7.SetCellValue(TxtDay1.Text.Trim & " ~ " & TxtDay2.Text.Trim)
                    iRows += 1
                    rowdata = CType(sheet.CreateRow(iRows), HSSFRow)
                    For iCells As Integer = 0 To iColsCount
                        rowdata.CreateCell(iCells)
                    Next
                    ' Height is in points; the header cells below all use the shared s12 style.
                    rowdata.HeightInPoints = 29
                    '標題欄位
                    b = fw("顧客名稱")
                    Dim rowdataH0 As HSSFCell = CType(rowdata.GetCell(0), HSSFCell)
                    rowdataH0.CellStyle = s12
                    rowdataH0.SetCellValue(b)
                    b = fw("前期未結清")
                    Dim rowdataH1 As HSSFCell = CType(rowdata.GetCell(1), HSSFCell)
                    rowdataH1.CellStyle = s12
                    rowdataH1.SetCellValue(b)
                    b = fw("應收帳款")
                    Dim rowdataH2 As HSSFCell = CType(rowdata.GetCell(2), HSSFCell)
                    rowdataH2.CellStyle = s12
                    rowdataH2.SetCellValue(b)
                    b = fw("應退帳款")
                    Dim rowdataH3 As HSSFCell = CType(rowdata.GetCell(3), HSSFCell)
                    rowdataH3.CellStyle = s12
                    rowdataH3.SetCellValue(b)
                    b = fw("應收已結清")
                    Dim rowdataH4 As HSSFCell = CType(rowdata.GetCell(4), HSSFCell)
                    rowdataH4.CellStyle = s12
                    rowdataH4.SetCellValue(b)
                    b = fw("應收未結清")
                    Dim rowdataH5 As HSSFCell = CType(rowdata.GetCell(5), HSSFCell)
                    rowdataH5.CellStyle = s12
                    rowdataH5.SetCellValue(b)
                    b = fw("應退已結清")
                    Dim rowdataH6 As HSSFCell = CType(rowdata.GetCell(6), HSSFCell)
                    rowdataH6.CellStyle = s12
                    rowdataH6.SetCellValue(b)
                    b = fw("應退未結清")
                    Dim rowdataH7 As HSSFCell = CType(rowdata.GetCell(7), HSSFCell)
                    rowdataH7.CellStyle = s12
                    rowdataH7.SetCellValue(b)
                    b = fw("未結清總計")
                    Dim rowdataH8 As HSSFCell = CType(rowdata.GetCell(8), HSSFCell)
                    rowdataH8.CellStyle = s12
                    rowdataH8.SetCellValue(b)
                    b = fw("連結方式")
                    Dim rowdataH9 As HSSFCell = CType(rowdata.GetCell(9), HSSFCell)
                    rowdataH9.CellStyle = s12
                    ' CellStyle hands back the shared s12 style, so turning on WrapText here makes
                    ' every header cell wrap, not only column 9.
                    rowdataH9.CellStyle.WrapText = True
                    rowdataH9.SetCellValue(b)
                    iRows += 1
                    ' After the header, rowdata points at a fresh row at iRows, and the current
                    ' customer's data goes straight into it.
                    rowdata = CType(sheet.CreateRow(iRows), HSSFRow)

                    ''''--------------------------------
                    myFirst = False
                End If
                '-----------------
                Dim rowdata0 As HSSFCell = CType(rowdata.CreateCell(0), HSSFCell)
                ' Data cells are made with CreateCell rather than fetched, because rows created
                ' after a block start with no cells.
                rowdata0.CellStyle = s12B
                ' This changes the shared s12B style, so every data cell in columns 0 to 9 wraps;
                ' that is what lets the multi-line contact text in column 9 show its separate
                ' lines.
                rowdata0.CellStyle.WrapText = True
                ' Rows are read late-bound as Object, so a misspelled or missing column name fails
                ' only at run time inside the Try. The customer cell reads as [code]name, with
                ' both parts trimmed.
                rowdata0.SetCellValue("[" + iRow1("顧客編號").ToString.Trim + "]" + iRow1("顧客名稱").ToString.Trim)
                '
                '賦值前期應收未結清+前期應退未結清
                Dim rowdata1 As HSSFCell = CType(rowdata.CreateCell(1), HSSFCell)
                rowdata1.CellStyle = s12B
                ' Column 1 combines two source columns: with 前期應收未結清 1000 and 前期應退未結清 200, the
                ' cell gets FormatRound of 1200 and A_N(1) grows by 1200. Convert.ToDecimal throws
                ' on an empty or non-numeric string, which ends the export in the Catch block.
                rowdata1.SetCellValue(Fun_Days.FormatRound((Convert.ToDecimal(iRow1("前期應收未結清").ToString.Trim) + Convert.ToDecimal(iRow1("前期應退未結清").ToString.Trim)), False))
                A_N(1) += CDbl(Convert.ToDecimal(iRow1("前期應收未結清").ToString.Trim) + Convert.ToDecimal(iRow1("前期應退未結清").ToString.Trim))
                '
                Dim rowdata2 As HSSFCell = CType(rowdata.CreateCell(2), HSSFCell)
                rowdata2.CellStyle = s12B
                rowdata2.SetCellValue(Fun_Days.FormatRound((iRow1("應收帳款").ToString.Trim), False))
                ' Totals are accumulated from the raw source values, not from what FormatRound
                ' returns for each cell.
                A_N(2) += CDbl(Convert.ToDecimal(iRow1("應收帳款").ToString.Trim))
                '
                Dim rowdata3 As HSSFCell = CType(rowdata.CreateCell(3), HSSFCell)
                rowdata3.CellStyle = s12B
                rowdata3.SetCellValue(Fun_Days.FormatRound((iRow1("應退帳款").ToString.Trim), False))
                A_N(3) += CDbl(Convert.ToDecimal(iRow1("應退帳款").ToString.Trim))
                '
                Dim rowdata4 As HSSFCell = CType(rowdata.CreateCell(4), HSSFCell)
                rowdata4.CellStyle = s12B
                rowdata4.SetCellValue(Fun_Days.FormatRound((iRow1("應收已結清").ToString.Trim), False))
                A_N(4) += CDbl(Convert.ToDecimal(iRow1("應收已結清").ToString.Trim))
                '
                Dim rowdata5 As HSSFCell = CType(rowdata.CreateCell(5), HSSFCell)
                rowdata5.CellStyle = s12B
                rowdata5.SetCellValue(Fun_Days.FormatRound((iRow1("應收未結清").ToString.Trim), False))
                A_N(5) += CDbl(Convert.ToDecimal(iRow1("應收未結清").ToString.Trim))
                '
                Dim rowdata6 As HSSFCell = CType(rowdata.CreateCell(6), HSSFCell)
                rowdata6.CellStyle = s12B
                rowdata6.SetCellValue(Fun_Days.FormatRound((iRow1("應退已結清").ToString.Trim), False))
                A_N(6) += CDbl(Convert.ToDecimal(iRow1("應退已結清").ToString.Trim))
                '
                Dim rowdata7 As HSSFCell = CType(rowdata.CreateCell(7), HSSFCell)
                rowdata7.CellStyle = s12B
                rowdata7.SetCellValue(Fun_Days.FormatRound((iRow1("應退未結清").ToString.Trim), False))
                A_N(7) += CDbl(Convert.ToDecimal(iRow1("應退未結清").ToString.Trim))
                '
                Dim dDatadat As Double = 0
                ' Column 8 adds prior receivable and refund unsettled to current receivable and
                ' refund unsettled: with 1000, 200, 500 and 100 it holds 1800. These values go
                ' through CDBL_X instead of Convert.ToDecimal, and the double is turned back into
                ' text for FormatRound.
                dDatadat = CDBL_X(iRow1("前期應收未結清").ToString.Trim) + CDBL_X(iRow1("前期應退未結清").ToString.Trim)
                dDatadat += CDBL_X(iRow1("應收未結清").ToString.Trim)
                dDatadat += CDBL_X(iRow1("應退未結清").ToString.Trim)
                Dim rowdata8 As HSSFCell = CType(rowdata.CreateCell(8), HSSFCell)
                rowdata8.CellStyle = s12B
                rowdata8.SetCellValue(Fun_Days.FormatRound(dDatadat.ToString.Trim, False))
                A_N(8) += dDatadat
                '-----
                iRow30 += 1S
                ' iCer counts the contact entries present; cRRAA collects them, each prefixed with
                ' its label.
                Dim iCer As Short = 0
                Dim cRRAA As String = ""
                If iRow1("cellphone1").ToString.Trim <> "" Then
                    cRRAA += "電話:" & iRow1("cellphone1").ToString.Trim
                    iCer += 1S
                End If
                If iRow1("cellphone2").ToString.Trim <> "" Then
                    ' A CR LF pair goes before every entry but the first, so a customer with
                    ' phone, mobile and fax gets a three-line cell.
                    If cRRAA <> "" Then
                        cRRAA += Chr(13) & Chr(10) & "手機:" & iRow1("cellphone2").ToString.Trim
                    Else
                        cRRAA += "手機:" & iRow1("cellphone2").ToString.Trim
                    End If
                    iCer += 1S
                End If
                If iRow1("傳真").ToString.Trim <> "" Then
                    If cRRAA <> "" Then
                        cRRAA += Chr(13) & Chr(10) & "傳真:" & iRow1("傳真").ToString.Trim
                    Else
                        cRRAA += "傳真:" & iRow1("傳真").ToString.Trim
                    End If
                    iCer += 1S
                End If
                '-----
                If (iCer - 1) > 0 Then
                    ' Only entries beyond the first add lines: with all three present iCer is 3
                    ' and iRow30 grows by 1 + 2 = 3 in total; with zero or one entry only the
                    ' single line already counted applies.
                    iRow30 += CShort((iCer - 1))
                End If
                Dim rowdata9 As HSSFCell = CType(rowdata.CreateCell(9), HSSFCell)
                rowdata9.CellStyle = s12B
                rowdata9.CellStyle.WrapText = True
                rowdata9.SetCellValue(cRRAA)
                iRows += 1
                rowdata = CType(sheet.CreateRow(iRows), HSSFRow)
                '''''''''''''''''''
                Me.ProgressBar1.Value += 1
                ' ProgressBar1 steps once per source row, and setting Value past Maximum throws,
                ' so the caller must set Maximum to at least the row count. DoEvents on every
                ' tenth row keeps the form repainting during long exports.
                If Me.ProgressBar1.Value Mod 10 = 0 Then System.Windows.Forms.Application.DoEvents()
                '''''''''''
                If Ckpage.Checked = True Then
                    ' A break is forced only when Ckpage is ticked; otherwise the header appears
                    ' once and the printer splits pages on its own.
                    If iRow30 >= 27 Then
                        '強制分頁
                        sheet.SetRowBreak(iRows - 1)
                        ' iRows has already advanced, so iRows - 1 is the customer row just
                        ' written and the break falls right after it. If the count reaches 27 on
                        ' row 33, the break sits under row 33 and the repeated header starts at
                        ' row 34.
                        myFirst = True
                        iRow30 = 0
                    End If
                End If
            Next
            ' The totals row goes at iRows, the row after the last customer; with an empty table
            ' no header is written and this lands on row 0.
            rowdata = CType(sheet.CreateRow(iRows), HSSFRow)
            Dim rowdata_ As HSSFCell
            ' Every cell first gets s12C. Column 0 keeps that style and stays blank, cells 1 to 8
            ' are restyled below, and column 9 is created again at the end.
            For iCells As Integer = 0 To iColsCount
                rowdata_ = CType(rowdata.CreateCell(iCells), HSSFCell)
                rowdata_.CellStyle = s12C
            Next
            rowdata_ = CType(rowdata.GetCell(1), HSSFCell)
            rowdata_.CellStyle = sr05
            ' Each totals cell takes the accumulator with the same index as its column.
            rowdata_.SetCellValue(Fun_Days.FormatRound(A_N(1), False))
            rowdata_ = CType(rowdata.GetCell(2), HSSFCell)
            rowdata_.CellStyle = sr05
            rowdata_.SetCellValue(Fun_Days.FormatRound(A_N(2), False))
            rowdata_ = CType(rowdata.GetCell(3), HSSFCell)
            rowdata_.CellStyle = sr05
            rowdata_.SetCellValue(Fun_Days.FormatRound(A_N(3), False))
            rowdata_ = CType(rowdata.GetCell(4), HSSFCell)
            rowdata_.CellStyle = sr05
            rowdata_.SetCellValue(Fun_Days.FormatRound(A_N(4), False))

            rowdata_ = CType(rowdata.GetCell(5), HSSFCell)
            rowdata_.CellStyle = sr05
            rowdata_.SetCellValue(Fun_Days.FormatRound(A_N(5), False))
            rowdata_ = CType(rowdata.GetCell(6), HSSFCell)
            rowdata_.CellStyle = sr05
            rowdata_.SetCellValue(Fun_Days.FormatRound(A_N(6), False))
            rowdata_ = CType(rowdata.GetCell(7), HSSFCell)
            rowdata_.CellStyle = sr05
            rowdata_.SetCellValue(Fun_Days.FormatRound(A_N(7), False))
            rowdata_ = CType(rowdata.GetCell(8), HSSFCell)
            rowdata_.CellStyle = sr05
            rowdata_.SetCellValue(Fun_Days.FormatRound(A_N(8), False))
            ' Column 9 is created again and holds an empty string; setting WrapText here changes
            ' the shared sr05 style, which cells 1 to 8 also use.
            rowdata_ = CType(rowdata.CreateCell(9), HSSFCell)
            rowdata_.CellStyle = sr05
            rowdata_.CellStyle.WrapText = True
            rowdata_.SetCellValue("")

            '''''--------------------------------
            sheet.SetColumnWidth(0, 5120)
            '
            sheet.SetColumnWidth(1, 2560)
            ' Widths are in 1/256 of a character: 2560 gives 10 characters for each amount column
            ' 1 to 8, and 5120 gives 20 for the name and contact columns 0 and 9.
            sheet.SetColumnWidth(2, 2560)
            sheet.SetColumnWidth(3, 2560)
            sheet.SetColumnWidth(4, 2560)
            '
            sheet.SetColumnWidth(5, 2560)
            sheet.SetColumnWidth(6, 2560)
            sheet.SetColumnWidth(7, 2560)
            sheet.SetColumnWidth(8, 2560)
            sheet.SetColumnWidth(9, 5120)
            '--------------
            '頁面設定
            sheet.PrintSetup.PaperSize = 9  'A4
            sheet.PrintSetup.Landscape = True  '寬向,False=縱向
            ''''--------------------------------------
            '垂直置中
            sheet.VerticallyCenter = False
            '水平置中
            sheet.HorizontallyCenter = False
            ' FitToPage is False, so FitWidth and FitHeight are stored but not applied, and the
            ' 100 percent scale sets the printed size.
            sheet.PrintSetup.FitWidth = 1
            sheet.PrintSetup.FitHeight = 1
            sheet.FitToPage = False
            sheet.PrintSetup.Scale = 100
            '顯示格線
            sheet.DisplayGridlines = True
            ' Gridlines show on screen but are not printed; on paper, only the style borders draw
            ' lines.
            sheet.IsPrintGridlines = False
            '設定邊界
            '0.25 = 0.635釐米
            sheet.SetMargin(MarginType.TopMargin, 0.3)
            ' Margins are in inches, so 0.3 on each side is about 0.762 cm.
            sheet.SetMargin(MarginType.LeftMargin, 0.3)
            sheet.SetMargin(MarginType.RightMargin, 0.3)
            sheet.SetMargin(MarginType.BottomMargin, 0.3)
            '-----------------------------------------
            workbook.Write(m)
            ' ToArray copies the full contents of the stream whatever its position, so data holds
            ' the complete .xls image.
            m.Flush()
            m.Position = 0
            Dim s As String = ""
            Dim data() As Byte = m.ToArray
            ''''''''''''''''''------
            s = Fun_Days.Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
            Dim fs As New FileStream(s, FileMode.Create)
            fs.Write(data, 0, data.Length)
            fs.Flush()
            fs.Close()
            ''讀取excel格式設定 付數據======
            Dim msg As String = ""
            ' pub_open_prnExcel receives X1 and the new file's path and signals failure by
            ' returning False with its message in msg. The message is copied into Err.Description,
            ' and Err.Raise sends control to the Catch block.
            If pub_open_prnExcel(X1, s, msg) = False Then
                Err.Description = msg
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' Any failure, from a bad amount string to the file write or the open call, ends here
            ' in a message box showing Err.Description, which VB fills from the caught exception.
            ' If the failure comes after the write, the file stays on disk.
            MsgBox(Err.Description)
        End Try
    End Sub
End Class
