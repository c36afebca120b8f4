' Exports the products ticked in mydt to a protected .xls workbook laid out as an editable batch
' sheet, then hands the saved file to pub_open_prnExcel. sub_prn2 first checks that rows exist and
' that some are ticked. It then loads three code-to-name lookup tables through the shared AdoConn1
' command and builds the cell styles. Next it writes an instruction row, a header row and one row
' per ticked product. Finally it writes the bytes under Apppath\TEMP and opens the file. Columns
' are positional: the instruction row, the header row and the data rows must keep the same column
' order.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel

Partial Public Class frmItemAddBatch_EZ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any error inside ends up in the outer Catch, which reports it through ShowMsg; the outer
    ''' Finally always hides the progress bar. Both early exits below leave before the bar is shown.
    ''' </summary>
    Private Sub sub_prn2()

        Dim mySql As String = ""
        Dim ND1 As New DataTable

        Dim myPrn As New DataTable
        Dim myTmp As New DataTable
        Dim TOTAL_MONEY(9) As Double


        Try

            ' With no rows at all, the method stops here; the outer Finally still runs.
            If mydt.Rows.Count <= 0 Then
                MsgBox_fw(fw("沒有查詢任何資料。"), MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

            ' The filter is used only to count ticked rows. It is cleared again on the "nothing
            ' ticked" path but stays set on the default view otherwise. The export loop reads
            ' mydt.Rows directly, not the view, so it tests CK for each row itself.
            mydt.DefaultView.RowFilter = "CK=1"

            If mydt.DefaultView.ToTable.Rows.Count = 0 Then
                mydt.DefaultView.RowFilter = ""
                MsgBox_fw(fw("請先勾選商品。"), MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

            ProgressBar1.Visible = True
            ProgressBar1.Value = 0


            ' The three tables are each read once, before the loop, so each product row resolves
            ' its names in memory instead of sending a query per row. Each table maps code A01 to
            ' name C01. All three reuse AdoConn1's shared command and adapter, so CommandText must
            ' be set again before each Fill.
            mySql = "select A01,C01 from TBA013"
            Dim a01 As New DataTable
            AdoConn1.objCmd.CommandText = mySql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(a01)

            mySql = "select A01,C01 from TBA105"
            Dim a02 As New DataTable
            AdoConn1.objCmd.CommandText = mySql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(a02)

            mySql = "select A01,C01 from TBA115"
            Dim a03 As New DataTable
            AdoConn1.objCmd.CommandText = mySql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(a03)

            If mydt.Rows.Count > 0 Then

                ' The maximum counts every row in mydt, ticked or not, because the loop below adds
                ' 1 to Value for each row. Example: 25 rows give a maximum of 26, and Value ends
                ' at 25.
                ProgressBar1.Maximum = mydt.Rows.Count + 1 '假設每一頁合計是 1
                ProgressBar1.Value = 0

                Try

                    ' iRow is the next sheet row to create: 0 is the instruction row, 1 the
                    ' header, and data starts at 2. iCol is the last column index, so each row
                    ' gets 17 cells, 0 through 16.
                    Dim iRow As Integer = 0 'Execl開始列號
                    Dim iCol As Integer = 16  '總欄數

                    Dim p_hs As HSSFDataFormat

                    Dim hssfworkbook As New HSSFWorkbook()
                    Dim ms As New System.IO.MemoryStream

                    Dim sheet1 As HSSFSheet = hssfworkbook.CreateSheet
                    Dim font1 As HSSFFont = hssfworkbook.CreateFont
                    Dim font2 As HSSFFont = hssfworkbook.CreateFont

                    ' The red font marks the instruction row and the blue font marks the header
                    ' row.
                    Dim wfont_red As NPOI.SS.UserModel.IFont = hssfworkbook.CreateFont
                    wfont_red.Color = HSSFColor.RED.index

                    Dim wfont_blue As NPOI.SS.UserModel.IFont = hssfworkbook.CreateFont
                    wfont_blue.Color = HSSFColor.BLUE.index

                    ' Under sheet protection, Excel lets users edit only cells whose style has
                    ' IsLocked = False. The styles below clear IsLocked for the editable columns
                    ' and keep the product code style locked.
                    hssfworkbook.GetSheetAt(0).ProtectSheet("123456")

                    fun_excel_font(wfont_red, 12, False, 0)

                    fun_excel_font(wfont_blue, 12, True, 0)


                    fun_excel_font(font1, 12, False, 0)
                    fun_excel_font(font2, 12, False, 10)


                    Dim style_1_c, style_1_cw, style_1_l, style_1_r, style_1_rw, style_detailT_c, style_detailT_r, style_detailT_blue As HSSFCellStyle


                    style_1_c = hssfworkbook.CreateCellStyle
                    style_1_l = hssfworkbook.CreateCellStyle
                    style_1_cw = hssfworkbook.CreateCellStyle
                    style_1_r = hssfworkbook.CreateCellStyle
                    style_1_rw = hssfworkbook.CreateCellStyle
                    Dim style_2_r As HSSFCellStyle = hssfworkbook.CreateCellStyle

                    style_detailT_c = hssfworkbook.CreateCellStyle
                    style_detailT_r = hssfworkbook.CreateCellStyle
                    style_detailT_blue = hssfworkbook.CreateCellStyle

                    p_hs = hssfworkbook.CreateDataFormat

                    style_1_c.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_1_c.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_1_c.SetFont(font1)

                    style_1_cw.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_1_cw.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_1_cw.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_1_cw.SetFont(font1)

                    style_1_l.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_1_l.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_1_l.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_1_l.SetFont(font1)

                    ' style_1_r is the unlocked text style used for most data columns. Format "@"
                    ' makes Excel keep typed input as text, so a barcode such as 00123 keeps its
                    ' leading zeros.
                    style_1_r.BorderBottom = NPOI.SS.UserModel.BorderStyle.DOTTED
                    style_1_r.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_1_r.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_1_r.SetFont(font1)
                    style_1_r.IsLocked = False

                    style_1_r.DataFormat = p_hs.GetFormat("@")

                    ' style_1_rw is the unlocked numeric style for prices and stock quantities,
                    ' using the number format string returned by FormatData().
                    style_1_rw.BorderBottom = NPOI.SS.UserModel.BorderStyle.DOTTED
                    style_1_rw.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_1_rw.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_1_rw.DataFormat = p_hs.GetFormat(FormatData())
                    style_1_rw.SetFont(font1)
                    style_1_rw.IsLocked = False

                    style_2_r.BorderBottom = NPOI.SS.UserModel.BorderStyle.DOTTED
                    style_2_r.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_2_r.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_2_r.DataFormat = p_hs.GetFormat(FormatData())
                    style_2_r.SetFont(font2)

                    ' style_detailT_c is locked and filled turquoise and is used only for column
                    ' 0. Product codes therefore cannot be changed while the sheet is protected,
                    ' which matches the instruction text written above that column.
                    style_detailT_c.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_detailT_c.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_detailT_c.DataFormat = p_hs.GetFormat("@")
                    style_detailT_c.SetFont(font1)
                    style_detailT_c.IsLocked = True

                    style_detailT_c.FillForegroundColor = HSSFColor.LightTurquoise.index
                    style_detailT_c.FillPattern = FillPattern.SolidForeground

                    ' The bordered, wrapping, red, unlocked style for the instruction row.
                    ' Wrapping is needed because several instructions span lines through vbCrLf.
                    style_detailT_r.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_detailT_r.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_detailT_r.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    style_detailT_r.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    style_detailT_r.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_detailT_r.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_detailT_r.DataFormat = p_hs.GetFormat("@")
                    style_detailT_r.SetFont(wfont_red)
                    style_detailT_r.IsLocked = False
                    style_detailT_r.WrapText = True

                    ' Same layout as the instruction style but with the blue font, for the column
                    ' header row.
                    style_detailT_blue.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_detailT_blue.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_detailT_blue.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    style_detailT_blue.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    style_detailT_blue.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_detailT_blue.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_detailT_blue.DataFormat = p_hs.GetFormat("@")
                    style_detailT_blue.SetFont(wfont_blue)
                    style_detailT_blue.IsLocked = False
                    style_detailT_blue.WrapText = True

                    ' Every cell from 0 to iCol is created first, so that GetCell by index below
                    ' returns a cell rather than Nothing.
                    Dim rowTemp1 As HSSFRow = sheet1.CreateRow(iRow)
                    rowTemp1 = sheet1.CreateRow(iRow)

                    For i = 0 To iCol
                        Dim CELL0 As HSSFCell = rowTemp1.CreateCell(i)
                    Next


                    Dim cell1 As HSSFCell = rowTemp1.GetCell(0)
                    cell1.CellStyle = style_detailT_r
                    ' WrapText here changes the shared style_detailT_r object, so it affects every
                    ' cell using that style; it is already True from the setup above.
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("不可新增修改"))


                    cell1 = rowTemp1.GetCell(1)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("輸入商品名稱"))


                    cell1 = rowTemp1.GetCell(2)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    ' Columns 2 to 4 tell the user to enter either a code or a name. The export
                    ' itself writes the looked-up names into these columns.
                    cell1.SetCellValue(fw("輸入分類代碼或分類名稱"))

                    cell1 = rowTemp1.GetCell(3)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("【輸入分類代碼或分類名稱】" & vbCrLf & "[選擇性輸入]"))

                    cell1 = rowTemp1.GetCell(4)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("【輸入分類代碼或分類名稱】" & vbCrLf & "[選擇性輸入]"))

                    cell1 = rowTemp1.GetCell(5)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("[請輸入數值]"))

                    cell1 = rowTemp1.GetCell(6)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("[請輸入數值]"))

                    cell1 = rowTemp1.GetCell(7)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("[請輸入數值]"))

                    cell1 = rowTemp1.GetCell(8)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("[請輸入數值]"))

                    cell1 = rowTemp1.GetCell(9)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    ' Column 9 lists the four codes Y/N/E/D. The export copies C48 into this
                    ' column unchanged, so exported values are whatever is stored there.
                    cell1.SetCellValue(fw("【請輸入代碼Y/N/E/D】" & vbCrLf &
                                          "Y -採購建議、提醒缺貨" & vbCrLf &
                                          "N -不建議、不提醒" & vbCrLf &
                                          "E -不建議、提醒缺貨" & vbCrLf &
                                          "D -售完失效停售"))

                    cell1 = rowTemp1.GetCell(10)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("【請輸入代碼Y/N】" & vbCrLf &
                                          "Y -是" & vbCrLf &
                                          "N -否"))

                    cell1 = rowTemp1.GetCell(11)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("【請輸入代碼Y/N】" & vbCrLf &
                                          "Y -失效商品" & vbCrLf &
                                          "N -有效商品"))

                    cell1 = rowTemp1.GetCell(12)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("【請輸入代碼Y/N】" & vbCrLf &
                                          "Y -手動輸入" & vbCrLf &
                                          "N -自動計算"))

                    cell1 = rowTemp1.GetCell(13)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("[請輸入數值]"))

                    cell1 = rowTemp1.GetCell(14)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("[請輸入數值]"))

                    cell1 = rowTemp1.GetCell(15)
                    cell1.CellStyle = style_detailT_r
                    cell1.CellStyle.WrapText = True
                    cell1.SetCellValue(fw("【請輸入內容】" & vbCrLf & "[選擇性輸入]"))

                    iRow += 1

                    ' Row 1 is the header row. Its 17 cells are created the same way so GetCell
                    ' can fill them by index.
                    Dim rowTempA As HSSFRow = sheet1.CreateRow(iRow)
                    For i = 0 To iCol
                        Dim CELL0 As HSSFCell = rowTempA.CreateCell(i)
                    Next

                    Dim cell As HSSFCell = rowTempA.GetCell(0)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("商品代碼"))


                    cell = rowTempA.GetCell(1)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("商品名稱"))

                    cell = rowTempA.GetCell(2)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("商品分類"))

                    cell = rowTempA.GetCell(3)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("商品單位"))

                    cell = rowTempA.GetCell(4)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("採購單位"))

                    cell = rowTempA.GetCell(5)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("條碼"))

                    cell = rowTempA.GetCell(6)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("售價"))

                    cell = rowTempA.GetCell(7)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("進貨價"))

                    cell = rowTempA.GetCell(8)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("員工價"))

                    cell = rowTempA.GetCell(9)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("採購建議"))

                    cell = rowTempA.GetCell(10)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("免稅商品"))

                    cell = rowTempA.GetCell(11)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("失效"))

                    cell = rowTempA.GetCell(12)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("補貨/安全存量計算"))

                    cell = rowTempA.GetCell(13)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("補貨點"))

                    cell = rowTempA.GetCell(14)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("安全存量"))

                    cell = rowTempA.GetCell(15)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("備註"))

                    ' Column 16 gets an empty header. Each data row gets an empty unlocked cell
                    ' there, while the instruction row leaves it unstyled.
                    cell = rowTempA.GetCell(16)
                    cell.CellStyle = style_detailT_blue
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue("")


                    iRow += 1


                    Dim C10 As String = ""

                    ' Every row of mydt is visited. Only rows whose CK trims to "1" (& "" turns
                    ' DBNull into "") produce a sheet row, so iRow advances only for exported rows
                    ' while the progress bar advances for every row.
                    For Each dr As DataRow In mydt.Rows

                        If Trim(dr("CK") & "") = "1" Then


                            Dim Row0 As HSSFRow = sheet1.CreateRow(iRow)

                            For i = 0 To iCol
                                Dim CEL As HSSFCell = Row0.CreateCell(i)
                            Next


                            '商品代碼
                            Dim pdata_0 As HSSFCell = Row0.GetCell(0)
                            ' The product code uses the locked style, so it is the one column
                            ' users cannot change.
                            pdata_0.CellStyle = style_detailT_c
                            pdata_0.SetCellValue(dr("A01") & "")

                            '商品名稱
                            Dim pdata_1 As HSSFCell = Row0.GetCell(1)
                            pdata_1.CellStyle = style_1_r
                            pdata_1.SetCellValue(dr("C01") & "")


                            '商品分類
                            Dim pdata_2 As HSSFCell = Row0.GetCell(2)
                            pdata_2.CellStyle = style_1_r

                            ' Appending & "" turns a DBNull category code into "" before the
                            ' comparison. When no A01 matches, FirstOrDefault returns Nothing and
                            ' C10 is overwritten with it. The previous product's name therefore
                            ' never carries over, even though C10 is shared by all three lookups.
                            Dim s01 = (From a In a01
                                       Where a("A01") = dr("C12") & ""
                                       Select a("C01")).FirstOrDefault
                            C10 = s01
                            pdata_2.SetCellValue(C10)
                            '商品單位
                            Dim pdata_3 As HSSFCell = Row0.GetCell(3)
                            pdata_3.CellStyle = style_1_r

                            ' The unit name is looked up by C07, and the purchase unit below by
                            ' C32, each in its own lookup table.
                            Dim s64 = (From a In a02
                                       Where a("A01") = dr("C07")
                                       Select a("C01")).FirstOrDefault()
                            ' An unmatched C07 again leaves C10 as Nothing for this cell.
                            C10 = s64
                            pdata_3.SetCellValue(C10)
                            '採購單位
                            Dim pdata_4 As HSSFCell = Row0.GetCell(4)
                            pdata_4.CellStyle = style_1_r

                            ' Unlike the category lookup, C07 and C32 are compared as raw field
                            ' values, without being appended to "" first.
                            Dim s65 = (From a In a03
                                       Where a("A01") = dr("C32")
                                       Select a("C01")).FirstOrDefault()
                            C10 = s65
                            pdata_4.SetCellValue(C10)

                            '條碼
                            Dim pdata_5 As HSSFCell = Row0.GetCell(5)
                            pdata_5.CellStyle = style_1_r
                            pdata_5.SetCellValue(dr("C30") & "")

                            '售價
                            Dim pdata_6 As HSSFCell = Row0.GetCell(6)
                            pdata_6.CellStyle = style_1_rw
                            pdata_6.SetCellValue(Convert.ToDouble(dr("C09") & ""))

                            '進貨價
                            Dim pdata_7 As HSSFCell = Row0.GetCell(7)
                            pdata_7.CellStyle = style_1_rw
                            pdata_7.SetCellValue(Convert.ToDouble(dr("C05") & ""))

                            '員工價
                            Dim pdata_8 As HSSFCell = Row0.GetCell(8)
                            pdata_8.CellStyle = style_1_rw
                            pdata_8.SetCellValue(Convert.ToDouble(dr("C06") & ""))

                            '採購建議
                            Dim pdata_9 As HSSFCell = Row0.GetCell(9)
                            pdata_9.CellStyle = style_1_r
                            pdata_9.SetCellValue(dr("C48") & "")

                            '免稅商品
                            Dim pdata_10 As HSSFCell = Row0.GetCell(10)
                            pdata_10.CellStyle = style_1_r
                            pdata_10.SetCellValue(dr("C59") & "")

                            '失效
                            Dim pdata_11 As HSSFCell = Row0.GetCell(11)
                            pdata_11.CellStyle = style_1_r
                            ' C27 is translated: exactly "1" after trimming gives "Y", and
                            ' anything else, including empty, gives "N". This matches the
                            ' instruction that Y means an invalid product. Columns 9, 10 and 12
                            ' are copied as stored, without translation.
                            If Trim(dr("C27") & "") = "1" Then
                                pdata_11.SetCellValue("Y")
                            Else
                                pdata_11.SetCellValue("N")
                            End If

                            '補貨/安全存量計算
                            Dim pdata_12 As HSSFCell = Row0.GetCell(12)
                            pdata_12.CellStyle = style_1_r
                            pdata_12.SetCellValue(dr("C56") & "")

                            '補貨點
                            Dim pdata_13 As HSSFCell = Row0.GetCell(13)
                            pdata_13.CellStyle = style_1_rw
                            pdata_13.SetCellValue(Convert.ToDouble(dr("C37") & ""))

                            '安全存量
                            Dim pdata_14 As HSSFCell = Row0.GetCell(14)
                            pdata_14.CellStyle = style_1_rw
                            pdata_14.SetCellValue(Convert.ToDouble(dr("C36") & ""))

                            '備註
                            Dim pdata_15 As HSSFCell = Row0.GetCell(15)
                            pdata_15.CellStyle = style_1_r
                            pdata_15.SetCellValue(dr("C38") & "")

                            Dim pdata_16 As HSSFCell = Row0.GetCell(16)
                            pdata_16.CellStyle = style_1_r
                            pdata_16.SetCellValue("")


                            iRow += 1

                        End If


                        ' DoEvents runs only when Value reaches a multiple of 10, so the form
                        ' repaints every tenth row. Because Value counts all rows, a table with 9
                        ' rows never reaches DoEvents.
                        ProgressBar1.Value += 1
                        If ProgressBar1.Value Mod 10 = 0 Then
                            System.Windows.Forms.Application.DoEvents()
                        End If


                    Next


                    ' Widths are in units of 1/256 of a character width, so 256 * 16 makes a
                    ' column 16 characters wide.
                    sheet1.SetColumnWidth(0, 256 * 16)
                    sheet1.SetColumnWidth(1, 256 * 33)
                    sheet1.SetColumnWidth(2, 256 * 33)
                    sheet1.SetColumnWidth(3, 256 * 33)
                    sheet1.SetColumnWidth(4, 256 * 33)
                    sheet1.SetColumnWidth(5, 256 * 16)
                    sheet1.SetColumnWidth(6, 256 * 16)
                    sheet1.SetColumnWidth(7, 256 * 16)
                    sheet1.SetColumnWidth(8, 256 * 16)
                    sheet1.SetColumnWidth(9, 256 * 30)
                    sheet1.SetColumnWidth(10, 256 * 25)
                    sheet1.SetColumnWidth(11, 256 * 25)
                    sheet1.SetColumnWidth(12, 256 * 25)
                    sheet1.SetColumnWidth(13, 256 * 16)
                    sheet1.SetColumnWidth(14, 256 * 16)
                    sheet1.SetColumnWidth(15, 256 * 33)
                    sheet1.SetColumnWidth(16, 256 * 15)
                    sheet1.PrintSetup.PaperSize = 9  'A4
                    sheet1.PrintSetup.Landscape = False '是否橫印
                    sheet1.VerticallyCenter = False ' Center the page
                    sheet1.HorizontallyCenter = True
                    ' FitWidth and FitHeight take effect only when FitToPage is True. With
                    ' FitToPage set to False, printing uses Scale 100 instead.
                    sheet1.PrintSetup.FitWidth = 1
                    sheet1.PrintSetup.FitHeight = 1
                    sheet1.FitToPage = False

                    sheet1.PrintSetup.Scale = 100

                    sheet1.DisplayGridlines = True
                    sheet1.IsPrintGridlines = True

                    ' The workbook is serialized to memory first, and the resulting byte array is
                    ' then written to disk.
                    hssfworkbook.Write(ms)
                    ms.Flush()

                    ms.Position = 0
                    Dim bytes() As Byte = ms.ToArray

                    ' The name is a timestamp down to milliseconds, so repeated exports get
                    ' distinct files. FileMode.Create overwrites a file with the same name, and
                    ' FileStream throws if the TEMP folder under Apppath does not exist.
                    Dim MyPath As String = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))

                    Dim fs As New FileStream(MyPath, FileMode.Create)
                    fs.Write(bytes, 0, bytes.Length)
                    fs.Flush()
                    fs.Close()

                    Dim MyErr1 As String = ""
                    ' pub_open_prnExcel receives X1 and the saved path. A False result puts its
                    ' error text into Err, and the error is raised. The inner Catch raises it
                    ' again so it reaches ShowMsg in the outer Catch.
                    If Not pub_open_prnExcel(X1, MyPath, MyErr1) Then
                        Err.Description = MyErr1
                        Err.Raise(1)
                    End If

                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' This runs whether the export succeeds or fails, releasing X1's COM reference
                    ' after every attempt.
                    Marshal.ReleaseComObject(X1)
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1) '若為false
            End If


        Catch ex As Exception
            ' ShowMsg receives the form, the exception and the Err object, and the outer Finally
            ' then hides the progress bar.
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ProgressBar1.Visible = False
            ND1.Dispose()
        End Try

    End Sub

End Class
