' Exports the rows already in mydt to an .xls sheet built with NPOI, saves it under Apppath's TEMP
' folder, and passes the file with X1 to pub_open_prnExcel. The handler copies mydt, creates every
' font and style, then writes four heading rows (store name, title, a date range from TxtC53L and
' TxtC53R, and 22 column captions) followed by one row per record. Errors thrown inside the outer
' Try end in its Catch and go to ShowMsg. The inner Finally makes X1 visible and releases it, and
' the outer Finally drops a temporary table on AdoConn1 and disposes the copy.
Imports System.IO
Imports EzTooL.Fun_Excel
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel

Partial Public Class frmQuotationToOD2
    Inherits Form

    ''' <summary>
    ''' The Handles clause binds this method to LinkLabel5's Click, and the method name plays no
    ''' part in that wiring. It reads mydt, TxtC53L, TxtC53R, PuStoreName and Apppath, all of which
    ''' are held outside this method.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles LinkLabel5.Click
        Dim titleName As String, nameStr As String
        ' mydtTmp starts as an empty table rather than Nothing. The Dispose in the outer Finally
        ' therefore has an object to act on even when mydt is empty and no copy is made.
        Dim mydtTmp As New DataTable, fName As String = ""
        Dim columnLen As Integer, barRowID As Integer
        Dim isok As Boolean
        Dim StartRowID As Integer
        ' The workbook is built entirely in memory and only serialized into ms near the end; the
        ' stream's bytes are then copied into a file.
        Dim wk As HSSFWorkbook, ms As MemoryStream
        Dim sheet1 As HSSFSheet
        Dim hssfrow As HSSFRow
        Dim format1 As HSSFDataFormat

        Try
            titleName = fw("《  蝦 皮 與 E Z 對 帳 單 》")
            ' IIf evaluates both branches before it chooses, so fw runs on the prompt text even
            ' when a store name exists. A name made only of spaces counts as missing because it is
            ' trimmed before the comparison.
            nameStr = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
            ' An empty mydt is reported by setting Err.Description and then calling Err.Raise(1)
            ' without a description, so Raise uses the text already in Err. The resulting
            ' exception goes straight to the outer Catch.
            If mydt.Rows.Count = 0 Then
                Err.Description = "無資料可匯出報表 !!"
                Err.Raise(1)
            Else
                ' DataTable.Copy duplicates both schema and rows, so the export reads a snapshot
                ' and mydt itself is not changed here.
                mydtTmp = mydt.Copy
            End If

            If mydtTmp.Rows.Count > 0 Then
                Try
                    '開新檔案
                    wk = New HSSFWorkbook
                    ms = New MemoryStream()
                    '新增 xx 份工作表
                    sheet1 = wk.CreateSheet
                    ' format1 is the workbook's format table. Each GetFormat call below turns the
                    ' string from FormatData() into the index stored on a style, and registers the
                    ' format in the workbook when it is new.
                    format1 = wk.CreateDataFormat
                    wk.CreateDataFormat()

                    ' The fonts differ only in the arguments passed to fun_excel_font from
                    ' EzTooL.Fun_Excel. font2 and font6 get identical arguments, as do font3,
                    ' font4 and font6_1, and the two red fonts are set apart from those only by
                    ' Color.
                    Dim font1 = wk.CreateFont
                    fun_excel_font(font1, 14, True, 0)
                    Dim font2 = wk.CreateFont()
                    fun_excel_font(font2, 12, True, 0)
                    Dim font3 = wk.CreateFont()
                    fun_excel_font(font3, 12, False, 0)
                    Dim font4 = wk.CreateFont
                    fun_excel_font(font4, 12, False, 0)
                    Dim font5 = wk.CreateFont
                    fun_excel_font(font5, 10, False, 0)
                    Dim font6 = wk.CreateFont()
                    fun_excel_font(font6, 12, True, 0)
                    font6.Color = HSSFColor.RED.index
                    Dim font6_1 = wk.CreateFont()
                    fun_excel_font(font6_1, 12, False, 0)
                    font6_1.Color = HSSFColor.RED.index
                    Dim font7 = wk.CreateFont()
                    fun_excel_font(font7, 10, True, 0)

                    '----title style-------------
                    Dim style1 As HSSFCellStyle = wk.CreateCellStyle()
                    ' style1 (centred, font1) is used for the merged store-name and title rows.
                    ' The other styles in this block follow the same pattern of alignment plus
                    ' font, and some add a FormatData() number format or borders.
                    style1.VerticalAlignment = VerticalAlignment.CENTER
                    style1.Alignment = HorizontalAlignment.CENTER
                    style1.SetFont(font1)

                    Dim style2 As HSSFCellStyle = wk.CreateCellStyle()
                    style2.VerticalAlignment = VerticalAlignment.CENTER
                    style2.Alignment = HorizontalAlignment.LEFT
                    style2.SetFont(font2)

                    Dim style2_1 As HSSFCellStyle = wk.CreateCellStyle()
                    style2_1.VerticalAlignment = VerticalAlignment.CENTER
                    style2_1.Alignment = HorizontalAlignment.LEFT
                    style2_1.DataFormat = format1.GetFormat(FormatData())
                    style2_1.SetFont(font2)

                    Dim style2_2 As HSSFCellStyle = wk.CreateCellStyle()
                    style2_2.VerticalAlignment = VerticalAlignment.CENTER
                    style2_2.Alignment = HorizontalAlignment.RIGHT
                    style2_2.SetFont(font2)

                    Dim style2_3 As HSSFCellStyle = wk.CreateCellStyle()
                    style2_3.VerticalAlignment = VerticalAlignment.CENTER
                    style2_3.Alignment = HorizontalAlignment.RIGHT
                    style2_3.DataFormat = format1.GetFormat(FormatData())
                    style2_3.SetFont(font2)

                    '2020-09-23 --------------
                    Dim style2_4 As HSSFCellStyle = wk.CreateCellStyle()
                    style2_4.VerticalAlignment = VerticalAlignment.CENTER
                    style2_4.Alignment = HorizontalAlignment.CENTER
                    style2_4.SetFont(font2)

                    Dim style2_5 As HSSFCellStyle = wk.CreateCellStyle()
                    style2_5.VerticalAlignment = VerticalAlignment.CENTER
                    style2_5.Alignment = HorizontalAlignment.RIGHT
                    style2_5.SetFont(font7)

                    Dim style2_6 As HSSFCellStyle = wk.CreateCellStyle()
                    style2_6.VerticalAlignment = VerticalAlignment.CENTER
                    style2_6.Alignment = HorizontalAlignment.CENTER
                    style2_6.SetFont(font2)

                    Dim style2_7 As HSSFCellStyle = wk.CreateCellStyle()
                    style2_7.VerticalAlignment = VerticalAlignment.CENTER
                    style2_7.Alignment = HorizontalAlignment.LEFT
                    style2_7.SetFont(font7)

                    '表頭 border top +bottom -------
                    Dim style3 As HSSFCellStyle = wk.CreateCellStyle()
                    ' style3 gives the caption cells a top and bottom border. style3 and style5
                    ' share border value 1 and font3 and differ only in alignment, which is why
                    ' captions 2 to 4 are left-aligned while the rest are centred.
                    style3.BorderTop = 1 '全線
                    style3.BorderBottom = 1 '全線
                    style3.VerticalAlignment = VerticalAlignment.CENTER
                    style3.Alignment = HorizontalAlignment.CENTER
                    style3.SetFont(font3)
                    '表頭 box -------
                    Dim style4 As HSSFCellStyle = wk.CreateCellStyle()
                    style4.BorderTop = 1 '全線
                    style4.BorderBottom = 1 '全線
                    style4.BorderLeft = 1 '全線
                    style4.BorderRight = 1 '全線
                    style4.VerticalAlignment = VerticalAlignment.CENTER
                    style4.Alignment = HorizontalAlignment.RIGHT
                    style4.SetFont(font1)
                    '表身 box -------
                    Dim style5 As HSSFCellStyle = wk.CreateCellStyle()
                    style5.BorderTop = 1 '全線
                    style5.BorderBottom = 1 '全線
                    style5.VerticalAlignment = VerticalAlignment.CENTER
                    style5.Alignment = HorizontalAlignment.LEFT
                    style5.SetFont(font3)
                    Dim style5_1 As HSSFCellStyle = wk.CreateCellStyle()
                    style5_1.VerticalAlignment = VerticalAlignment.CENTER
                    style5_1.Alignment = HorizontalAlignment.CENTER
                    style5_1.SetFont(font3)
                    Dim style5_2 As HSSFCellStyle = wk.CreateCellStyle()
                    style5_2.VerticalAlignment = VerticalAlignment.CENTER
                    style5_2.Alignment = HorizontalAlignment.LEFT
                    style5_2.SetFont(font3)

                    Dim style7 As HSSFCellStyle = wk.CreateCellStyle()
                    style7.BorderTop = 1 '全線
                    style7.BorderBottom = 1 '全線
                    style7.VerticalAlignment = VerticalAlignment.CENTER
                    style7.Alignment = HorizontalAlignment.LEFT
                    style7.SetFont(font5)

                    Dim style8 As HSSFCellStyle = wk.CreateCellStyle()
                    style8.BorderTop = 1 '全線
                    style8.BorderBottom = 1 '全線
                    style8.VerticalAlignment = VerticalAlignment.CENTER
                    style8.Alignment = HorizontalAlignment.LEFT
                    style8.SetFont(font7)

                    Dim style8_1 As HSSFCellStyle = wk.CreateCellStyle()
                    style8_1.BorderTop = 1 '全線
                    style8_1.BorderBottom = 1 '全線
                    style8_1.VerticalAlignment = VerticalAlignment.CENTER
                    style8_1.Alignment = HorizontalAlignment.CENTER
                    style8_1.SetFont(font7)

                    Dim style9 As HSSFCellStyle = wk.CreateCellStyle()
                    style9.BorderTop = 1 '全線
                    style9.BorderBottom = 1 '全線
                    style9.VerticalAlignment = VerticalAlignment.CENTER
                    style9.Alignment = HorizontalAlignment.CENTER
                    style9.SetFont(font5)

                    Dim style9_1 As HSSFCellStyle = wk.CreateCellStyle()
                    style9_1.BorderTop = 1 '全線
                    style9_1.VerticalAlignment = VerticalAlignment.CENTER
                    style9_1.Alignment = HorizontalAlignment.LEFT
                    style9_1.DataFormat = format1.GetFormat(FormatData())
                    style9_1.SetFont(font3)

                    Dim style9_2 As HSSFCellStyle = wk.CreateCellStyle()
                    style9_2.VerticalAlignment = VerticalAlignment.BOTTOM
                    style9_2.Alignment = HorizontalAlignment.LEFT
                    style9_2.SetFont(font3)

                    Dim style9_3 As HSSFCellStyle = wk.CreateCellStyle()
                    style9_3.VerticalAlignment = VerticalAlignment.CENTER
                    style9_3.Alignment = HorizontalAlignment.RIGHT
                    style9_3.DataFormat = format1.GetFormat(FormatData())
                    style9_3.SetFont(font7)

                    Dim style10 As HSSFCellStyle = wk.CreateCellStyle()
                    style10.BorderTop = 1 '全線
                    style10.VerticalAlignment = VerticalAlignment.CENTER
                    style10.Alignment = HorizontalAlignment.LEFT
                    style10.SetFont(font3)

                    Dim style11 As HSSFCellStyle = wk.CreateCellStyle()
                    ' style11, style12 and style13 are right-aligned, share bottom border value 7
                    ' and the FormatData() format, and differ only in font; style12 and style13
                    ' use the red fonts.
                    style11.BorderBottom = 7
                    style11.VerticalAlignment = VerticalAlignment.CENTER
                    style11.Alignment = HorizontalAlignment.RIGHT
                    style11.DataFormat = format1.GetFormat(FormatData())
                    style11.SetFont(font2)

                    Dim style12 As HSSFCellStyle = wk.CreateCellStyle()
                    style12.BorderBottom = 7
                    style12.VerticalAlignment = VerticalAlignment.CENTER
                    style12.Alignment = HorizontalAlignment.RIGHT
                    style12.DataFormat = format1.GetFormat(FormatData())
                    style12.SetFont(font6)

                    Dim style13 As HSSFCellStyle = wk.CreateCellStyle()
                    style13.BorderBottom = 7
                    style13.VerticalAlignment = VerticalAlignment.CENTER
                    style13.Alignment = HorizontalAlignment.RIGHT
                    style13.DataFormat = format1.GetFormat(FormatData())
                    style13.SetFont(font6_1)

                    Dim style14 As HSSFCellStyle = wk.CreateCellStyle()
                    style14.VerticalAlignment = VerticalAlignment.CENTER
                    style14.Alignment = HorizontalAlignment.RIGHT
                    style14.SetFont(font5)


                    Dim nBarStartRowID As Integer = 1
                    barRowID = 0
                    ' columnLen is the last zero-based column index, so 21 means 22 columns (0 to
                    ' 21). It bounds the merged heading rows and the width loop, so it must stay
                    ' in step with the number of captions and data cells.
                    columnLen = 21
                    isok = True
                    ' barRowID is the next sheet row to fill, and each step creates the row object
                    ' before cells are added to it. isok stays True until the heading block has
                    ' been written.
                    hssfrow = sheet1.CreateRow(barRowID)
                    ' The heading is written inside the loop on its first pass, so it appears only
                    ' when there is at least one record. With three records the sheet gets heading
                    ' rows 0–3, data rows 4–6, and an empty row 7 left by the final CreateRow.
                    For Each r As DataRow In mydtTmp.Rows
                        If isok Then
                            Dim cell As HSSFCell = hssfrow.CreateCell(0)
                            cell.CellStyle = style1 'cell style
                            cell.SetCellValue(nameStr)   'cell value
                            ' The call passes row barRowID with columns 0 and columnLen. With
                            ' columnLen = 21, the name therefore spans the same 22 columns as the
                            ' table below it.
                            setCellDataType(sheet1, barRowID, 0, barRowID, columnLen) '// 合併儲存格
                            barRowID += 1
                            hssfrow = sheet1.CreateRow(barRowID)
                            Dim cell2_0 As HSSFCell = hssfrow.CreateCell(0)
                            cell2_0.CellStyle = style1 'cell style
                            cell2_0.SetCellValue(titleName)  'cell value
                            setCellDataType(sheet1, barRowID, 0, barRowID, columnLen) '// 合併儲存格
                            barRowID += 1
                            hssfrow = sheet1.CreateRow(barRowID)
                            Dim cellR As HSSFCell = hssfrow.CreateCell(0)
                            cellR.CellStyle = style2 'cell style 
                            Dim strTmp As String
                            ' The range text is the trimmed contents of the two text boxes joined
                            ' by " ~ ". The text is used as typed with no date parsing, so an
                            ' empty box leaves one side of the range blank.
                            strTmp = fw("錢包入帳日期區間：") & TxtC53L.Text.Trim & " ~ " & TxtC53R.Text.Trim
                            cellR.SetCellValue(strTmp)   'cell value
                            ' Unlike the two rows above, this call passes 1 as the last column,
                            ' which limits the date-range line to the first two columns.
                            setCellDataType(sheet1, barRowID, 0, barRowID, 1) '// 合併儲存格
                            barRowID += 1
                            hssfrow = sheet1.CreateRow(barRowID)
                            ' In the caption row, the cell at index i holds the caption for data
                            ' column i. The data block below fills the same indexes in the same
                            ' order.
                            Dim cell1_0 As HSSFCell = hssfrow.CreateCell(0)
                            cell1_0.CellStyle = style3 'cell style
                            cell1_0.SetCellValue(fw("銷售日期"))
                            Dim cell1_1 As HSSFCell = hssfrow.CreateCell(1)
                            cell1_1.CellStyle = style3 'cell style
                            cell1_1.SetCellValue(fw("錢包入帳日期"))
                            Dim cell1_2 As HSSFCell = hssfrow.CreateCell(2)
                            cell1_2.CellStyle = style5 'cell style
                            cell1_2.SetCellValue(fw("蝦皮單號"))
                            Dim cell1_3 As HSSFCell = hssfrow.CreateCell(3)
                            cell1_3.CellStyle = style5 'cell style
                            cell1_3.SetCellValue(fw("EZ訂單單號"))
                            Dim cell1_4 As HSSFCell = hssfrow.CreateCell(4)
                            cell1_4.CellStyle = style5 'cell style
                            cell1_4.SetCellValue(fw("EZ銷售單號"))
                            Dim cell1_5 As HSSFCell = hssfrow.CreateCell(5)
                            cell1_5.CellStyle = style3 'cell style
                            cell1_5.SetCellValue(fw("EZ單據金額"))
                            Dim cell1_6 As HSSFCell = hssfrow.CreateCell(6)
                            cell1_6.CellStyle = style3 'cell style
                            cell1_6.SetCellValue(fw("錢包入帳金額"))
                            Dim cell1_7 As HSSFCell = hssfrow.CreateCell(7)
                            cell1_7.CellStyle = style3 'cell style
                            cell1_7.SetCellValue(fw("銷售與錢包差異"))
                            Dim cell1_8 As HSSFCell = hssfrow.CreateCell(8)
                            cell1_8.CellStyle = style3 'cell style
                            cell1_8.SetCellValue(fw("未收款金額"))
                            Dim cell1_9 As HSSFCell = hssfrow.CreateCell(9)
                            cell1_9.CellStyle = style3 'cell style
                            cell1_9.SetCellValue(fw("商品原價"))
                            Dim cell1_10 As HSSFCell = hssfrow.CreateCell(10)
                            cell1_10.CellStyle = style3 'cell style
                            cell1_10.SetCellValue(fw("賣場商品促銷折扣"))
                            Dim cell1_11 As HSSFCell = hssfrow.CreateCell(11)
                            cell1_11.CellStyle = style3 'cell style
                            cell1_11.SetCellValue(fw("買家退款金額"))
                            Dim cell1_12 As HSSFCell = hssfrow.CreateCell(12)
                            cell1_12.CellStyle = style3 'cell style
                            cell1_12.SetCellValue(fw("蝦皮補貼金額"))
                            Dim cell1_13 As HSSFCell = hssfrow.CreateCell(13)
                            cell1_13.CellStyle = style3 'cell style
                            cell1_13.SetCellValue(fw("賣場優惠券"))
                            Dim cell1_14 As HSSFCell = hssfrow.CreateCell(14)
                            cell1_14.CellStyle = style3 'cell style
                            cell1_14.SetCellValue(fw("賣家蝦幣回饋券"))
                            Dim cell1_15 As HSSFCell = hssfrow.CreateCell(15)
                            cell1_15.CellStyle = style3 'cell style
                            cell1_15.SetCellValue(fw("買家支付運費"))
                            Dim cell1_16 As HSSFCell = hssfrow.CreateCell(16)
                            cell1_16.CellStyle = style3 'cell style
                            cell1_16.SetCellValue(fw("蝦皮補助運費"))
                            Dim cell1_17 As HSSFCell = hssfrow.CreateCell(17)
                            cell1_17.CellStyle = style3 'cell style
                            cell1_17.SetCellValue(fw("蝦皮代付運費"))
                            Dim cell1_18 As HSSFCell = hssfrow.CreateCell(18)
                            cell1_18.CellStyle = style3 'cell style
                            cell1_18.SetCellValue(fw("退貨運費"))
                            Dim cell1_19 As HSSFCell = hssfrow.CreateCell(19)
                            cell1_19.CellStyle = style3 'cell style
                            cell1_19.SetCellValue(fw("成交手續費"))
                            Dim cell1_20 As HSSFCell = hssfrow.CreateCell(20)
                            cell1_20.CellStyle = style3 'cell style
                            cell1_20.SetCellValue(fw("活動服務費"))
                            Dim cell1_21 As HSSFCell = hssfrow.CreateCell(21)
                            cell1_21.CellStyle = style3 'cell style
                            cell1_21.SetCellValue(fw("金流服務費"))

                            ' The row index advances before isok is cleared, so hssfrow already
                            ' points at row 4 when the first record's cells are placed in this
                            ' same pass.
                            barRowID += 1
                            hssfrow = sheet1.CreateRow(barRowID)
                            nBarStartRowID += 1
                            StartRowID = 5
                            isok = False
                        End If
                        ' Data cells are matched to captions only by index, and each value is read
                        ' from the row by column name. A name that is missing from the table makes
                        ' the DataRow indexer throw, which ends the export in the outer Catch.
                        Dim cell1 As HSSFCell = hssfrow.CreateCell(0)
                        cell1.CellStyle = style5_1 'cell style
                        ' Dates and document numbers are written as text: the & operator turns the
                        ' field value into a string, so these cells hold strings rather than Excel
                        ' dates or numbers.
                        cell1.SetCellValue(r("銷售日期") & "")   'cell value

                        Dim cell2 As HSSFCell = hssfrow.CreateCell(1)
                        cell2.CellStyle = style5_1 'cell style
                        cell2.SetCellValue(r("錢包入帳日期") & "")   'cell value

                        Dim cell3 As HSSFCell = hssfrow.CreateCell(2)
                        cell3.CellStyle = style5_2 'cell style
                        cell3.SetCellValue(r("蝦皮單號") & "")   'cell value

                        Dim cell4 As HSSFCell = hssfrow.CreateCell(3)
                        cell4.CellStyle = style5_2 'cell style
                        cell4.SetCellValue(r("EZ訂單單號") & "")   'cell value

                        Dim cell5 As HSSFCell = hssfrow.CreateCell(4)
                        cell5.CellStyle = style5_2 'cell style
                        cell5.SetCellValue(r("EZ銷售單號") & "")   'cell value

                        Dim cell6 As HSSFCell = hssfrow.CreateCell(5)
                        cell6.CellStyle = style5_1 'cell style
                        ' Amount fields are turned into strings and then passed through
                        ' FormatRound. Which SetCellValue overload is picked depends on
                        ' FormatRound's return type, and that decides whether Excel stores text or
                        ' a number.
                        cell6.SetCellValue(FormatRound(r("EZ單據金額") & "", False, False))   'cell value

                        Dim cell7 As HSSFCell = hssfrow.CreateCell(6)
                        cell7.CellStyle = style5_1 'cell style
                        cell7.SetCellValue(FormatRound(r("錢包入帳金額") & "", False, False))   'cell value

                        Dim cell8 As HSSFCell = hssfrow.CreateCell(7)
                        cell8.CellStyle = style5_1 'cell style
                        cell8.SetCellValue(FormatRound(r("蝦皮費用") & "", False, False))   'cell value

                        Dim cell9 As HSSFCell = hssfrow.CreateCell(8)
                        cell9.CellStyle = style5_1 'cell style
                        cell9.SetCellValue(FormatRound(r("未收款金額") & "", False, False))   'cell value

                        Dim cell10 As HSSFCell = hssfrow.CreateCell(9)
                        cell10.CellStyle = style5_1 'cell style
                        cell10.SetCellValue(FormatRound(r("商品原價") & "", False, False))   'cell value

                        Dim cell11 As HSSFCell = hssfrow.CreateCell(10)
                        cell11.CellStyle = style5_1 'cell style
                        cell11.SetCellValue(FormatRound(r("賣場商品促銷折扣") & "", False, False))   'cell value

                        Dim cell12 As HSSFCell = hssfrow.CreateCell(11)
                        cell12.CellStyle = style5_1 'cell style
                        cell12.SetCellValue(FormatRound(r("買家退款金額") & "", False, False))   'cell value

                        Dim cell13 As HSSFCell = hssfrow.CreateCell(12)
                        cell13.CellStyle = style5_1 'cell style
                        cell13.SetCellValue(FormatRound(r("蝦皮補貼金額") & "", False, False))   'cell value

                        Dim cell14 As HSSFCell = hssfrow.CreateCell(13)
                        cell14.CellStyle = style5_1 'cell style
                        cell14.SetCellValue(FormatRound(r("賣場優惠券") & "", False, False))   'cell value

                        Dim cell15 As HSSFCell = hssfrow.CreateCell(14)
                        cell15.CellStyle = style5_1 'cell style
                        cell15.SetCellValue(FormatRound(r("賣家蝦幣回饋券") & "", False, False))   'cell value

                        Dim cell16 As HSSFCell = hssfrow.CreateCell(15)
                        cell16.CellStyle = style5_1 'cell style
                        cell16.SetCellValue(FormatRound(r("買家支付運費") & "", False, False))   'cell value

                        Dim cell17 As HSSFCell = hssfrow.CreateCell(16)
                        cell17.CellStyle = style5_1 'cell style
                        cell17.SetCellValue(FormatRound(r("蝦皮補助運費") & "", False, False))   'cell value

                        Dim cell18 As HSSFCell = hssfrow.CreateCell(17)
                        cell18.CellStyle = style5_1 'cell style
                        cell18.SetCellValue(FormatRound(r("蝦皮代付運費") & "", False, False))   'cell value

                        Dim cell19 As HSSFCell = hssfrow.CreateCell(18)
                        cell19.CellStyle = style5_1 'cell style
                        cell19.SetCellValue(FormatRound(r("退貨運費") & "", False, False))   'cell value

                        Dim cell20 As HSSFCell = hssfrow.CreateCell(19)
                        cell20.CellStyle = style5_1 'cell style
                        cell20.SetCellValue(FormatRound(r("成交手續費") & "", False, False))   'cell value

                        Dim cell21 As HSSFCell = hssfrow.CreateCell(20)
                        cell21.CellStyle = style5_1 'cell style
                        cell21.SetCellValue(FormatRound(r("活動服務費") & "", False, False))   'cell value

                        Dim cell22 As HSSFCell = hssfrow.CreateCell(21)
                        cell22.CellStyle = style5_1 'cell style
                        cell22.SetCellValue(FormatRound(r("金流服務費") & "", False, False))   'cell value


                        ' StartRowID and barRowID both advance by one per record. The row created
                        ' here receives the next record, and after the last record it stays empty.
                        StartRowID += 1
                        barRowID += 1
                        hssfrow = sheet1.CreateRow(barRowID)
                    Next

                    ' PaperSize is given a raw code. The sheet prints in landscape and is centred
                    ' horizontally but not vertically.
                    sheet1.PrintSetup.PaperSize = 9
                    sheet1.PrintSetup.Landscape = True
                    sheet1.VerticallyCenter = False
                    sheet1.HorizontallyCenter = True
                    ' In NPOI, FitWidth and FitHeight only take effect when FitToPage is True.
                    ' With FitToPage set to False on the next lines, printing follows Scale at 100
                    ' percent.
                    sheet1.PrintSetup.FitWidth = 1
                    sheet1.PrintSetup.FitHeight = 1
                    sheet1.FitToPage = False
                    sheet1.PrintSetup.Scale = 100
                    sheet1.DisplayGridlines = True
                    ' Gridlines stay visible on screen but are left off the printout.
                    sheet1.IsPrintGridlines = False '不要顯示格線
                    ' NPOI measures margins in inches, so each edge gets 0.3 inch.
                    sheet1.SetMargin(MarginType.TopMargin, 0.3)
                    sheet1.SetMargin(MarginType.LeftMargin, 0.3)
                    sheet1.SetMargin(MarginType.RightMargin, 0.3)
                    sheet1.SetMargin(MarginType.BottomMargin, 0.3)
                    '設定欄寬
                    sheet1.SetColumnWidth(0, 256 * 14)
                    ' Widths are in units of 1/256 of a character width, so 256 * 14 = 3584 units
                    ' is about fourteen characters. Column 2 gets the widest setting, 256 * 21.
                    sheet1.SetColumnWidth(1, 256 * 14)
                    sheet1.SetColumnWidth(2, 256 * 21)
                    sheet1.SetColumnWidth(3, 256 * 17)
                    sheet1.SetColumnWidth(4, 256 * 17)
                    sheet1.SetColumnWidth(5, 256 * 15)
                    sheet1.SetColumnWidth(6, 256 * 17)

                    sheet1.SetColumnWidth(7, 256 * 20)

                    sheet1.SetColumnWidth(8, 256 * 14)
                    ' The loop starts at 8, so the width of 14 just given to column 8 is replaced
                    ' by 0. Columns 8 through 21 end up with zero width and are hidden in Excel,
                    ' although their cells still hold data.
                    For ww = 8 To columnLen
                        sheet1.SetColumnWidth(ww, 0)
                    Next


                    ' Write serializes the whole workbook into ms, and ToArray then returns all of
                    ' the stream's bytes for the file write.
                    wk.Write(ms)
                    ms.Flush()
                    ms.Position = 0
                    Dim buffer() As Byte = ms.ToArray()
                    ' The file is named after the current time down to milliseconds (17 digits)
                    ' under Apppath's TEMP folder. FileMode.Create overwrites a file of the same
                    ' name but does not create folders, so TEMP must already exist or FileStream
                    ' throws.
                    fName = Apppath & String.Format("\TEMP\{0}.xls", Format(Now(), "yyyyMMddHHmmssfff"))
                    Dim fs As New FileStream(fName, FileMode.Create)
                    fs.Write(buffer, 0, buffer.Length)
                    fs.Flush()
                    fs.Close()

                    Dim strErr As String = ""
                    ' pub_open_prnExcel receives X1 and the saved path. When it returns False, the
                    ' text left in strErr becomes the message of the error raised next.
                    If pub_open_prnExcel(X1, fName, strErr) = False Then
                        Err.Description = strErr
                        Err.Raise(1)
                    End If
                Catch ex As Exception
                    ' Inside a VB Catch, Err already holds the caught exception's message.
                    ' Reassigning it and raising again passes that message to the outer Catch as a
                    ' new error.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' This Finally runs whether the file was saved and opened or an error
                    ' occurred, so every path through the inner Try ends with X1 made visible and
                    ' released.
                    X1.Visible = True
                    ' ReleaseComObject decrements the reference count of the runtime wrapper
                    ' around X1, so this line requires X1 to be a COM object.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1) ' 釋出Excel會話
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' Errors from the outer Try arrive here, including those raised again by the inner
            ' Catch. Each one is handed to ShowMsg along with the form and the Err object.
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' The drop runs on every exit, even when mydt was empty and nothing was exported. The
            ' table name is the result of Ft_TableTemp applied to "prnCusomerNoDaySale".
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCusomerNoDaySale"), 0, False, "")
            mydtTmp.Dispose()
            ' Forces a full garbage collection once the workbook, the stream and the copied table
            ' are no longer in use.
            GC.Collect() ' 強制執行 Garbage Collection
        End Try
    End Sub

End Class
