' Builds an eight-column accounts-receivable list as an Excel 97 workbook with NPOI from a
' DataTable, writes it to a timestamped .xls file under the TEMP folder and hands that path to
' pub_open_prnExcel. open_excel_spr2 lays the sheet out top to bottom with the counter nX as the
' current row: title and filter header rows are written once before the first data row, then one
' row per record, then a totals row and an optional signature row. Filter text comes from the
' form's controls, and ProgressBar1 advances once per record, so its Maximum must be set by the
' caller before this runs.
Option Explicit On
Imports System.Data.SqlClient
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports System.Math
Partial Class prnARListP2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only the rows and the columns A01, C01, C04N, C37, ARType, cellphone, C38, Balance and
    ''' Ps of sdtRS, plus the two title strings. Any exception, including a failed open, leaves
    ''' through the Catch as error number 1.
    ''' </summary>
    Private Sub open_excel_spr2(ByRef sdtRS As System.Data.DataTable, ByRef cTitle1 As String,
                           ByRef cTitle As String)
        Dim nn(8) As Double
        Dim nS, ii, nX, nZ, nT, nColCnt As Integer
        Dim cTmp As String
        Dim i As Integer
        Dim bFist As Boolean
        Dim nInvColSpr As Integer
        Dim hfmt As HSSFDataFormat
        Dim fmt As IDataFormat
        Dim TitleFont As IFont
        Dim HeaderFont As IFont
        Dim InvHeaderFont As IFont
        Dim RowFont As IFont
        Dim tempFont As HSSFFont
        Dim TitleStyle As HSSFCellStyle
        Dim HeaderStyle As HSSFCellStyle
        Dim RowStyle As HSSFCellStyle
        Dim ColStyle As HSSFCellStyle
        Dim InvStyle As HSSFCellStyle
        Dim RowNumStyle As HSSFCellStyle
        Dim LineStyle As HSSFCellStyle
        Dim LineNumStyle As HSSFCellStyle
        Dim Row As HSSFRow
        Try
            nn(6) = 0
            nn(7) = 0
            nn(8) = 0

            nS = 1
            ' nX is the zero-based sheet row being written; it only moves forward, and each step
            ' is followed by CreateRow, so Row always points at the next empty row.
            nX = 0        '列印的Row從0開始起算
            ' Columns 0 through 7 make eight report columns; loops below use 0 To nColCnt
            ' inclusive, so raising this adds columns to every header, data and totals row.
            nColCnt = 7   '列印幾個欄位,從0開始起算
            bFist = True

            GetExcelCol(nColCnt)

            Dim wb As New NPOI.HSSF.UserModel.HSSFWorkbook() '創建新工作簙
            Dim msall As New System.IO.MemoryStream '創建一個記憶體串流，以便保存在記憶體中
            Dim sheet1 As NPOI.HSSF.UserModel.HSSFSheet = wb.CreateSheet() '這是一個excel 所以是建立sheet1 
            'Create HSSFCellStyle,  HSSFDataFormat,  HSSFFont Style
            hfmt = wb.CreateDataFormat
            fmt = wb.CreateDataFormat

            ' Widths are in 1/256 of a character, so 256 * 12 gives column 0 about twelve
            ' characters.
            sheet1.SetColumnWidth(0, 256 * 12)
            sheet1.SetColumnWidth(1, 256 * 9)
            sheet1.SetColumnWidth(2, 256 * 13)
            sheet1.SetColumnWidth(3, 10 * 256)
            sheet1.SetColumnWidth(4, 19 * 256)
            sheet1.SetColumnWidth(5, 11 * 256)
            sheet1.SetColumnWidth(6, 11 * 256)
            sheet1.SetColumnWidth(7, 11 * 256)

            'Crate Title Font Style
            TitleFont = wb.CreateFont
            ' Each font is created as IFont, cast to HSSFFont for fun_excel_font, then assigned
            ' back. Sizes 14, 12, 10 and 10 separate title, header, column header and body text.
            tempFont = CType(TitleFont, HSSFFont)
            fun_excel_font(tempFont, 14, True, 0)
            TitleFont = tempFont

            'Crate Header Font Style
            HeaderFont = wb.CreateFont
            tempFont = CType(HeaderFont, HSSFFont)
            fun_excel_font(tempFont, 12, True, 0)
            HeaderFont = tempFont

            'Crate Inven Header Font Style
            InvHeaderFont = wb.CreateFont
            tempFont = CType(InvHeaderFont, HSSFFont)
            fun_excel_font(tempFont, 10, True, 0)
            InvHeaderFont = tempFont

            'Crate Row Font Style
            RowFont = wb.CreateFont
            tempFont = CType(RowFont, HSSFFont)
            fun_excel_font(tempFont, 10, False, 0)
            RowFont = tempFont

            'Create Title Style
            TitleStyle = wb.CreateCellStyle 'CellStyle
            TitleStyle.VerticalAlignment = VerticalAlignment.Center
            TitleStyle.Alignment = HorizontalAlignment.Center
            TitleStyle.SetFont(TitleFont)

            'Create Rpt Title Style
            HeaderStyle = wb.CreateCellStyle
            HeaderStyle.VerticalAlignment = VerticalAlignment.Center
            HeaderStyle.Alignment = HorizontalAlignment.Left
            HeaderStyle.SetFont(HeaderFont)

            'Create Column Header Style
            ColStyle = wb.CreateCellStyle
            ColStyle.BorderTop = BorderStyle.Medium
            ColStyle.BorderBottom = BorderStyle.Medium
            ColStyle.VerticalAlignment = VerticalAlignment.Center
            ColStyle.Alignment = HorizontalAlignment.Center
            ColStyle.SetFont(InvHeaderFont)

            'Create Rpt Row Style 
            RowStyle = wb.CreateCellStyle
            RowStyle.BorderBottom = BorderStyle.Hair
            RowStyle.VerticalAlignment = VerticalAlignment.Center
            RowStyle.Alignment = HorizontalAlignment.Left
            RowStyle.SetFont(RowFont)

            '創建 Detail Row Column Style 
            InvStyle = wb.CreateCellStyle
            InvStyle.VerticalAlignment = VerticalAlignment.Center
            InvStyle.Alignment = HorizontalAlignment.Left
            InvStyle.SetFont(RowFont)

            'Create Rpt Row Number Style 
            RowNumStyle = wb.CreateCellStyle
            RowNumStyle.BorderBottom = BorderStyle.Hair
            RowNumStyle.VerticalAlignment = VerticalAlignment.Center
            RowNumStyle.Alignment = HorizontalAlignment.Right
            RowNumStyle.SetFont(RowFont)

            'Create Another Line
            LineStyle = wb.CreateCellStyle
            LineStyle.BorderTop = BorderStyle.Thin
            LineStyle.VerticalAlignment = VerticalAlignment.Center
            LineStyle.Alignment = HorizontalAlignment.Left
            LineStyle.SetFont(RowFont)

            'Create Another Line
            LineNumStyle = wb.CreateCellStyle
            LineNumStyle.BorderTop = BorderStyle.Thin
            LineNumStyle.VerticalAlignment = VerticalAlignment.Center
            LineNumStyle.Alignment = HorizontalAlignment.Right
            LineNumStyle.SetFont(RowFont)


            '建立第一列
            Row = sheet1.CreateRow(nX)
            ' With an empty table the loop body never runs: no header rows are written, the totals
            ' row lands in row 0 with zero sums, and the signature row goes to row 2.
            For nZ = 0 To sdtRS.Rows.Count - 1
                ' bFist makes the header block run once, just before the first record, so the data
                ' rows start under it. With three records, rows 0 to 4 are headers, data fills
                ' rows 5 to 7, totals row 8 and signature row 10.
                If bFist Then

                    Dim ColCellB As NPOI.HSSF.UserModel.HSSFCell = Row.CreateCell(0)
                    ColCellB.CellStyle = TitleStyle
                    ColCellB.SetCellValue(cTitle1)
                    ' Titles go in column 0 only; setCellDataType is then called over the span
                    ' from column 0 to nColCnt on the same row.
                    setCellDataType(sheet1, nX, 0, nX, nColCnt)


                    nX = nX + 1
                    '建立第二列
                    Row = sheet1.CreateRow(nX)
                    Dim ColCellS As NPOI.HSSF.UserModel.HSSFCell = Row.CreateCell(0)
                    ColCellS.CellStyle = TitleStyle
                    ColCellS.SetCellValue(cTitle)
                    setCellDataType(sheet1, nX, 0, nX, nColCnt)

                    nX = nX + 1
                    '建立下一列
                    Row = sheet1.CreateRow(nX)
                    ' When PuC109 is "B" the print-date line leaves out the warehouse text from
                    ' ComboWarehouse.
                    If PuC109 = "B" Then
                        cTmp = fw("列印日期:") & Cdays()
                    Else
                        cTmp = fw("列印日期:") & Cdays() & fw(" 據點:") & ComboWarehouse.Text
                    End If
                    Dim RptCellU As NPOI.HSSF.UserModel.HSSFCell = Row.CreateCell(0)
                    RptCellU.CellStyle = HeaderStyle
                    RptCellU.SetCellValue(cTmp)
                    setCellDataType(sheet1, nX, 0, nX, nColCnt)

                    nX = nX + 1
                    '建立下一列
                    Row = sheet1.CreateRow(nX)
                    ' Each non-empty filter adds a piece that starts with its own separator, so
                    ' empty filters add nothing and leave no stray separator.
                    cTmp = ""
                    If txtC04.Text.Trim = "" Then
                        cTmp = cTmp & ""
                    Else
                        cTmp = cTmp & fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim & ""
                    End If
                    If txtC02.Text.Trim = "" Then
                        cTmp = cTmp & ""
                    Else
                        cTmp = cTmp & fw("，廠商: [") & txtC02.Text.Trim & "] " & LabC02.Text.Trim & ""
                    End If
                    If txtKW.Text.Trim = "" Then
                        cTmp = cTmp & ""
                    Else
                        cTmp = cTmp & fw("，關鍵字: ") & txtKW.Text.Trim & ""
                    End If

                    ' The date range is prepended last so the separators follow it. With only a
                    ' customer filled in, the line reads date range, Day1~Day2, then the customer
                    ' code in brackets and its label.
                    cTmp = fw("日期區間:") & TxtDay1.Text & "~" & TxtDay2.Text & cTmp
                    Dim RptCellU2 As NPOI.HSSF.UserModel.HSSFCell = Row.CreateCell(0)
                    RptCellU2.CellStyle = HeaderStyle
                    RptCellU2.SetCellValue(cTmp)
                    setCellDataType(sheet1, nX, 0, nX, nColCnt)

                    nX = nX + 1
                    '建立下一列
                    Row = sheet1.CreateRow(nX)
                    ' All eight header cells are created first because GetCell returns Nothing for
                    ' a cell that was never created, and the labelling below uses GetCell.
                    For ii = 0 To nColCnt
                        Dim RptCellZ5 As NPOI.HSSF.UserModel.HSSFCell = Row.CreateCell(ii)
                    Next
                    ' rbC04 switches the labels of columns 0 and 2 between sales order number with
                    ' customer name and return order number with vendor name.
                    If rbC04.Checked Then
                        Dim RptCellZ0 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(0)
                        RptCellZ0.CellStyle = ColStyle
                        RptCellZ0.SetCellValue(fw("銷售單號"))
                        Dim RptCellZ2 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(2)
                        RptCellZ2.CellStyle = ColStyle
                        RptCellZ2.SetCellValue(fw("顧客名稱"))
                    Else
                        Dim RptCellZ0 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(0)
                        RptCellZ0.CellStyle = ColStyle
                        RptCellZ0.SetCellValue(fw("退貨單號"))
                        Dim RptCellZ2 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(2)
                        RptCellZ2.CellStyle = ColStyle
                        RptCellZ2.SetCellValue(fw("廠商名稱"))
                    End If
                    Dim RptCellZ1 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(1)
                    RptCellZ1.CellStyle = ColStyle
                    RptCellZ1.SetCellValue("日期")
                    Dim RptCellZ3 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(3)
                    RptCellZ3.CellStyle = ColStyle
                    RptCellZ3.SetCellValue("收款方式")
                    Dim RptCellZ4 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(4)
                    RptCellZ4.CellStyle = ColStyle
                    RptCellZ4.SetCellValue("聯絡資料")
                    ' Column 5 shows the selected ComType text only for sales with a ComType
                    ' chosen that is not "00003"; every other case keeps the generic receivable
                    ' label.
                    If ComType.SelectedValue <> "" And rbC04.Checked = True Then
                        If ComType.SelectedValue = "00003" Then
                            Dim RptCellZ5 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(5)
                            RptCellZ5.CellStyle = ColStyle
                            RptCellZ5.SetCellValue(fw("應收帳款"))
                        Else
                            Dim RptCellZ5 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(5)
                            RptCellZ5.CellStyle = ColStyle
                            RptCellZ5.SetCellValue(fw("應收 ") & ComType.Text.Trim)
                        End If
                    Else
                        Dim RptCellZ5 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(5)
                        RptCellZ5.CellStyle = ColStyle
                        RptCellZ5.SetCellValue(fw("應收帳款"))
                    End If

                    Dim RptCellZ6 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(6)
                    RptCellZ6.CellStyle = ColStyle
                    RptCellZ6.SetCellValue(fw("已收帳款"))
                    Dim RptCellZ7 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(7)
                    RptCellZ7.CellStyle = ColStyle
                    RptCellZ7.SetCellValue(fw("未收帳款"))

                    ' After the header block, Row is a fresh row, so the data code below writes
                    ' the first record into it the same way as every later record.
                    nX = nX + 1
                    '建立下一列
                    Row = sheet1.CreateRow(nX)
                    nS = nS + 1
                    nInvColSpr = 5

                    bFist = False
                End If

                ' Cells are created afresh on each data row so the GetCell calls below find them.
                For i = 0 To nColCnt
                    Dim RptCellZJ As NPOI.HSSF.UserModel.HSSFCell = Row.CreateCell(i)
                Next
                'ROW值
                Dim RptCell0 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(0)
                RptCell0.CellStyle = RowStyle
                RptCell0.SetCellValue(sdtRS.Rows(nZ).Item("A01"))
                Dim RptCell1 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(1)
                RptCell1.CellStyle = RowStyle
                RptCell1.SetCellValue(sdtRS.Rows(nZ).Item("C01"))
                Dim RptCell2 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(2)
                RptCell2.CellStyle = RowStyle
                RptCell2.SetCellValue(sdtRS.Rows(nZ).Item("C04N"))
                ' CInt rounds C37 before the test, so an amount of 0.4 also blanks the
                ' payment-method column; only a nonzero rounded amount shows ARType.
                If CInt(sdtRS.Rows(nZ).Item("C37")) = 0 Then
                   Dim RptCellC5 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(3)
                   RptCellC5.CellStyle = RowStyle
                   RptCellC5.SetCellValue("")
                Else
                   Dim RptCellC5 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(3)
                   RptCellC5.CellStyle = RowStyle
                   RptCellC5.SetCellValue(sdtRS.Rows(nZ).Item("ARType"))
                End If 
                
                Dim RptCell4 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(4)
                RptCell4.CellStyle = RowStyle
                RptCell4.SetCellValue(sdtRS.Rows(nZ).Item("cellphone"))
                Dim RptCellC6 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(5)
                RptCellC6.CellStyle = RowNumStyle
                ' The three amount columns use the right-aligned RowNumStyle and go through
                ' FormatRound, the same call used for the totals row.
                RptCellC6.SetCellValue(FormatRound(sdtRS.Rows(nZ).Item("C37"), False, False))
                Dim RptCellC7 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(6)
                RptCellC7.CellStyle = RowNumStyle
                RptCellC7.SetCellValue(FormatRound(sdtRS.Rows(nZ).Item("C38"), False, False))
                Dim RptCellC8 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(7)
                RptCellC8.CellStyle = RowNumStyle
                RptCellC8.SetCellValue(FormatRound(sdtRS.Rows(nZ).Item("Balance"), False, False))

                ' The note goes in column 8, outside the 0 to nColCnt range, so it has no header
                ' cell and is styled without the hairline border. Concatenating with "" turns a
                ' DBNull note into an empty string before Trim.
                If ckPrnPs.Checked = True Then
                    Dim RptCellC9 As NPOI.HSSF.UserModel.HSSFCell = Row.CreateCell(8)
                    RptCellC9.CellStyle = InvStyle
                    RptCellC9.SetCellValue(Trim(sdtRS.Rows(nZ).Item("Ps") & ""))
                End If

                ' The running sums use the raw column values, not the FormatRound output, and feed
                ' the totals row. A DBNull in C37, C38 or Balance makes the addition throw and
                ' lands in the Catch.
                nn(6) = nn(6) + sdtRS.Rows(nZ).Item("C37")
                nn(7) = nn(7) + sdtRS.Rows(nZ).Item("C38")
                nn(8) = nn(8) + sdtRS.Rows(nZ).Item("Balance")
                nInvColSpr = nInvColSpr + 1
                nX = nX + 1
                Row = sheet1.CreateRow(nX)
                ' One step per record. Setting Value above the bar's Maximum throws, so the
                ' caller's Maximum must cover the row count.
                ProgressBar1.Value = ProgressBar1.Value + 1
            Next

            'Last Line   
            For i = 0 To nColCnt
                Dim RptCellZJ As NPOI.HSSF.UserModel.HSSFCell = Row.CreateCell(i)
            Next
            ' The row made at the end of the last loop pass becomes the totals row. Its thin top
            ' border in every column closes the table; the label sits in column 3 and the sums in
            ' columns 5 to 7.
            Dim RptCellA As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(0)
            RptCellA.CellStyle = LineStyle
            RptCellA.SetCellValue("")
            Dim RptCellC As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(1)
            RptCellC.CellStyle = LineStyle
            RptCellC.SetCellValue("")
            Dim RptCellC1 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(2)
            RptCellC1.CellStyle = LineStyle
            RptCellC1.SetCellValue("")
            Dim RptCellC1S As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(3)
            RptCellC1S.CellStyle = LineStyle
            RptCellC1S.SetCellValue(fw("合  計 :"))
            Dim RptCellC4 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(4)
            RptCellC4.CellStyle = LineStyle
            RptCellC4.SetCellValue("")
            Dim RptCellC2 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(5)
            RptCellC2.CellStyle = LineNumStyle
            RptCellC2.SetCellValue(FormatRound(nn(6), False, False))
            Dim RptCellC3 As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(6)
            RptCellC3.CellStyle = LineNumStyle
            RptCellC3.SetCellValue(FormatRound(nn(7), False, False))
            Dim RptCellC4_ As NPOI.HSSF.UserModel.HSSFCell = Row.GetCell(7)
            RptCellC4_.CellStyle = LineNumStyle
            RptCellC4_.SetCellValue(FormatRound(nn(8), False, False))


            ' One blank row is left between the totals and the signature line, and nX advances
            ' even when no signature is printed.
            nX = nX + 2
            Row = sheet1.CreateRow(nX)
            cTmp = ""
            cTmp = cTmp & fw("審    核 ______________") & Space(4)
            cTmp = cTmp & fw("製    表 ______________") & Space(4)
            cTmp = cTmp & fw("簽    收 ______________")

            ' The review, preparer and receipt blanks are a single string in column 0, and
            ' setCellDataType is called over two rows here, nX to nX + 1.
            If ckPrnSign.Checked = True Then
                Dim RptCellU As NPOI.HSSF.UserModel.HSSFCell = Row.CreateCell(0)
                RptCellU.CellStyle = TitleStyle
                RptCellU.SetCellValue(cTmp)
                setCellDataType(sheet1, nX, 0, nX + 1, nColCnt)
            End If            'Print Setup
            ' Landscape and centered across the page. Because FitToPage is False, Excel ignores
            ' FitWidth and FitHeight and prints at Scale 100.
            sheet1.PrintSetup.PaperSize = 9
            sheet1.PrintSetup.Landscape = True
            sheet1.VerticallyCenter = False
            sheet1.HorizontallyCenter = True

            sheet1.PrintSetup.FitWidth = 1
            sheet1.PrintSetup.FitHeight = 1
            sheet1.FitToPage = False
            sheet1.PrintSetup.Scale = 100

            'Ps: 1.)表格線     2.)橫向列印
            sheet1.DisplayGridlines = True
            sheet1.IsPrintGridlines = True
            sheet1.SetMargin(MarginType.TopMargin, 0.3)
            sheet1.SetMargin(MarginType.LeftMargin, 0.3)
            sheet1.SetMargin(MarginType.RightMargin, 0.3)
            sheet1.SetMargin(MarginType.BottomMargin, 0.3)

            Dim sailGirl As Byte()
            Dim SellePath As String
            Dim Stream As System.IO.FileStream

            ' The workbook is first written to memory; ToArray copies the whole buffer whatever
            ' Position is, and those bytes are then written to disk.
            wb.Write(msall) '把 Excel 存到檔案
            msall.Flush()
            msall.Position = 0
            SellePath = ""
            sailGirl = msall.ToArray()
            ' The file name is a timestamp down to milliseconds, so two exports in the same
            ' millisecond would share a name and FileMode.Create would overwrite the first. The
            ' TEMP folder under Apppath must already exist, or the FileStream constructor throws.
            SellePath = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))


            ' The stream is closed before the file is opened, so the file is complete and not
            ' locked by this process when pub_open_prnExcel receives the path.
            Stream = New IO.FileStream(SellePath, IO.FileMode.Create)
            Stream.Write(sailGirl, 0, sailGirl.Length)


            Stream.Flush()
            Stream.Close()

            cTmp = ""
            ' pub_open_prnExcel reports failure by returning False and filling cTmp, which becomes
            ' the error description. The raise is caught by the Catch below.
            If Not pub_open_prnExcel(X1, SellePath, cTmp) Then
                Err.Description = cTmp
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' Inside a Catch, VB fills Err from the caught exception, so this re-raise passes its
            ' description to the caller under error number 1.
            Err.Description = Err.Description
            Err.Raise(1)
        End Try
    End Sub

End Class
