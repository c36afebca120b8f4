' Builds an order-statistics spreadsheet for the chosen date range, status and filters, saves it
' as an .xls file under the application's TEMP folder and hands it to pub_open_prnExcel.
' Button1_Click fetches the rows through getprndt and walks them once. It lays out fixed-height
' "pages" itself: each page gets a title block, filter lines and a column header, then item rows
' until its line budget is used, then a page subtotal. Lines used are counted in intMIr against
' nMaxLine, and item pictures shrink that budget. Two temporary tables are dropped before
' CreateTemp and dropped again in the outer Finally, so they exist only while the report is built.
Imports System
Imports System.Data
Imports System.Math
Imports System.IO
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Partial Public Class prnItemOrderMoth
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole report in one pass. Each failure sets Err.Description and calls Err.Raise, so
    ''' the messages from getprndt and pub_open_prnExcel and the "no matching data" text all reach
    ''' ShowMsg in the outer Catch.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' kQty and sAmt hold the current page's order quantity and amount and are reset by every
        ' page header. kQty2 and sAmt2 are never reset, so they carry the grand total.
        Dim kQty As Double, kQty2 As Double, sAmt As Double, sAmt2 As Double
        Dim intMIr As Integer
        Dim GetDt As New DataTable
        Dim TitName As String = "", strData2 As String, arrData As String
        Dim strMemo1 As String, strNoData As String
        Dim strHead As String, strTmp As String = ""
        Dim strFile As String = ""
        ' SmW and SmCou are used only to pad the last page with blank rows.
        Dim SmW As Integer, SmCou As Integer
        Dim boolins001 As Boolean

        Try
            ' Both buttons stay hidden and the progress bar stays visible while the report runs;
            ' the outer Finally restores them whether or not the report succeeds.
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            ' cPrnNum receives the numeric format text from FormatData. The same FormatData text
            ' becomes the DataFormat of every number style created below.
            cPrnNum = FormatData()
            strTmp = ""
            ' strTmp is handed to TIT_AD together with the site combo, and whatever it holds
            ' afterwards becomes the second title line under the fixed report name.
            TIT_AD(ComboC63, strTmp)
            TitName = fw("《 商 品 訂 購 統 計 表 》") & strNewLine & strTmp

            ' Drops any leftover copies of both temporary tables before CreateTemp builds them, so
            ' a table left by an interrupted run cannot collide with the new one.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnItemOrderMoth"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnIOM_170921"), 0, False, "")
            CreateTemp(AdoConn1)

            ' The company name goes in brackets on the first title line; when PuStoreName is
            ' blank, a prompt to enter it under settings is printed instead.
            strHead = "【" & IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】" & strNewLine & TitName
            arrData = ""
            ' getprndt fills GetDt. On False, arrData carries the message that is raised; an empty
            ' result is raised as "no matching data" before any spreadsheet work starts.
            If getprndt(GetDt, arrData) = False Then Err.Description = arrData : Err.Raise(1)
            If GetDt.Rows.Count = 0 Then Err.Description = "無符合資料 !!" : Err.Raise(1)

            ' The bar advances one step per data row. A row pushed to the next page is counted
            ' only when it is finally written.
            ProgressBar1.Maximum = GetDt.Rows.Count
            Try
                Dim row As Integer = 0, Ir As Integer = 0
                Dim PageIdx As Integer = 1

                ' The workbook is built in memory and written to disk only after every row has
                ' been laid out.
                Dim workbook As New HSSFWorkbook()
                Dim memFile As New MemoryStream()

                ' All pages live on this one sheet; they are separated only by row layout, never
                ' by sheet or page breaks.
                Dim sheet1 As HSSFSheet = workbook.CreateSheet()
                Dim myformat As HSSFDataFormat = CType(workbook.CreateDataFormat(), HSSFDataFormat)
                workbook.CreateDataFormat()

                ' Fontt is 16 point bold for the title, Fonthh is 12 point bold for header lines,
                ' and Fontnor is 12 point regular for detail. The two red fonts differ only in
                ' weight and mark shortage figures.
                Dim Fontt As IFont = workbook.CreateFont()
                fun_excel_font(Fontt, 16, True, 0)
                Dim Fonthh As IFont = workbook.CreateFont()
                fun_excel_font(Fonthh, 12, True, 0)
                Dim Fontnor As IFont = workbook.CreateFont()
                fun_excel_font(Fontnor, 12, False, 0)
                Dim FontBarcod As IFont = workbook.CreateFont()
                fun_excel_fontBarcod(FontBarcod, 10, False, 0)
                Dim FontRed As IFont = workbook.CreateFont()
                fun_excel_font(FontRed, 12, True, 0)
                FontRed.Color = NPOI.HSSF.Util.HSSFColor.RED.index
                Dim FontRed2 As IFont = workbook.CreateFont()
                fun_excel_font(FontRed2, 12, False, 0)
                FontRed2.Color = NPOI.HSSF.Util.HSSFColor.RED.index

                ' The style names mean nothing beyond the properties set on each. Styles 006b, d,
                ' f, i and the red e and h use a hair bottom border as a row separator. Styles
                ' 006c and g use a thin top border for subtotal and total lines. The right-aligned
                ' number styles take the FormatData format.
                Dim Style001 As HSSFCellStyle = workbook.CreateCellStyle()
                Style001.VerticalAlignment = VerticalAlignment.Center
                Style001.Alignment = HorizontalAlignment.CENTER
                Style001.SetFont(Fontt)
                Style001.WrapText = True
                Dim Style002 As HSSFCellStyle = workbook.CreateCellStyle()
                Style002.VerticalAlignment = VerticalAlignment.Center
                Style002.Alignment = HorizontalAlignment.LEFT
                Style002.SetFont(Fonthh)
                Dim Style002a As HSSFCellStyle = workbook.CreateCellStyle()
                Style002a.VerticalAlignment = VerticalAlignment.Center
                Style002a.Alignment = HorizontalAlignment.LEFT
                Style002a.DataFormat = myformat.GetFormat(FormatData)
                Style002a.SetFont(Fonthh)
                Dim Style00Ls5 As HSSFCellStyle = workbook.CreateCellStyle()
                Style00Ls5.VerticalAlignment = VerticalAlignment.Center
                Style00Ls5.Alignment = HorizontalAlignment.RIGHT
                Style00Ls5.SetFont(Fonthh)
                Dim Style00Ls5a As HSSFCellStyle = workbook.CreateCellStyle()
                Style00Ls5a.VerticalAlignment = VerticalAlignment.Center
                Style00Ls5a.Alignment = HorizontalAlignment.RIGHT
                Style00Ls5a.DataFormat = myformat.GetFormat(FormatData)
                Style00Ls5a.SetFont(Fonthh)
                Dim Style0057a As HSSFCellStyle = workbook.CreateCellStyle()
                Style0057a.VerticalAlignment = VerticalAlignment.Center
                Style0057a.Alignment = HorizontalAlignment.CENTER
                Style0057a.SetFont(Fonthh)
                Dim Style005 As HSSFCellStyle = workbook.CreateCellStyle()
                Style005.BorderTop = BorderStyle.Thin
                Style005.BorderBottom = BorderStyle.Thin
                Style005.BorderLeft = BorderStyle.Thin
                Style005.BorderRight = BorderStyle.Thin
                Style005.VerticalAlignment = VerticalAlignment.Center
                Style005.Alignment = HorizontalAlignment.CENTER
                Style005.SetFont(Fontt)
                Dim Style0055 As HSSFCellStyle = workbook.CreateCellStyle()
                Style0055.BorderTop = BorderStyle.Thin
                Style0055.BorderBottom = BorderStyle.Thin
                Style0055.BorderLeft = BorderStyle.Thin
                Style0055.BorderRight = BorderStyle.Thin
                Style0055.VerticalAlignment = VerticalAlignment.Center
                Style0055.Alignment = HorizontalAlignment.RIGHT
                Style0055.SetFont(Fontt)

                Dim styTitle4 As HSSFCellStyle = workbook.CreateCellStyle()
                styTitle4.BorderTop = BorderStyle.Thin
                styTitle4.BorderBottom = BorderStyle.Thin
                styTitle4.VerticalAlignment = VerticalAlignment.Center
                styTitle4.Alignment = HorizontalAlignment.LEFT
                styTitle4.SetFont(Fonthh)

                Dim style006a As HSSFCellStyle = workbook.CreateCellStyle()
                style006a.BorderTop = BorderStyle.Thin
                style006a.BorderBottom = BorderStyle.Thin
                style006a.BorderLeft = BorderStyle.Thin
                style006a.BorderRight = BorderStyle.Thin
                style006a.VerticalAlignment = VerticalAlignment.Center
                style006a.Alignment = HorizontalAlignment.CENTER
                style006a.SetFont(Fontnor)
                Dim style006b As HSSFCellStyle = workbook.CreateCellStyle()
                style006b.BorderBottom = BorderStyle.Hair
                style006b.VerticalAlignment = VerticalAlignment.Center
                style006b.Alignment = HorizontalAlignment.LEFT
                style006b.SetFont(Fontnor)
                Dim style006d As HSSFCellStyle = workbook.CreateCellStyle()
                style006d.BorderBottom = BorderStyle.Hair
                style006d.VerticalAlignment = VerticalAlignment.Bottom
                style006d.Alignment = HorizontalAlignment.LEFT
                style006d.SetFont(Fontnor)
                Dim style006i As HSSFCellStyle = workbook.CreateCellStyle()
                style006i.BorderBottom = BorderStyle.Hair
                style006i.VerticalAlignment = VerticalAlignment.Center
                style006i.Alignment = HorizontalAlignment.RIGHT
                style006i.DataFormat = myformat.GetFormat(FormatData)
                style006i.SetFont(Fontnor)
                Dim style006c As HSSFCellStyle = workbook.CreateCellStyle()
                style006c.BorderTop = BorderStyle.Thin
                style006c.VerticalAlignment = VerticalAlignment.Center
                style006c.Alignment = HorizontalAlignment.RIGHT
                style006c.DataFormat = myformat.GetFormat(FormatData)
                style006c.SetFont(Fontnor)
                Dim style006g As HSSFCellStyle = workbook.CreateCellStyle()
                style006g.BorderTop = BorderStyle.Thin
                style006g.VerticalAlignment = VerticalAlignment.Center
                style006g.Alignment = HorizontalAlignment.RIGHT
                style006g.DataFormat = myformat.GetFormat(FormatData)
                style006g.SetFont(Fontnor)
                Dim style006f As HSSFCellStyle = workbook.CreateCellStyle()
                style006f.BorderBottom = BorderStyle.Hair
                style006f.VerticalAlignment = VerticalAlignment.Center
                style006f.Alignment = HorizontalAlignment.RIGHT
                style006f.DataFormat = myformat.GetFormat(FormatData)
                style006f.SetFont(Fonthh)
                Dim style006e As HSSFCellStyle = workbook.CreateCellStyle()
                style006e.BorderBottom = BorderStyle.Hair
                style006e.VerticalAlignment = VerticalAlignment.Center
                style006e.Alignment = HorizontalAlignment.RIGHT
                style006e.DataFormat = myformat.GetFormat(FormatData)
                style006e.SetFont(FontRed)
                Dim style006h As HSSFCellStyle = workbook.CreateCellStyle()
                style006h.BorderBottom = BorderStyle.Hair
                style006h.VerticalAlignment = VerticalAlignment.Center
                style006h.Alignment = HorizontalAlignment.RIGHT
                style006h.DataFormat = myformat.GetFormat(FormatData)
                style006h.SetFont(FontRed2)

                Dim style006j As HSSFCellStyle = workbook.CreateCellStyle()
                style006j.VerticalAlignment = VerticalAlignment.Center
                style006j.Alignment = HorizontalAlignment.RIGHT
                style006j.SetFont(FontBarcod)

                ' Percentage style for the margin column: a stored ratio of 0.25 displays as
                ' 25.00%.
                Dim style015z As HSSFCellStyle = workbook.CreateCellStyle()
                style015z.BorderBottom = BorderStyle.Dashed
                style015z.VerticalAlignment = VerticalAlignment.Center
                style015z.Alignment = HorizontalAlignment.CENTER
                style015z.DataFormat = myformat.GetFormat("0.00%")
                style015z.SetFont(Fontnor)

                ' row is the zero-based sheet row being filled, and RowA is always the row object
                ' at that index.
                Dim RowA As HSSFRow = sheet1.CreateRow(row)

                Dim intColumsMax As Integer

                ' intColumsMax is the last column index the report uses. It bounds the
                ' merged-looking header spans and the blank styled cells on subtotal and total
                ' lines. Status "3" has one fewer fixed column because it drops the
                ' quantity-difference column.
                If ComboC45.SelectedValue = "3" Then
                    intColumsMax = 7 '訂單明細
                Else
                    intColumsMax = 8 '訂單統計
                End If
                ' Each ticked option adds one column. Example: a status other than "3" with all
                ' three boxes ticked gives 8 + 3, and the cost block below adds 3 more, so the
                ' last column is 14.
                If ckBuy.Checked = True Then intColumsMax = intColumsMax + 1
                If ckTip.Checked = True Then intColumsMax = intColumsMax + 1
                If ckstand.Checked = True Then intColumsMax = intColumsMax + 1

                ' Cost columns 7 to 9 are counted either way, and their headers are always
                ' written. With ckCosts off, their width is set to 0 so they are hidden, and the
                ' detail loop leaves their cells empty.
                If ckCosts.Checked = True Then
                    intColumsMax = intColumsMax + 3
                    sheet1.SetColumnWidth(7, 2560)
                    sheet1.SetColumnWidth(8, 2560)
                    sheet1.SetColumnWidth(9, 2560)
                Else
                    intColumsMax = intColumsMax + 3
                    sheet1.SetColumnWidth(7, 0)
                    sheet1.SetColumnWidth(8, 0)
                    sheet1.SetColumnWidth(9, 0)
                End If

                ' boolInsHead is True whenever the next data row must be preceded by a page
                ' header; bbb1 sets it again once a page is full.
                Dim boolInsHead As Boolean = True
                Dim cell As HSSFCell
                ' nMaxLine is a page's line budget (42) and intMIr the lines used so far. The
                ' header leaves intMIr at 4, or 5 with a logo, and each item adds 1. So a page
                ' without pictures holds 38 items (intMIr 4 to 42) before control falls to bbb1.
                ' Ir may be stepped back by one so an item that did not fit is written again after
                ' the next header.
                For Ir = 0 To GetDt.Rows.Count - 1
                    If boolInsHead = True Then
                        ' Each new page restores the full budget, because pictures on the previous
                        ' page may have lowered it. kQty and sAmt restart so the subtotal covers
                        ' only this page.
                        nMaxLine = 42
                        strMemo1 = "" : strData2 = "" : boolins001 = False : kQty = 0
                        sAmt = 0
                        ' The logo file is optional. When it exists, it goes into column 0 of the
                        ' title row, which is made taller (68 instead of 51 points), and the title
                        ' text moves to column 1 to leave room for it.
                        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) = True Then
                            Dim yData1() As Byte
                            boolins001 = True
                            yData1 = File.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)
                            Dim pictureIdx As Integer = workbook.AddPicture(yData1, PictureType.JPEG)
                            Dim patriarch As HSSFPatriarch = CType(sheet1.CreateDrawingPatriarch(), HSSFPatriarch)
                            'set up the anchor point of the picture
                            Dim anch As New HSSFClientAnchor(20, 10, 1000, 245, 0, row, 0, row)
                            ' The anchor starts and ends in column 0 of the title row, so the
                            ' picture stays inside that one cell.
                            Dim pict As HSSFPicture = CType(patriarch.CreatePicture(anch, pictureIdx), HSSFPicture)
                        End If

                        If boolins001 = True Then
                            RowA.HeightInPoints = 68
                        Else
                            RowA.HeightInPoints = 51
                        End If

                        ' setCellDataType receives the title row plus the column span from the
                        ' title cell to intColumsMax. The same call pattern is used for every
                        ' full-width header line below.
                        If boolins001 = True Then
                            cell = CType(RowA.CreateCell(1), HSSFCell)
                            cell.CellStyle = Style001
                            cell.SetCellValue(strHead)
                            setCellDataType(sheet1, row, 1, row, intColumsMax)
                        Else
                            cell = CType(RowA.CreateCell(0), HSSFCell)
                            cell.CellStyle = Style001
                            cell.SetCellValue(strHead)
                            setCellDataType(sheet1, row, 0, row, intColumsMax)
                        End If
                        row += 1
                        RowA = CType(sheet1.CreateRow(row), HSSFRow)
                        RowA.HeightInPoints = 17
                        ' intMIr starts at the lines the title block takes: 3 without a logo and 4
                        ' with one.
                        If boolins001 = True Then
                            intMIr = 4
                        Else
                            intMIr = 3
                        End If
                        cell = CType(RowA.CreateCell(0), HSSFCell)
                        cell.CellStyle = Style002
                        ' The second line shows the date field name and the range from TxtDay1 to
                        ' TxtDay2 over columns 0 to 5, then the page number from column 6 to the
                        ' last column.
                        cell.SetCellValue(ComboDate.Text & fw("區間: ") & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim)
                        setCellDataType(sheet1, row, 0, row, 5)

                        cell = CType(RowA.CreateCell(6), HSSFCell)
                        cell.CellStyle = Style00Ls5
                        cell.SetCellValue(fw("頁:") & PageIdx.ToString)
                        setCellDataType(sheet1, row, 6, row, intColumsMax)
                        row += 1
                        RowA = CType(sheet1.CreateRow(row), HSSFRow)
                        RowA.HeightInPoints = 17

                        ' The print date comes from Cdays and spans the full width.
                        strNoData = fw("列印日期: ") & Cdays()
                        cell = CType(RowA.CreateCell(0), HSSFCell)
                        cell.CellStyle = Style002
                        cell.SetCellValue(strNoData)
                        setCellDataType(sheet1, row, 0, row, intColumsMax)

                        ' The status text is always appended, so strMemo1 is never empty and this
                        ' filter line is always written. The quantity filter appears only when the
                        ' status is not "3", the print filter only when one is chosen, and the
                        ' site unless PuC109 is "B".
                        strMemo1 = strMemo1 & my訂單 & "狀態: " & ComboC45.Text & "　"
                        If ComboC45.SelectedValue <> "3" Then
                            If ComboQty.SelectedValue <> "" Then
                                strMemo1 = strMemo1 & "，" & ComboQty.Text & "　"
                            End If
                        End If
                        If Fun_App10.Trim(ComboC44.SelectedValue) <> "" Then
                            strMemo1 = strMemo1 & "印單: " & ComboC44.Text & "　"
                        End If
                        If PuC109 <> "B" Then
                            strMemo1 = strMemo1 & "據點: " & ComboC63.Text & "　"
                        End If
                        If strMemo1 <> "" Then
                            row += 1
                            RowA = CType(sheet1.CreateRow(row), HSSFRow)
                            RowA.HeightInPoints = 17
                            cell = CType(RowA.CreateCell(0), HSSFCell)
                            cell.CellStyle = Style002
                            cell.SetCellValue(strMemo1)
                            setCellDataType(sheet1, row, 0, row, intColumsMax)
                        End If

                        ' Here strData2 collects the staff and customer filters, with a comma
                        ' before each one after the first. The customer label LabC wins over the
                        ' typed TxtC. The line is added only when at least one filter is set, and
                        ' the variable is reused later for each item's unit suffix.
                        If Fun_App10.Trim(ComboEmp.SelectedValue) <> "" Then
                            If strData2.Trim = "" Then
                                strData2 = strData2 & "服務員：" & ComboEmp.Text
                            Else
                                strData2 = strData2 & "，服務員：" & ComboEmp.Text
                            End If
                        End If
                        If Fun_App10.Trim(LabC.Text) <> "" Then
                            If strData2.Trim = "" Then
                                strData2 = strData2 & "顧客：" & LabC.Text
                            Else
                                strData2 = strData2 & "，顧客：" & LabC.Text
                            End If
                        Else
                            If Fun_App10.Trim(TxtC.Text) <> "" Then
                                If strData2.Trim = "" Then
                                    strData2 = strData2 & "顧客：" & TxtC.Text
                                Else
                                    strData2 = strData2 & "，顧客：" & TxtC.Text
                                End If
                            End If
                        End If
                        If strData2 <> "" Then
                            row += 1
                            RowA = CType(sheet1.CreateRow(row), HSSFRow)
                            RowA.HeightInPoints = 17
                            cell = CType(RowA.CreateCell(0), HSSFCell)
                            cell.CellStyle = Style002
                            cell.SetCellValue(strData2)
                            setCellDataType(sheet1, row, 0, row, intColumsMax)
                        End If

                        row += 1
                        RowA = CType(sheet1.CreateRow(row), HSSFRow)
                        RowA.HeightInPoints = 17

                        ' Column header row. Columns 0 to 9 are fixed: barcode, name, price,
                        ' quantity, discount, amount, stock, then average cost, gross profit and
                        ' margin. From column 10 on, the layout depends on status, and the detail
                        ' loop must fill exactly the same positions.
                        cell = CType(RowA.CreateCell(0), HSSFCell)
                        cell.CellStyle = styTitle4
                        cell.SetCellValue(fw("條碼"))

                        cell = CType(RowA.CreateCell(1), HSSFCell)
                        cell.CellStyle = styTitle4
                        cell.SetCellValue(fw("商品名稱"))

                        cell = CType(RowA.CreateCell(2), HSSFCell)
                        cell.CellStyle = styTitle4
                        cell.SetCellValue(fw("單價"))

                        cell = CType(RowA.CreateCell(3), HSSFCell)
                        cell.CellStyle = styTitle4
                        cell.SetCellValue(fw(my訂單 & "量"))

                        cell = CType(RowA.CreateCell(4), HSSFCell)
                        cell.CellStyle = styTitle4
                        cell.SetCellValue(fw("折扣"))

                        cell = CType(RowA.CreateCell(5), HSSFCell)
                        cell.CellStyle = styTitle4
                        cell.SetCellValue(fw("金額"))

                        cell = CType(RowA.CreateCell(6), HSSFCell)
                        cell.CellStyle = styTitle4
                        cell.SetCellValue(fw("庫存量"))

                        cell = CType(RowA.CreateCell(7), HSSFCell)
                        cell.CellStyle = styTitle4
                        cell.SetCellValue(fw("平均成本"))
                        cell = CType(RowA.CreateCell(8), HSSFCell)
                        cell.CellStyle = styTitle4
                        cell.SetCellValue(fw("毛利"))
                        cell = CType(RowA.CreateCell(9), HSSFCell)
                        cell.CellStyle = styTitle4
                        cell.SetCellValue(fw("毛利率"))
                        Dim intii As Integer = 10
                        ' For a status other than "3", quantity difference goes in column 10 and
                        ' stock minus order in column 11. Then come the ticked options in the
                        ' order purchase pending, shelf, note, each one column past the last.
                        ' Example: with only ckTip ticked, the note lands in column 12.
                        If ComboC45.SelectedValue <> "3" Then
                            cell = CType(RowA.CreateCell(intii), HSSFCell)
                            cell.CellStyle = styTitle4
                            cell.SetCellValue(fw("量差"))
                            intii += 1
                            cell = CType(RowA.CreateCell(intii), HSSFCell)
                            cell.CellStyle = styTitle4
                            cell.SetCellValue(fw("庫存-訂購"))

                            If ckBuy.Checked = True Then
                                cell = CType(RowA.CreateCell(intii + 1), HSSFCell)
                                cell.CellStyle = styTitle4
                                cell.SetCellValue(fw("採購未到"))
                                intii += 1
                            End If

                            If ckstand.Checked = True Then
                                cell = CType(RowA.CreateCell(intii + 1), HSSFCell)
                                cell.CellStyle = styTitle4
                                cell.SetCellValue(fw("架位"))
                                intii += 1
                            End If

                            If ckTip.Checked = True Then
                                cell = CType(RowA.CreateCell(intii + 1), HSSFCell)
                                cell.CellStyle = styTitle4
                                cell.SetCellValue(fw("商品備註"))
                            End If
                        Else
                            cell = CType(RowA.CreateCell(intii), HSSFCell)
                            cell.CellStyle = styTitle4
                            cell.SetCellValue(fw("庫存-訂購"))
                            If ckBuy.Checked = True Then
                                cell = CType(RowA.CreateCell(intii + 1), HSSFCell)
                                cell.CellStyle = styTitle4
                                cell.SetCellValue(fw("採購未到"))
                                intii += 1
                            End If

                            If ckstand.Checked = True Then
                                cell = CType(RowA.CreateCell(intii + 1), HSSFCell)
                                cell.CellStyle = styTitle4
                                cell.SetCellValue(fw("架位"))
                                intii += 1
                            End If

                            If ckTip.Checked = True Then
                                cell = CType(RowA.CreateCell(intii + 1), HSSFCell)
                                cell.CellStyle = styTitle4
                                cell.SetCellValue(fw("商品備註"))
                            End If
                        End If

                        row += 1
                        RowA = CType(sheet1.CreateRow(row), HSSFRow)
                        RowA.HeightInPoints = 17

                        ' The column header counts as one more line. PageIdx is advanced for the
                        ' next header, and the header flag is cleared until the page fills.
                        intMIr = intMIr + 1
                        PageIdx += 1 : boolInsHead = False
                    End If
                    '長條碼
                    If ckPuC55.Checked = True Then
                        Try
                            ' Picture files are looked up under Image by "Item" followed by the
                            ' trimmed product code, with no extension.
                            If My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & GetDt.Rows(Ir).Item("商品代碼").ToString.Trim) = True Then
                                ' The picture fits when the next line still leaves five lines of
                                ' budget. Example: with nMaxLine 42 and intMIr 30, 31 <= 37, so
                                ' the picture is placed and the budget drops to 37.
                                If intMIr + 1 <= nMaxLine - 5 Then
                                    Dim yData1() As Byte
                                    yData1 = File.ReadAllBytes(Apppath & "\Image\Item" & GetDt.Rows(Ir).Item("商品代碼").ToString.Trim)
                                    Dim pictureIdx As Integer = workbook.AddPicture(yData1, PictureType.JPEG)
                                    Dim patriarch As HSSFPatriarch = CType(sheet1.CreateDrawingPatriarch(), HSSFPatriarch)
                                    ' The picture is anchored inside column 0 of the current row.
                                    ' The row is raised to 102 points, and the barcode cell uses
                                    ' bottom alignment so the text sits under the picture.
                                    Dim anch As New HSSFClientAnchor(20, 10, 1000, 200, 0, row, 0, row)
                                    Dim pict As HSSFPicture = CType(patriarch.CreatePicture(anch, pictureIdx), HSSFPicture)

                                    RowA.HeightInPoints = 102
                                    cell = CType(RowA.CreateCell(0), HSSFCell)
                                    cell.CellStyle = style006d
                                    cell.SetCellValue(Fun_App10.Trim(GetDt.Rows(Ir).Item("條碼")) & "")

                                    ' Lowering nMaxLine instead of raising intMIr makes the page
                                    ' end five items earlier for each picture; the next header
                                    ' resets it to 42.
                                    nMaxLine = nMaxLine - 5
                                    ' Skips the plain-barcode branch and carries on with the rest
                                    ' of the row.
                                    GoTo aaa1
                                ElseIf intMIr + 1 <= nMaxLine Then
                                    While intMIr + 1 <= nMaxLine
                                        intMIr = intMIr + 1
                                        row += 1
                                        RowA = CType(sheet1.CreateRow(row), HSSFRow)
                                        RowA.HeightInPoints = 17
                                    End While
                                    Ir = Ir - 1 : GoTo bbb1
                                Else
                                    Ir = Ir - 1 : GoTo bbb1
                                End If
