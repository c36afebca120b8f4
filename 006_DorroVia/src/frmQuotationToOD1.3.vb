' Builds an .xls reconciliation sheet from the rows of the form's mydt table, saves it to a
' timestamped file under the application's TEMP folder, and passes that path to pub_open_prnExcel
' together with X1. The whole job runs inside one click handler. It checks that mydt has rows and
' snapshots it, then creates fonts and cell styles on an NPOI workbook. It writes three title
' rows, one header row and one row per record, applies print settings and column widths, and
' serialises the workbook through a MemoryStream to disk. Failures at any stage are turned into
' Err.Raise calls that reach a single outer handler, and the outer Finally issues a DROP TABLE for
' the table named by Ft_TableTemp("prnCusomerNoDaySale") after every run.
Imports System.Drawing.Printing
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.Util
Imports System.IO
Imports EZTDLL.ClsDATA


Partial Public Class frmQuotationToOD1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on LinkLabel5's Click event, whatever the method name says. It reads form state (mydt,
    ''' PuStoreName, the TxtC53L and TxtC53R text, X1, AdoConn1) and returns nothing; its result is
    ''' the written file and the call to pub_open_prnExcel.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles LinkLabel5.Click
        Dim MySql As String
        Dim pp1 As String

        ' i is the zero-based sheet row currently being written; it advances once per title or
        ' header row and once per record, so data rows start at index 4.
        Dim i As Integer, j As Integer, k As String = ""
        Dim x As Boolean, err1 As String
        Dim hssfworkbook As NPOI.HSSF.UserModel.HSSFWorkbook

        Dim ms As MemoryStream
        Dim hssfsheet As HSSFSheet


        Dim HssfFmt As HSSFDataFormat
        Dim useXFmt As HSSFDataFormat

        Dim font13B As NPOI.SS.UserModel.IFont
        Dim font11B As NPOI.SS.UserModel.IFont
        Dim font11N As NPOI.SS.UserModel.IFont
        Dim font10B As NPOI.SS.UserModel.IFont
        Dim font9B As NPOI.SS.UserModel.IFont
        Dim font9BI127_0_0 As NPOI.SS.UserModel.IFont '紅色
        Dim font9NI127_0_0 As NPOI.SS.UserModel.IFont '紅色
        Dim font8B As NPOI.SS.UserModel.IFont

        Dim style0 As HSSFCellStyle
        Dim style1 As HSSFCellStyle
        Dim style2 As HSSFCellStyle

        Dim style2b As HSSFCellStyle
        Dim style2c As HSSFCellStyle

        Dim style1b As HSSFCellStyle
        Dim style1c As HSSFCellStyle
        Dim style1d As HSSFCellStyle
        Dim style1e As HSSFCellStyle

        Dim style3 As HSSFCellStyle
        Dim style4 As HSSFCellStyle
        Dim style5 As HSSFCellStyle
        Dim style6 As HSSFCellStyle
        Dim style6_9BI127_0_0 As HSSFCellStyle
        Dim style6_9BI127_0_0_B As HSSFCellStyle
        Dim style6_9NI127_0_0_B As HSSFCellStyle

        Dim style7 As HSSFCellStyle
        Dim style8 As HSSFCellStyle
        Dim style9 As HSSFCellStyle
        Dim style10 As HSSFCellStyle

        Dim style11 As HSSFCellStyle
        Dim style12 As HSSFCellStyle
        Dim style13 As HSSFCellStyle

        Dim style14 As HSSFCellStyle
        Dim style15 As HSSFCellStyle
        Dim style16 As HSSFCellStyle

        Dim sheet1 As HSSFRow
        Dim data As Byte()


        Dim useX As NPOI.HSSF.UserModel.HSSFFont
        Dim rowZ As DataRow

        Dim iStart As Integer
        Dim iCol As Integer
        Dim iGG As Integer

        ' mydt1 starts as an empty DataTable so the outer Finally can dispose it even when mydt is
        ' empty and the copy never happens.
        Dim mydt1 As New DataTable
        Dim sTitle As String


        Try

            ' sTitle fills row 1 and pp1 fills row 0 of the sheet.
            sTitle = Fun_frmAuto.fw("《  蝦 皮 與 E Z 對 帳 單 》")
            ' A blank or whitespace-only PuStoreName is replaced by a prompt text; IIf evaluates
            ' both arguments, so the fw call for the fallback runs even when a store name is
            ' present.
            pp1 = IIf(PuStoreName.Trim = "", Fun_frmAuto.fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            ' An empty mydt is reported as an error instead of producing a sheet with titles only;
            ' Err.Raise throws here, so control goes straight to the outer Catch and then to the
            ' Finally that drops the temp table.
            If mydt.Rows.Count = 0 Then
                Err.Description = "無資料可匯出報表 !!"
                Err.Raise(1, Nothing, Nothing, Nothing, Nothing)
            Else
                ' DataTable.Copy clones schema and rows, so the loop reads a snapshot, and
                ' disposing mydt1 at the end leaves mydt itself intact.
                mydt1 = mydt.Copy
            End If

            If mydt1.Rows.Count > 0 Then
                Try
                    ' Fonts and styles belong to the workbook that creates them, so every one
                    ' below is created on this same hssfworkbook before it is attached to a cell.
                    hssfworkbook = New NPOI.HSSF.UserModel.HSSFWorkbook

                    ms = New MemoryStream
                    hssfsheet = hssfworkbook.CreateSheet
                    ' HssfFmt supplies the Fun_Days.FormatData number format to the styles that
                    ' set DataFormat; a number format only changes how numeric cell values are
                    ' displayed, not text values.
                    HssfFmt = hssfworkbook.CreateDataFormat()
                    useXFmt = hssfworkbook.CreateDataFormat()

                    ' Each font is assigned to the HSSFFont-typed useX, passed to fun_excel_font
                    ' and assigned back, so the helper receives the concrete HSSF font type. The
                    ' arguments do not follow the variable names: font13B gets 14, font11B,
                    ' font11N, font10B and both red fonts get 12, and font10B and font9B get False
                    ' although their names end in B.
                    font13B = hssfworkbook.CreateFont() : useX = font13B : fun_excel_font(useX, 14, True, 0) : font13B = useX
                    font11B = hssfworkbook.CreateFont() : useX = font11B : fun_excel_font(useX, 12, True, 0) : font11B = useX
                    font11N = hssfworkbook.CreateFont() : useX = font11N : fun_excel_font(useX, 12, False, 0) : font11N = useX
                    font10B = hssfworkbook.CreateFont() : useX = font10B : fun_excel_font(useX, 12, False, 0) : font10B = useX
                    font9B = hssfworkbook.CreateFont() : useX = font9B : fun_excel_font(useX, 10, False, 0) : font9B = useX
                    ' Color is set after fun_excel_font has run, so the red index is the last
                    ' value written to these two fonts in this method.
                    font9BI127_0_0 = hssfworkbook.CreateFont() : useX = font9BI127_0_0 : fun_excel_font(useX, 12, True, 0) : font9BI127_0_0 = useX : font9BI127_0_0.Color = HSSFColor.RED.index
                    font9NI127_0_0 = hssfworkbook.CreateFont() : useX = font9NI127_0_0 : fun_excel_font(useX, 12, False, 0) : font9NI127_0_0 = useX : font9NI127_0_0.Color = HSSFColor.RED.index

                    font8B = hssfworkbook.CreateFont() : useX = font8B : fun_excel_font(useX, 10, True, 0) : font8B = useX

                    ' Of the styles below, the written cells use style0 (store name and title),
                    ' style1 (date range line), style3 and style5 (header row), and style6 and
                    ' style7 (data rows).
                    style0 = hssfworkbook.CreateCellStyle() : style0.VerticalAlignment = VerticalAlignment.Center : style0.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center : style0.SetFont(font13B)
                    style1 = hssfworkbook.CreateCellStyle() : style1.VerticalAlignment = VerticalAlignment.Center : style1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left : style1.SetFont(font11B)
                    style2 = hssfworkbook.CreateCellStyle() : style2.VerticalAlignment = VerticalAlignment.Center : style2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left : style2.DataFormat = HssfFmt.GetFormat(Fun_Days.FormatData) : style2.SetFont(font11B)
                    style2b = hssfworkbook.CreateCellStyle() : style2b.VerticalAlignment = VerticalAlignment.Center : style2b.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT : style2b.SetFont(font11B)
                    style2c = hssfworkbook.CreateCellStyle() : style2c.VerticalAlignment = VerticalAlignment.Center : style2c.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT : style2c.DataFormat = HssfFmt.GetFormat(Fun_Days.FormatData) : style2c.SetFont(font11B)

                    style1b = hssfworkbook.CreateCellStyle() : style1b.VerticalAlignment = VerticalAlignment.Center : style1b.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER : style1b.SetFont(font11B)
                    style1c = hssfworkbook.CreateCellStyle() : style1c.VerticalAlignment = VerticalAlignment.Center : style1c.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right : style1c.SetFont(font8B)
                    style1d = hssfworkbook.CreateCellStyle() : style1d.VerticalAlignment = VerticalAlignment.Center : style1d.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center : style1d.SetFont(font11B)
                    style1e = hssfworkbook.CreateCellStyle() : style1e.VerticalAlignment = VerticalAlignment.Center : style1e.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left : style1e.SetFont(font8B)


                    ' style3 centres and style5 left-aligns the header text. Both have thin top
                    ' and bottom borders only, so the header row prints as one ruled band with no
                    ' vertical lines.
                    style3 = hssfworkbook.CreateCellStyle() : style3.BorderTop = BorderStyle.Thin : style3.BorderBottom = BorderStyle.Thin : style3.VerticalAlignment = VerticalAlignment.Center : style3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center : style3.SetFont(font11N)
                    style4 = hssfworkbook.CreateCellStyle() : style4.BorderTop = BorderStyle.Thin : style4.BorderBottom = BorderStyle.Thin : style4.BorderLeft = BorderStyle.Thin : style4.BorderRight = BorderStyle.Thin : style4.VerticalAlignment = VerticalAlignment.Center : style4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right : style4.SetFont(font13B)
                    style5 = hssfworkbook.CreateCellStyle() : style5.BorderTop = BorderStyle.Thin : style5.BorderBottom = BorderStyle.Thin : style5.VerticalAlignment = VerticalAlignment.Center : style5.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT : style5.SetFont(font11N)
                    style6 = hssfworkbook.CreateCellStyle() : style6.VerticalAlignment = VerticalAlignment.Center : style6.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center : style6.SetFont(font11N)
                    style7 = hssfworkbook.CreateCellStyle() : style7.VerticalAlignment = VerticalAlignment.Center : style7.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left : style7.SetFont(font11N)

                    style8 = hssfworkbook.CreateCellStyle()
                    style8.BorderTop = BorderStyle.Thin
                    style8.BorderBottom = BorderStyle.Thin
                    style8.VerticalAlignment = VerticalAlignment.Center
                    style8.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style8.SetFont(font9B)

                    style9 = hssfworkbook.CreateCellStyle()
                    style9.BorderTop = BorderStyle.Thin
                    style9.BorderBottom = BorderStyle.Thin
                    style9.VerticalAlignment = VerticalAlignment.Center
                    style9.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style9.SetFont(font8B)

                    style10 = hssfworkbook.CreateCellStyle()
                    style10.BorderTop = BorderStyle.Thin
                    style10.BorderBottom = BorderStyle.Thin
                    style10.VerticalAlignment = VerticalAlignment.Center
                    style10.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style10.SetFont(font8B)

                    style11 = hssfworkbook.CreateCellStyle()
                    style11.BorderTop = BorderStyle.Thin
                    style11.BorderBottom = BorderStyle.Thin
                    style11.VerticalAlignment = VerticalAlignment.Center
                    style11.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style11.SetFont(font9B)

                    style12 = hssfworkbook.CreateCellStyle()
                    style12.BorderTop = BorderStyle.Thin
                    style12.VerticalAlignment = VerticalAlignment.Center
                    style12.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style12.DataFormat = HssfFmt.GetFormat(Fun_Days.FormatData)
                    style12.SetFont(font11N)

                    style13 = hssfworkbook.CreateCellStyle()
                    style13.VerticalAlignment = VerticalAlignment.Bottom
                    style13.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style13.SetFont(font11N)

                    style14 = hssfworkbook.CreateCellStyle()
                    style14.VerticalAlignment = VerticalAlignment.Center
                    style14.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style14.DataFormat = HssfFmt.GetFormat(Fun_Days.FormatData)
                    style14.SetFont(font8B)

                    style15 = hssfworkbook.CreateCellStyle()
                    style15.BorderTop = BorderStyle.Thin
                    style15.VerticalAlignment = VerticalAlignment.Center
                    style15.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style15.SetFont(font11N)

                    style16 = hssfworkbook.CreateCellStyle()
                    style16.BorderBottom = BorderStyle.Hair
                    style16.VerticalAlignment = VerticalAlignment.Center
                    style16.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style16.DataFormat = HssfFmt.GetFormat(Fun_Days.FormatData)
                    style16.SetFont(font11B)

                    ' The _B styles combine a hairline bottom border, right alignment, the
                    ' FormatData number format and one of the red fonts; style6_9BI127_0_0 uses
                    ' the non-red font9B despite its name.
                    style6_9BI127_0_0_B = hssfworkbook.CreateCellStyle() : style6_9BI127_0_0_B.BorderBottom = BorderStyle.Hair : style6_9BI127_0_0_B.VerticalAlignment = VerticalAlignment.Center : style6_9BI127_0_0_B.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right : style6_9BI127_0_0_B.DataFormat = HssfFmt.GetFormat(Fun_Days.FormatData) : style6_9BI127_0_0_B.SetFont(font9BI127_0_0)
                    style6_9NI127_0_0_B = hssfworkbook.CreateCellStyle() : style6_9NI127_0_0_B.BorderBottom = BorderStyle.Hair : style6_9NI127_0_0_B.VerticalAlignment = VerticalAlignment.Center : style6_9NI127_0_0_B.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right : style6_9NI127_0_0_B.DataFormat = HssfFmt.GetFormat(Fun_Days.FormatData) : style6_9NI127_0_0_B.SetFont(font9NI127_0_0)
                    style6_9BI127_0_0 = hssfworkbook.CreateCellStyle() : style6_9BI127_0_0.VerticalAlignment = VerticalAlignment.Center : style6_9BI127_0_0.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right : style6_9BI127_0_0.SetFont(font9B)

                    j = 1 '筆數
                    i = 0
                    ' iGG = 20 is the last column index of the 21 columns (0 to 20) written below.
                    ' The same value bounds the title span passed to setCellDataType and the
                    ' zero-width column loop after the records.
                    iGG = 20

                    ' x flags the first pass of the loop, so the titles and headers are written
                    ' once, just before the first record, and only when at least one record
                    ' exists.
                    x = True
                    ' Row 0 is created before the loop; from then on the next row is always
                    ' created in advance, so sheet1 points at the row the next write will fill.
                    sheet1 = hssfsheet.CreateRow(i)
                    ' Records are visited in mydt1's current row order; nothing here sorts or
                    ' filters them, so the sheet order equals the table order.
                    For Each rowZ In mydt1.Rows
                        If x Then
                            Dim cell As HSSFCell = sheet1.CreateCell(0)
                            cell.CellStyle = style0
                            cell.SetCellValue(pp1)
                            ' setCellDataType receives row i as both its first and last row, and 0
                            ' and iGG as column bounds, spanning the full 21-column width for the
                            ' store name and the title; the date range line passes 1 as its last
                            ' column.
                            setCellDataType(hssfsheet, i, 0, i, iGG)

                            i += 1
                            sheet1 = hssfsheet.CreateRow(i)
                            Dim cell1 As HSSFCell = sheet1.CreateCell(0)
                            cell1.CellStyle = style0
                            cell1.SetCellValue(sTitle)
                            setCellDataType(hssfsheet, i, 0, i, iGG)

                            i += 1
                            sheet1 = hssfsheet.CreateRow(i)
                            Dim cell3_0 As HSSFCell = sheet1.CreateCell(0)
                            cell3_0.CellStyle = style1
                            ' The range is the trimmed text of TxtC53L and TxtC53R as typed, not
                            ' parsed, so the sheet shows exactly what the user entered.
                            cell3_0.SetCellValue(Fun_frmAuto.fw("錢包入帳日期區間：") & TxtC53L.Text.Trim & " ~ " & TxtC53R.Text.Trim)
                            setCellDataType(hssfsheet, i, 0, i, 1)
                            i += 1
                            sheet1 = hssfsheet.CreateRow(i)
                            Dim cell3 As HSSFCell = sheet1.CreateCell(0)
                            ' The header row is row 3. Columns 1 to 3 hold order and document
                            ' numbers and use left-aligned style5 to line up with the left-aligned
                            ' style7 data below; the date and amount headers use centred style3.
                            cell3.CellStyle = style3

                            cell3.SetCellValue(Fun_frmAuto.fw("錢包入帳日期"))
                            Dim cellxx As HSSFCell = sheet1.CreateCell(1)
                            cellxx.CellStyle = style5
                            cellxx.SetCellValue(Fun_frmAuto.fw("蝦皮單號"))

                            Dim cell4 As HSSFCell = sheet1.CreateCell(2)
                            cell4.CellStyle = style5
                            cell4.SetCellValue(Fun_frmAuto.fw("EZ訂單單號"))

                            Dim cell41 As HSSFCell = sheet1.CreateCell(3)
                            cell41.CellStyle = style5
                            cell41.SetCellValue(Fun_frmAuto.fw("EZ銷售單號"))

                            Dim cell5px As HSSFCell = sheet1.CreateCell(4)
                            cell5px.CellStyle = style3
                            cell5px.SetCellValue(Fun_frmAuto.fw("EZ單據金額"))

                            Dim cell5p As HSSFCell = sheet1.CreateCell(5)
                            cell5p.CellStyle = style3
                            cell5p.SetCellValue(Fun_frmAuto.fw("錢包入帳金額"))

                            ' Column 6 is headed 銷售與錢包差異, but the data loop fills it from the 蝦皮費用
                            ' field. Header text and source field are written independently, so
                            ' renaming one does not change the other.
                            Dim cell6 As HSSFCell = sheet1.CreateCell(6)
                            cell6.CellStyle = style3
                            cell6.SetCellValue(Fun_frmAuto.fw("銷售與錢包差異"))

                            Dim cell7 As HSSFCell = sheet1.CreateCell(7)
                            cell7.CellStyle = style3
                            cell7.SetCellValue(Fun_frmAuto.fw("未收款金額"))

                            Dim cell8 As HSSFCell = sheet1.CreateCell(8)
                            cell8.CellStyle = style3
                            cell8.SetCellValue(Fun_frmAuto.fw("商品原價"))

                            Dim cell9 As HSSFCell = sheet1.CreateCell(9)
                            cell9.CellStyle = style3
                            cell9.SetCellValue(Fun_frmAuto.fw("賣場商品促銷折扣"))

                            Dim cell10 As HSSFCell = sheet1.CreateCell(10)
                            cell10.CellStyle = style3
                            cell10.SetCellValue(Fun_frmAuto.fw("買家退款金額"))

                            Dim cell11 As HSSFCell = sheet1.CreateCell(11)
                            cell11.CellStyle = style3
                            cell11.SetCellValue(Fun_frmAuto.fw("蝦皮補貼金額"))

                            Dim cell12 As HSSFCell = sheet1.CreateCell(12)
                            cell12.CellStyle = style3
                            cell12.SetCellValue(Fun_frmAuto.fw("賣場優惠券"))

                            Dim cell13 As HSSFCell = sheet1.CreateCell(13)
                            cell13.CellStyle = style3
                            cell13.SetCellValue(Fun_frmAuto.fw("賣家蝦幣回饋券"))


                            Dim cell14 As HSSFCell = sheet1.CreateCell(14)
                            cell14.CellStyle = style3
                            cell14.SetCellValue(Fun_frmAuto.fw("買家支付運費"))

                            Dim cell15 As HSSFCell = sheet1.CreateCell(15)
                            cell15.CellStyle = style3
                            cell15.SetCellValue(Fun_frmAuto.fw("蝦皮補助運費"))

                            Dim cell16 As HSSFCell = sheet1.CreateCell(16)
                            cell16.CellStyle = style3
                            cell16.SetCellValue(Fun_frmAuto.fw("蝦皮代付運費"))
                            Dim cell17 As HSSFCell = sheet1.CreateCell(17)
                            cell17.CellStyle = style3
                            cell17.SetCellValue(Fun_frmAuto.fw("退貨運費"))

                            Dim cell18 As HSSFCell = sheet1.CreateCell(18)
                            cell18.CellStyle = style3
                            cell18.SetCellValue(Fun_frmAuto.fw("成交手續費"))
                            Dim cell19 As HSSFCell = sheet1.CreateCell(19)
                            cell19.CellStyle = style3
                            cell19.SetCellValue(Fun_frmAuto.fw("活動服務費"))
                            Dim cell20 As HSSFCell = sheet1.CreateCell(20)
                            cell20.CellStyle = style3
                            cell20.SetCellValue(Fun_frmAuto.fw("金流服務費"))

                            ' After the header i becomes 4 and row 4 is created, so the first
                            ' record lands directly under the headers; x turns False so this block
                            ' never repeats.
                            i += 1
                            sheet1 = hssfsheet.CreateRow(i)
                            j += 1
                            iStart = 5
                            x = False

                        End If

                        ' Each record writes 21 cells whose indexes match the header cells one to
                        ' one. Adding a column means adding a header cell and a data cell at the
                        ' same index, and checking iGG, which bounds the title span and the
                        ' zero-width loop.
                        Dim cell4_1 As HSSFCell = sheet1.CreateCell(0)
                        cell4_1.CellStyle = style6
                        ' Appending "" turns a DBNull field into an empty string instead of
                        ' throwing. It also makes these first four columns text cells, so the date
                        ' column is not stored or sorted as a date.
                        cell4_1.SetCellValue(rowZ("錢包入帳日期") & "")

                        Dim cell4_2 As HSSFCell = sheet1.CreateCell(1)
                        cell4_2.CellStyle = style7
                        cell4_2.SetCellValue(rowZ("蝦皮單號") & "")

                        Dim cell4_3 As HSSFCell = sheet1.CreateCell(2)
                        cell4_3.CellStyle = style7
                        cell4_3.SetCellValue(rowZ("EZ訂單單號") & "")

                        Dim cell4_4 As HSSFCell = sheet1.CreateCell(3)
                        cell4_4.CellStyle = style7
                        cell4_4.SetCellValue(rowZ("EZ銷售單號") & "")

                        Dim cell4_5 As HSSFCell = sheet1.CreateCell(4)
                        cell4_5.CellStyle = style6
                        ' Each amount goes through Fun_Days.FormatRound with the field's text
                        ' (empty for DBNull) and False, False, and the cell receives whatever that
                        ' helper returns; style6 sets no number format, so the display comes from
                        ' that value alone.
                        cell4_5.SetCellValue(Fun_Days.FormatRound(rowZ("EZ單據金額") & "", False, False))

                        Dim cell4_6 As HSSFCell = sheet1.CreateCell(5)
                        cell4_6.CellStyle = style6
                        cell4_6.SetCellValue(Fun_Days.FormatRound(rowZ("錢包入帳金額") & "", False, False))

                        Dim cell4_7 As HSSFCell = sheet1.CreateCell(6)
                        cell4_7.CellStyle = style6
                        cell4_7.SetCellValue(Fun_Days.FormatRound(rowZ("蝦皮費用") & "", False, False))

                        Dim cell4_8 As HSSFCell = sheet1.CreateCell(7)
                        cell4_8.CellStyle = style6
                        cell4_8.SetCellValue(Fun_Days.FormatRound(rowZ("未收款金額") & "", False, False))

                        Dim cell4_9 As HSSFCell = sheet1.CreateCell(8)
                        cell4_9.CellStyle = style6
                        cell4_9.SetCellValue(Fun_Days.FormatRound(rowZ("商品原價") & "", False, False))

                        Dim cell4_10 As HSSFCell = sheet1.CreateCell(9)
                        cell4_10.CellStyle = style6
                        cell4_10.SetCellValue(Fun_Days.FormatRound(rowZ("賣場商品促銷折扣") & "", False, False))

                        Dim cell4_11 As HSSFCell = sheet1.CreateCell(10)
                        cell4_11.CellStyle = style6
                        cell4_11.SetCellValue(Fun_Days.FormatRound(rowZ("買家退款金額") & "", False, False))

                        Dim cell4_12 As HSSFCell = sheet1.CreateCell(11)
                        cell4_12.CellStyle = style6
                        cell4_12.SetCellValue(Fun_Days.FormatRound(rowZ("蝦皮補貼金額") & "", False, False))

                        Dim cell4_13 As HSSFCell = sheet1.CreateCell(12)
                        cell4_13.CellStyle = style6
                        cell4_13.SetCellValue(Fun_Days.FormatRound(rowZ("賣場優惠券") & "", False, False))

                        Dim cell4_14 As HSSFCell = sheet1.CreateCell(13)
                        cell4_14.CellStyle = style6
                        cell4_14.SetCellValue(Fun_Days.FormatRound(rowZ("賣家蝦幣回饋券") & "", False, False))

                        Dim cell4_15 As HSSFCell = sheet1.CreateCell(14)
                        cell4_15.CellStyle = style6
                        cell4_15.SetCellValue(Fun_Days.FormatRound(rowZ("買家支付運費") & "", False, False))

                        Dim cell4_16 As HSSFCell = sheet1.CreateCell(15)
                        cell4_16.CellStyle = style6
                        cell4_16.SetCellValue(Fun_Days.FormatRound(rowZ("蝦皮補助運費") & "", False, False))

                        Dim cell4_17 As HSSFCell = sheet1.CreateCell(16)
                        cell4_17.CellStyle = style6
                        cell4_17.SetCellValue(Fun_Days.FormatRound(rowZ("蝦皮代付運費") & "", False, False))


                        Dim cell4_19 As HSSFCell = sheet1.CreateCell(17)
                        cell4_19.CellStyle = style6
                        cell4_19.SetCellValue(Fun_Days.FormatRound(rowZ("退貨運費") & "", False, False))
                        Dim cell4_20 As HSSFCell = sheet1.CreateCell(18)
                        cell4_20.CellStyle = style6
                        cell4_20.SetCellValue(Fun_Days.FormatRound(rowZ("成交手續費") & "", False, False))

                        Dim cell4_21 As HSSFCell = sheet1.CreateCell(19)
                        cell4_21.CellStyle = style6
                        cell4_21.SetCellValue(Fun_Days.FormatRound(rowZ("活動服務費") & "", False, False))
                        Dim cell4_22 As HSSFCell = sheet1.CreateCell(20)
                        cell4_22.CellStyle = style6
                        cell4_22.SetCellValue(Fun_Days.FormatRound(rowZ("金流服務費") & "", False, False))

                        iStart += 1

                        ' The next row is created after every record, so the sheet ends with one
                        ' empty row; with three records, data fills rows 4, 5 and 6 and row 7
                        ' exists with no cells.
                        i += 1
                        sheet1 = hssfsheet.CreateRow(i)

                    Next

                    ' The printed page is A4 landscape, centred horizontally but not vertically.
                    hssfsheet.PrintSetup.PaperSize = Printing.PaperKind.A4
                    hssfsheet.PrintSetup.Landscape = True

                    ' 上下左右留空白的 setup ( inch )
                    hssfsheet.VerticallyCenter = False
                    hssfsheet.HorizontallyCenter = True
                    ' FitWidth and FitHeight of 1 only take effect when FitToPage is True. Because
                    ' FitToPage is False, printing uses the 100 percent Scale instead of shrinking
                    ' the sheet to one page.
                    hssfsheet.PrintSetup.FitWidth = 1 ' 設定寬度為一頁
                    hssfsheet.PrintSetup.FitHeight = 1 ' 設定高度為一頁
                    hssfsheet.FitToPage = False
                    hssfsheet.PrintSetup.Scale = 100
                    ' Gridlines appear on screen but not on paper, so only the borders set by
                    ' styles are printed.
                    hssfsheet.DisplayGridlines = True
                    hssfsheet.IsPrintGridlines = False
                    ' Margins are in inches: 0.3 on all four sides.
                    hssfsheet.SetMargin(MarginType.TopMargin, 0.3)
                    hssfsheet.SetMargin(MarginType.LeftMargin, 0.3)
                    hssfsheet.SetMargin(MarginType.RightMargin, 0.3)
                    hssfsheet.SetMargin(MarginType.BottomMargin, 0.3)

                    ' Widths are in 1/256 of a character, so 256 * (10 + 4) = 3584 units makes
                    ' column 0 fourteen characters wide. Column 7 is never set and keeps the
                    ' sheet's default width.
                    hssfsheet.SetColumnWidth(0, 256 * (10 + 4))
                    hssfsheet.SetColumnWidth(1, 256 * (18 + 3))
                    hssfsheet.SetColumnWidth(2, 256 * (14 + 3))
                    hssfsheet.SetColumnWidth(3, 256 * (14 + 3))
                    hssfsheet.SetColumnWidth(4, 256 * 15)
                    hssfsheet.SetColumnWidth(5, 256 * (14 + 3))
                    hssfsheet.SetColumnWidth(6, 256 * (17 + 3))
                    hssfsheet.SetColumnWidth(6, 256 * 14)

                    ' Columns 8 through iGG (20) get width 0, so their headers and values stay in
                    ' the file but are hidden on screen and in print; only columns 0 to 7 show.
                    For iCol = 8 To iGG
                        hssfsheet.SetColumnWidth(iCol, 0)
                    Next

                    ' Write serialises the whole workbook into ms. ToArray returns the full buffer
                    ' whatever Position is, so resetting Position only matters to code that would
                    ' read the stream.
                    hssfworkbook.Write(ms)
                    ms.Flush()
                    ms.Position = 0

                    data = ms.ToArray()

                    ' The name is the current time to the millisecond (yyyyMMddHHmmssfff, 17
                    ' digits) under Apppath\TEMP, so successive exports get distinct names unless
                    ' two fall in the same millisecond. The TEMP folder must already exist, or the
                    ' FileStream constructor throws.
                    k = Fun_Days.Apppath + String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))

                    ' FileMode.Create replaces any existing file of the same name instead of
                    ' failing.
                    Dim fs As New FileStream(k, FileMode.Create)

                    '將byte陣列寫入檔案
                    fs.Write(data, 0, data.Length)
                    fs.Flush()
                    fs.Close()
                    err1 = ""
                    ' pub_open_prnExcel receives X1, the saved path and err1. When it returns
                    ' False, the text in err1 after the call becomes the raised error, which the
                    ' inner Catch passes on to the outer handler.
                    If Not pub_open_prnExcel(X1, k, err1) Then
                        Err.Description = err1
                        Err.Raise(1, Nothing, Nothing, Nothing, Nothing)
                    End If
                Catch ex1 As Exception
                    ' Inside a Catch block VB loads Err from the caught exception, so
                    ' Err.Description holds that exception's message here. Raising again forwards
                    ' it to the outer Catch for display.
                    Err.Description = Err.Description
                    Err.Raise(1, Nothing, Nothing, Nothing, Nothing)
                Finally
                    ' The inner Finally runs whenever the export was attempted, even after a
                    ' failed write. It sets X1.Visible to True and then passes X1 to
                    ' Marshal.ReleaseComObject, in that order.
                    X1.Visible = True
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1, Nothing, Nothing, Nothing, Nothing)
            End If

        Catch ex As Exception
            ' Every error above ends here, whether it came from Err.Raise, NPOI or file I/O. It is
            ' shown through ShowMsg with the form, the exception and Err.
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' This DROP TABLE is issued through Exec_Sql on AdoConn1 after every run: after
            ' success, after an empty mydt and after any error.
            MySql = "Drop table " + Ft_TableTemp("prnCusomerNoDaySale")
            Exec_Sql(AdoConn1, MySql, 0, False, "")
            ' Disposes the snapshot and forces a full garbage collection. mydt is unaffected
            ' because mydt1 is either its copy or the initial empty table.
            mydt1.Dispose()
            GC.Collect()

        End Try
    End Sub

End Class