aaa1:
                            Else
                                cell = CType(RowA.CreateCell(0), HSSFCell)
                                cell.CellStyle = style006b
                                cell.SetCellValue(Fun_App10.Trim(GetDt.Rows(Ir).Item("條碼") & ""))
                            End If
                        Catch ex As Exception
                            cell = CType(RowA.CreateCell(0), HSSFCell)
                            cell.CellStyle = style006b
                            cell.SetCellValue(vbCrLf & Fun_App10.Trim(GetDt.Rows(Ir).Item("條碼") & ""))
                        End Try
                    Else
                        cell = CType(RowA.CreateCell(0), HSSFCell)
                        cell.CellStyle = style006b
                        cell.SetCellValue(vbCrLf & Fun_App10.Trim(GetDt.Rows(Ir).Item("條碼") & ""))
                    End If
                    Dim strFit As String = ""

                    ' A combination code in 配組 is looked up as C01 in TBA011 by A01, with single
                    ' quotes doubled in the code, and appended to the item name after the 組合
                    ' marker. An empty code adds no suffix.
                    If Fun_App10.Trim(GetDt.Rows(Ir).Item("配組") & "") = "" Then
                        strFit = ""
                    Else
                        strFit = Fun_GetData(AdoConn1, " select C01 From TBA011 Where A01='" & Fun_App10.Trim(GetDt.Rows(Ir).Item("配組") & "").Replace("'", "''") & "'", False)
                        strFit = fw("_組合：") & strFit & "　"
                    End If
                    cell = CType(RowA.CreateCell(1), HSSFCell)
                    cell.CellStyle = style006b

                    ' The name cell reads "[code]name" followed by the combination suffix.
                    cell.SetCellValue("[" & Fun_App10.Trim(GetDt.Rows(Ir).Item("商品代碼") & "") & "]" & GetDt.Rows(Ir).Item("商品名稱") & "" _
                                      & strFit)

                    strData2 = ""
                    ' When PuC101 is "A", the unit is appended to the quantity and stock cells.
                    ' Those two cells are written as text in every case, because the formatted
                    ' value is always joined with this suffix.
                    If PuC101 = "A" Then
                        strData2 = " " & GetDt.Rows(Ir).Item("單位") & ""
                    Else
                        strData2 = ""
                    End If

                    cell = CType(RowA.CreateCell(2), HSSFCell)
                    cell.CellStyle = style006i
                    cell.SetCellValue(FormatRound(CDBL_X(GetDt.Rows(Ir).Item("單價") & ""), False, False))

                    cell = CType(RowA.CreateCell(3), HSSFCell)
                    ' Outside status "3", an order quantity above current stock is shown in bold
                    ' red, and showmsg1 is set so the legend prints under the grand total. Nothing
                    ' in this method resets showmsg1.
                    If ComboC45.SelectedValue <> "3" Then
                        If CDBL_X(GetDt.Rows(Ir).Item("訂單數量")) > CDBL_X(GetDt.Rows(Ir).Item("目前庫存")) Then
                            cell.CellStyle = style006e

                            showmsg1 = True

                        Else
                            cell.CellStyle = style006f
                        End If
                    Else
                        cell.CellStyle = style006f
                    End If

                    ' The order quantity goes through CINT_X before formatting, while price and
                    ' amount go through CDBL_X and stock is formatted as read.
                    cell.SetCellValue(FormatRound(CINT_X(GetDt.Rows(Ir).Item("訂單數量") & ""), False, False).ToString _
                                      & strData2)

                    cell = CType(RowA.CreateCell(4), HSSFCell)
                    cell.CellStyle = style006i
                    ' The discount is written as text: the CDBL_X value followed by a percent
                    ' sign, so 90 becomes "90%".
                    cell.SetCellValue(CDBL_X(GetDt.Rows(Ir).Item("折扣")) & "%")

                    cell = CType(RowA.CreateCell(5), HSSFCell)
                    cell.CellStyle = style006i
                    cell.SetCellValue(FormatRound(CDBL_X(GetDt.Rows(Ir).Item("金額") & ""), False, False))

                    cell = CType(RowA.CreateCell(6), HSSFCell)
                    ' Zero or negative stock is shown in regular red.
                    If CDBL_X(GetDt.Rows(Ir).Item("目前庫存")) <= 0 Then
                        cell.CellStyle = style006h
                    Else
                        cell.CellStyle = style006i
                    End If
                    cell.SetCellValue(FormatRound(GetDt.Rows(Ir).Item("目前庫存"), False, False).ToString _
                                      & strData2)

                    ' Cost, profit and margin are filled only when ckCosts is on. Margin is profit
                    ' divided by amount, and a zero amount writes 0 instead of dividing. Example:
                    ' profit 25 on amount 100 gives 0.25, shown as 25.00%.
                    If ckCosts.Checked = True Then
                        cell = CType(RowA.CreateCell(7), HSSFCell)
                        cell.CellStyle = style006i
                        cell.SetCellValue(FormatRound(GetDt.Rows(Ir).Item("平均成本"), False, False))
                        cell = CType(RowA.CreateCell(8), HSSFCell)
                        cell.CellStyle = style006i
                        cell.SetCellValue(FormatRound(GetDt.Rows(Ir).Item("毛利"), False, False))

                        If CDBL_X(GetDt.Rows(Ir).Item("金額") & "") = 0 Then
                            cell = CType(RowA.CreateCell(9), HSSFCell)
                            cell.CellStyle = style015z
                            cell.SetCellValue(0)
                        Else
                            cell = CType(RowA.CreateCell(9), HSSFCell)
                            cell.CellStyle = style015z
                            cell.SetCellValue(CDBL_X(GetDt.Rows(Ir).Item("毛利") & "") / CDBL_X(GetDt.Rows(Ir).Item("金額") & ""))
                        End If
                    End If
                    ' Detail columns from 10 on mirror the header layout chosen by status; intc
                    ' tracks the last column written so each option goes one past it.
                    Dim intc As Integer = 10
                    If ComboC45.SelectedValue <> "3" Then
                        cell = CType(RowA.CreateCell(intc), HSSFCell)
                        ' Quantity difference shows 差額 only when it is negative (in red) and 0
                        ' otherwise; the next column always shows 差額, red when negative. Example:
                        ' 差額 -3 gives -3 in both, while 5 gives 0 and 5.
                        If GetDt.Rows(Ir).Item("差額") < 0 Then
                            cell.CellStyle = style006h
                            cell.SetCellValue(FormatRound(GetDt.Rows(Ir).Item("差額"), False, False))
                        Else
                            cell.CellStyle = style006i
                            cell.SetCellValue(FormatRound("0", False, False))
                        End If
                        intc += 1
                        cell = CType(RowA.CreateCell(intc), HSSFCell)
                        If GetDt.Rows(Ir).Item("差額") < 0 Then
                            cell.CellStyle = style006h
                            cell.SetCellValue(FormatRound(GetDt.Rows(Ir).Item("差額"), False, False))
                        Else
                            cell.CellStyle = style006i
                            cell.SetCellValue(FormatRound(GetDt.Rows(Ir).Item("差額"), False, False))
                        End If

                        If ckBuy.Checked = True Then
                            cell = CType(RowA.CreateCell(intc + 1), HSSFCell)
                            cell.CellStyle = style006i
                            cell.SetCellValue(FormatRound(GetDt.Rows(Ir).Item("採購未到"), False, False))
                            intc += 1
                        End If

                        If ckstand.Checked = True Then
                            cell = CType(RowA.CreateCell(intc + 1), HSSFCell)
                            cell.CellStyle = style006b
                            cell.SetCellValue(GetDt.Rows(Ir).Item("架位") & "")
                            intc += 1
                        End If

                        ' The note cell wraps. Without item pictures, the row height is multiplied
                        ' by the number of pieces from the split plus one, so a note that splits
                        ' into 2 pieces makes the row 17 × 3 = 51 points. With pictures on, the
                        ' height is left as it is.
                        If ckTip.Checked = True Then
                            cell = CType(RowA.CreateCell(intc + 1), HSSFCell)
                            cell.CellStyle = style006b
                            cell.CellStyle.WrapText = True
                            If ckPuC55.Checked = False Then
                                Dim stn() As String = (GetDt.Rows(Ir).Item("商品備註") & "").ToString.Split(vbCrLf)
                                If stn.Count > 0 Then
                                    RowA.HeightInPoints = RowA.HeightInPoints * (stn.Count + 1)
                                End If
                            End If
                            cell.SetCellValue(GetDt.Rows(Ir).Item("商品備註") & "")
                        End If
                    Else
                        ' For status "3", only stock minus order is written, in column 10, with
                        ' both signs shown and red when negative. Purchase pending here is written
                        ' without FormatRound.
                        cell = CType(RowA.CreateCell(intc), HSSFCell)
                        If GetDt.Rows(Ir).Item("差額") < 0 Then
                            cell.CellStyle = style006h
                            cell.SetCellValue(FormatRound(GetDt.Rows(Ir).Item("差額"), False, False))
                        Else
                            cell.CellStyle = style006i
                            cell.SetCellValue(FormatRound(GetDt.Rows(Ir).Item("差額"), False, False))
                        End If
                        If ckBuy.Checked = True Then
                            cell = CType(RowA.CreateCell(intc + 1), HSSFCell)
                            cell.CellStyle = style006i
                            cell.SetCellValue(GetDt.Rows(Ir).Item("採購未到"))
                            intc += 1
                        End If


                        If ckstand.Checked = True Then
                            cell = CType(RowA.CreateCell(intc + 1), HSSFCell)
                            cell.CellStyle = style006b
                            cell.SetCellValue(GetDt.Rows(Ir).Item("架位") & "")
                            intc += 1
                        End If

                        If ckTip.Checked = True Then
                            cell = CType(RowA.CreateCell(intc + 1), HSSFCell)
                            cell.CellStyle = style006b
                            cell.CellStyle.WrapText = True

                            If ckPuC55.Checked = False Then
                                Dim stn() As String = (GetDt.Rows(Ir).Item("商品備註") & "").ToString.Split(vbCrLf)
                                If stn.Count > 0 Then
                                    RowA.HeightInPoints = RowA.HeightInPoints * (stn.Count + 1)
                                End If
                            End If
                            cell.SetCellValue(GetDt.Rows(Ir).Item("商品備註") & "")
                        End If
                    End If

                    ' Page totals and grand totals both add the order quantity and amount of every
                    ' item written.
                    kQty += GetDt.Rows(Ir).Item("訂單數量")
                    kQty2 += GetDt.Rows(Ir).Item("訂單數量")

                    sAmt += GetDt.Rows(Ir).Item("金額")
                    sAmt2 += GetDt.Rows(Ir).Item("金額")

                    ' Each item uses one line, and a fresh empty row is prepared for whatever
                    ' comes next. While lines remain, the loop jumps to bbb3; otherwise it falls
                    ' into the page subtotal.
                    intMIr = intMIr + 1
                    row += 1
                    RowA = CType(sheet1.CreateRow(row), HSSFRow)
                    RowA.HeightInPoints = 17
                    ProgressBar1.Value += 1
                    If intMIr < nMaxLine Then GoTo bbb3

' Page subtotal: it flags that the next item needs a header and writes this page's quantity and
' amount in columns 3 and 5. Every other column up to intColumsMax gets the thin top border. Two
' blank rows follow when this is not the last item; after the last item only one row is added, and
' the grand total goes on it.
bbb1:
                    boolInsHead = True
                    If Ir <> GetDt.Rows.Count - 1 Then
                        cell = CType(RowA.CreateCell(0), HSSFCell)
                        cell.CellStyle = style006c
                        cell.SetCellValue(fw("小  計:"))
                        cell = CType(RowA.CreateCell(1), HSSFCell)
                        cell.CellStyle = style006c
                        cell = CType(RowA.CreateCell(2), HSSFCell)
                        cell.CellStyle = style006c
                        cell = CType(RowA.CreateCell(3), HSSFCell)
                        cell.CellStyle = style006c
                        cell.SetCellValue(FormatRound(kQty, False, False))
                        cell = CType(RowA.CreateCell(4), HSSFCell)
                        cell.CellStyle = style006c
                        cell = CType(RowA.CreateCell(5), HSSFCell)
                        cell.CellStyle = style006c
                        cell.SetCellValue(FormatRound(sAmt, False, False))

                        For ii = 6 To intColumsMax
                            cell = CType(RowA.CreateCell(ii), HSSFCell)
                            cell.CellStyle = style006c
                        Next
                        row += 1
                        RowA = CType(sheet1.CreateRow(row), HSSFRow)
                        RowA.HeightInPoints = 17
                        row += 1
                        RowA = CType(sheet1.CreateRow(row), HSSFRow)
                        RowA.HeightInPoints = 17
                    Else
                        '更新操作完後，操作儲存格使用
                        cell = CType(RowA.CreateCell(0), HSSFCell)
                        cell.CellStyle = style006c
                        cell.SetCellValue(fw("小  計:"))
                        cell = CType(RowA.CreateCell(1), HSSFCell)
                        cell.CellStyle = style006c
                        cell = CType(RowA.CreateCell(2), HSSFCell)
                        cell.CellStyle = style006c
                        cell = CType(RowA.CreateCell(3), HSSFCell)
                        cell.CellStyle = style006c
                        cell.SetCellValue(FormatRound(kQty, False, False))
                        cell = CType(RowA.CreateCell(4), HSSFCell)
                        cell.CellStyle = style006c
                        cell = CType(RowA.CreateCell(5), HSSFCell)
                        cell.CellStyle = style006c
                        cell.SetCellValue(FormatRound(sAmt, False, False))

                        For ii = 6 To intColumsMax
                            cell = CType(RowA.CreateCell(ii), HSSFCell)
                            cell.CellStyle = style006c
                        Next
                        row += 1
                        RowA = CType(sheet1.CreateRow(row), HSSFRow)
                        RowA.HeightInPoints = 17
                    End If
                    GoTo enddd1
' Reached with lines to spare. For the last item only, blank rows fill the rest of the page so the
' final subtotal sits at its bottom. Example: row 20 and intMIr 10 give SmW = 20 + 32 = 52; rows
' 20 to 52 are created and the subtotal is written on row 52.
bbb3:
                    If Ir = GetDt.Rows.Count - 1 Then
                        If nMaxLine - intMIr > 0 Then
                            SmW = row + (nMaxLine - intMIr)
                            For SmCou = row To SmW
                                RowA = CType(sheet1.CreateRow(SmCou), HSSFRow)
                                RowA.HeightInPoints = 17
                            Next
                            row = SmW
                            cell = CType(RowA.CreateCell(0), HSSFCell)
                            cell.CellStyle = style006c
                            cell.SetCellValue(fw("小  計:"))
                            cell = CType(RowA.CreateCell(1), HSSFCell)
                            cell.CellStyle = style006c
                            cell = CType(RowA.CreateCell(2), HSSFCell)
                            cell.CellStyle = style006c
                            cell = CType(RowA.CreateCell(3), HSSFCell)
                            cell.CellStyle = style006c
                            cell.SetCellValue(FormatRound(kQty, False, False))
                            cell = CType(RowA.CreateCell(4), HSSFCell)
                            cell.CellStyle = style006c
                            cell = CType(RowA.CreateCell(5), HSSFCell)
                            cell.CellStyle = style006c
                            cell.SetCellValue(FormatRound(sAmt, False, False))

                            For ii = 6 To intColumsMax
                                cell = CType(RowA.CreateCell(ii), HSSFCell)
                                cell.CellStyle = style006c
                            Next

                            row += 1
                            RowA = CType(sheet1.CreateRow(row), HSSFRow)
                            RowA.HeightInPoints = 17
                        Else
                            '更新操作完後，操作儲存格使用
                            cell = CType(RowA.CreateCell(0), HSSFCell)
                            cell.CellStyle = style006c
                            cell.SetCellValue(fw("小  計:"))
                            cell = CType(RowA.CreateCell(1), HSSFCell)
                            cell.CellStyle = style006c
                            cell = CType(RowA.CreateCell(2), HSSFCell)
                            cell.CellStyle = style006c
                            cell = CType(RowA.CreateCell(3), HSSFCell)
                            cell.CellStyle = style006c
                            cell.SetCellValue(FormatRound(kQty, False, False))
                            cell = CType(RowA.CreateCell(4), HSSFCell)
                            cell.CellStyle = style006c
                            cell = CType(RowA.CreateCell(5), HSSFCell)
                            cell.CellStyle = style006c
                            cell.SetCellValue(FormatRound(sAmt, False, False))

                            For ii = 6 To intColumsMax
                                cell = CType(RowA.CreateCell(ii), HSSFCell)
                                cell.CellStyle = style006c
                            Next

                            row += 1
                            RowA = CType(sheet1.CreateRow(row), HSSFRow)
                            RowA.HeightInPoints = 17
                        End If
                    End If
enddd1:
                Next 'for i

                ' The data rows are released once every item has been laid out.
                GetDt.Clear() : GetDt.Reset()

                ' The grand total goes on the row left after the last subtotal, using the sums
                ' that were never reset per page.
                cell = CType(RowA.CreateCell(0), HSSFCell)
                cell.CellStyle = style006g
                cell.SetCellValue(fw("合  計:"))
                cell = CType(RowA.CreateCell(1), HSSFCell)
                cell.CellStyle = style006g
                cell = CType(RowA.CreateCell(2), HSSFCell)
                cell.CellStyle = style006g
                cell = CType(RowA.CreateCell(3), HSSFCell)
                cell.CellStyle = style006g
                cell.SetCellValue(FormatRound(kQty2, False, False))
                cell = CType(RowA.CreateCell(4), HSSFCell)
                cell.CellStyle = style006g
                cell = CType(RowA.CreateCell(5), HSSFCell)
                cell.CellStyle = style006g
                cell.SetCellValue(FormatRound(sAmt2, False, False))
                For ii = 6 To intColumsMax
                    cell = CType(RowA.CreateCell(ii), HSSFCell)
                    cell.CellStyle = style006g
                Next

                row += 1
                RowA = CType(sheet1.CreateRow(row), HSSFRow)
                RowA.HeightInPoints = 17

                ' The legend for the red quantities appears only when some item's order exceeded
                ' stock.
                If showmsg1 = True Then
                    cell = CType(RowA.CreateCell(3), HSSFCell)
                    cell.CellStyle = style006h
                    cell.SetCellValue(fw("( 紅字 = 目前庫存 < " & my訂單 & "量 )"))
                End If
                boolInsHead = True

                ' The sheet prints in portrait, centred horizontally, with 0.3 margins and scale
                ' 100 with fit-to-page off. Gridlines show on screen but are not printed.
                sheet1.PrintSetup.PaperSize = 9
                sheet1.PrintSetup.Landscape = False
                sheet1.VerticallyCenter = False
                sheet1.HorizontallyCenter = True

                sheet1.PrintSetup.FitWidth = 1
                sheet1.PrintSetup.FitHeight = 1
                sheet1.FitToPage = False
                sheet1.PrintSetup.Scale = 100
                sheet1.DisplayGridlines = True
                sheet1.IsPrintGridlines = False

                sheet1.SetMargin(MarginType.TopMargin, 0.3)
                sheet1.SetMargin(MarginType.LeftMargin, 0.3)
                sheet1.SetMargin(MarginType.RightMargin, 0.3)
                sheet1.SetMargin(MarginType.BottomMargin, 0.3)

                ' Widths are in 1/256 of a character, so 3072 is 12 characters and 10240 is 40.
                ' Columns 7 to 9 keep the widths set earlier by the ckCosts choice.
                sheet1.SetColumnWidth(0, 3072)
                sheet1.SetColumnWidth(1, 6144)
                sheet1.SetColumnWidth(3, 2048)
                sheet1.SetColumnWidth(2, 1792)
                sheet1.SetColumnWidth(4, 2304)
                sheet1.SetColumnWidth(5, 2304)
                sheet1.SetColumnWidth(6, 2048)
                sheet1.SetColumnWidth(10, 2048)
                sheet1.SetColumnWidth(11, 3328)
                sheet1.SetColumnWidth(12, 10240)
                sheet1.SetColumnWidth(13, 10240)
                sheet1.SetColumnWidth(14, 10240)

                ' Without ckPrice, the price, discount and amount columns are hidden by zero
                ' width. Their values and the subtotal amounts are still in the file.
                If ckPrice.Checked = True Then
                    sheet1.SetColumnWidth(2, 1792)
                    sheet1.SetColumnWidth(4, 2304)
                    sheet1.SetColumnWidth(5, 2304)
                Else
                    sheet1.SetColumnWidth(2, 0)
                    sheet1.SetColumnWidth(4, 0)
                    sheet1.SetColumnWidth(5, 0)
                End If

                ' The in-memory workbook is copied to a file named with the current time to the
                ' millisecond, so repeated runs write separate files.
                workbook.Write(memFile)
                memFile.Flush()
                memFile.Position = 0
                Dim data() As Byte = memFile.ToArray()
                strFile = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                Dim fs1 As New FileStream(strFile, FileMode.Create)
                fs1.Write(data, 0, data.Length)
                fs1.Flush()
                fs1.Close()

                Dim XX As String = ""
                ' pub_open_prnExcel receives X1 and the file path; on False, the text it left in
                ' XX is raised.
                If pub_open_prnExcel(X1, strFile, XX) = False Then Err.Description = XX : Err.Raise(1)
            Catch ex As Exception
                Err.Description = Err.Description
                Err.Raise(1)
            Finally
                ' Runs even after a failure: column B of X1 gets width 19 when ckBuy is ticked and
                ' 30 otherwise.
                If ckBuy.Checked = True Then
                    X1.Columns("B:B").ColumnWidth = 19
                Else
                    X1.Columns("B:B").ColumnWidth = 30
                End If
            End Try
        Catch ex As Exception
            ' Every failure ends here, including the messages raised above.
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' The temporary tables are dropped again whether or not the report was built.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnItemOrderMoth"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnIOM_170921"), 0, False, "")

            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            ' GetDt is disposed and a collection is forced once the workbook, stream and picture
            ' bytes are out of scope.
            GetDt.Dispose()
            GC.Collect()
        End Try
    End Sub

End Class
