' Builds a printable Excel (.xls) purchase-order sheet with NPOI. subPrint3 reads order headers
' from TBB022Q, either one order number or a date range. For each header it reads the item lines
' from TBB023Q and writes a page header, the item rows, the totals and a sign-off block, one order
' after another on a single sheet. intDetailBegin is the next sheet row. intLine counts printed
' lines against nMaxLine, which decides when to pad with blank rows, set a row break and repeat
' the header. The workbook goes to a timestamped temp file that is opened when bolShow is true, or
' otherwise to a fixed file.
Imports NPOI.HSSF.UserModel
Partial Public Class frmPurchasePrnEn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' bolShow controls two things: whether the progress bar is shown, and whether the output goes
    ''' to a new timestamped file that the Finally block opens, or to the shared Purchase_Temp.xls
    ''' file without opening it.
    ''' </summary>
    Private Sub subPrint3(ByVal bolShow As Boolean)
        Dim j, i, m As Integer
        Dim strSql, strColName, strTitle As String
        Dim dt As New DataTable
        ' Only slots 4 (running quantity) and 7 (running amount) are used, and both are reset
        ' after each order so every order gets its own totals.
        Dim dTotal(7) As Double
        Dim strFile As String = ""
        Dim strSFile As String = ""
        Try
            ' The action buttons stay hidden while the sheet is built, so they cannot be clicked
            ' again mid-run, and the Finally block shows them again.
            Button1.Visible = False
            Button2.Visible = False
            btnSendMail.Visible = False

            ' The bar's Value is reset even when it stays hidden, because the loops below still
            ' increment it.
            If bolShow Then ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            cPrnNum = Fun_Days.FormatData

            strColName = fw("《 採 購 ( 國 外 ) 明 細 表 》")
            ' The heading puts the store name, or a prompt to set it when the name is blank, in
            ' brackets, then a line break, then the report title; styDate wraps text so both parts
            ' show on two lines of the title cell.
            strTitle = "【" & IIf(Fun_Days.PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), Fun_Days.PuStoreName.Trim) & "】" & vbCrLf & strColName


            ' Each header row is joined to TBA007 through C08 for EmpName and to TBA006 through
            ' C02 for Sname; the left joins keep the order even when either lookup has no match.
            strSql = " select a.*,b.C02 as EmpName,c.c01 as Sname from ((TBB022Q a " &
                                                 " left join TBA007 b on a.C08=b.A01) " &
                                                 " left join TBA006 c on a.C02=c.A01) "
            
            ' Selection "1" limits the report to the single order number typed in TxtNo; any other
            ' value reports every order whose C01 falls between the two date boxes.
            If ComboprnType.SelectedValue = "1" Then
                strSql = strSql & " where a.A01={0}"
                strSql = String.Format(strSql, Fun_Days.SqlInsert(Me.TxtNo.Text, False))

            Else
                strSql = strSql & " where a.c01 between {0} and {1}"
                strSql = String.Format(strSql, Fun_Days.SqlInsert(Me.txtD1.Text, False), Fun_Days.SqlInsert(Me.txtD2.Text, False))
            End If

            strSql = String.Format(strSql, Fun_Days.SqlInsert(Me.TxtNo.Text, False))

            ' The shared AdoConn1 command and adapter are reused here for the header query and
            ' later for each order's detail query, so they must not be changed between these
            ' calls.
            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)

            ' With no matching headers nothing is built; the Else branch raises an error that the
            ' outer Catch reports.
            If dt.Rows.Count > 0 Then
                ' In date-range mode the bar measures orders, one step per order plus one spare,
                ' while single-order mode resets it per order to measure item rows instead.
                If ComboprnType.SelectedValue = "2" Then
                    ProgressBar1.Maximum = dt.Rows.Count + 1
                    ProgressBar1.Value = 0
                End If

                Try
                    ' intPage holds a target row index during padding, intDetailBegin is the sheet
                    ' row being written, intLine counts lines used on the current page, and
                    ' bolGoNewPage forces the header block before the next item row.
                    Dim intPage As Integer = 0
                    Dim intDetailBegin As Integer = 0
                    Dim intLine As Integer = 1
                    Dim bolGoNewPage As Boolean
                    ' Everything is built in memory in one HSSF (.xls) workbook and one sheet;
                    ' orders are separated only by row breaks, not by separate sheets.
                    Dim Hssfworkbook As New HSSFWorkbook
                    Dim ms As New System.IO.MemoryStream()
                    Dim Sheet1 As HSSFSheet = Hssfworkbook.CreateSheet()

                    ' Number formats from this data-format object are used by style2, style10RRNum
                    ' and style10RRBorderB, so these styles must be created after it exists.
                    Dim dataFormatCustom As HSSFDataFormat = Hssfworkbook.CreateDataFormat()
                    Hssfworkbook.CreateDataFormat()

                    Dim fontTitle As NPOI.SS.UserModel.IFont = Hssfworkbook.CreateFont
                    Fun_Excel.fun_excel_font(fontTitle, 16, True, 0)

                    Dim font10bold As NPOI.SS.UserModel.IFont = Hssfworkbook.CreateFont
                    Fun_Excel.fun_excel_font(font10bold, 12, True, 0)

                    Dim font10 As NPOI.SS.UserModel.IFont = Hssfworkbook.CreateFont
                    Fun_Excel.fun_excel_font(font10, 12, False, 0)

                    Dim font_barcod As NPOI.SS.UserModel.IFont = Hssfworkbook.CreateFont
                    Fun_Excel.fun_excel_fontBarcod(font_barcod, 10, False, 0)

                    Dim styTitle As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    styTitle.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styTitle.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    styTitle.SetFont(fontTitle)

                    Dim styDate As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    styDate.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styDate.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    styDate.SetFont(fontTitle)
                    styDate.WrapText = True

                    ' style10RL, style10RR and style10C share the same bold 12-point font and
                    ' differ only in horizontal alignment; they are used for the header lines and
                    ' the totals labels.
                    Dim style10RL As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    style10RL.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style10RL.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style10RL.SetFont(font10bold)

                    Dim style2 As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    style2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style2.DataFormat = dataFormatCustom.GetFormat(Fun_Days.FormatData)
                    style2.SetFont(font10bold)

                    Dim style10RR As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    style10RR.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style10RR.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style10RR.SetFont(font10bold)

                    Dim style10RRNum As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    style10RRNum.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style10RRNum.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style10RRNum.DataFormat = dataFormatCustom.GetFormat(Fun_Days.FormatData)
                    style10RRNum.SetFont(font10bold)

                    Dim style10C As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    style10C.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style10C.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style10C.SetFont(font10bold)

                    ' The bordered styles use the 16-point title font, while style10LRBorder, used
                    ' for the column captions, has only top and bottom borders and the bold
                    ' 12-point font.
                    Dim style10CBorder As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    style10CBorder.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    style10CBorder.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    style10CBorder.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    style10CBorder.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    style10CBorder.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style10CBorder.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style10CBorder.SetFont(fontTitle)

                    Dim style10RRBorder As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    style10RRBorder.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    style10RRBorder.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    style10RRBorder.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    style10RRBorder.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    style10RRBorder.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style10RRBorder.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style10RRBorder.SetFont(fontTitle)

                    Dim style10LRBorder As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    style10LRBorder.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    style10LRBorder.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    style10LRBorder.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style10LRBorder.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style10LRBorder.SetFont(font10bold)

                    Dim style10CBorderB As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    style10CBorderB.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    style10CBorderB.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    style10CBorderB.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    style10CBorderB.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    style10CBorderB.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style10CBorderB.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style10CBorderB.SetFont(font10)

                    ' Item rows get only a hairline bottom border, which gives a light rule
                    ' between lines; style10LRBorderC also wraps text so a remark can sit on its
                    ' own line under the item name.
                    Dim style10LRBorderB As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    style10LRBorderB.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style10LRBorderB.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style10LRBorderB.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    style10LRBorderB.SetFont(font10)

                    Dim style10LRBorderC As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    style10LRBorderC.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style10LRBorderC.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style10LRBorderC.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    style10LRBorderC.WrapText = True
                    style10LRBorderC.SetFont(font10)

                    Dim style10RRBorderB As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    style10RRBorderB.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style10RRBorderB.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style10RRBorderB.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    ' Quantity, price and amount cells take their number format from FormatData_9Q
                    ' applied to PuC748, which is the same setting passed to FRd_9Q when the
                    ' values are written.
                    style10RRBorderB.DataFormat = dataFormatCustom.GetFormat(Fun_Days.FormatData_9Q(Fun_Days.PuC748))
                    style10RRBorderB.SetFont(font10)


                    ' Right-aligned cell in the barcode font, used for the order number wrapped in
                    ' asterisks on the header's second row.
                    Dim styleBarcod As HSSFCellStyle = Hssfworkbook.CreateCellStyle
                    styleBarcod.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styleBarcod.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    styleBarcod.SetFont(font_barcod)


                    ' Row 0 is created before the loop; the first page header writes its title
                    ' into this row, and each later header reuses whatever row rowItem points to
                    ' when a page begins.
                    Dim rowItem As HSSFRow = Sheet1.CreateRow(intDetailBegin)
                    Dim strS As String
                    Dim cell As HSSFCell
                    ' Column 6 is the last column; titles, header lines and the sign-off are
                    ' merged out to this index.
                    Dim intMaxCol As Integer = 6
                    Dim strSTR_ZSZ As String

                    bolGoNewPage = True

                    ' Each header row produces one or more pages. The totals, the line counter and
                    ' the new-page flag are reset at the bottom of this loop so the next order
                    ' starts on a fresh header.
                    For i = 0 To dt.Rows.Count - 1
                        ' C26 from the header is printed in front of the total and the deposit
                        ' amounts at the foot of this order.
                        strSFile = Fun_App10.Trim(dt.Rows(i)("C26"))
                        Dim dt2 As New DataTable
                        Try

                            ' The price column comes from the line's C04 for type "1" or the item
                            ' master's C09 for type "2". Any other type selects an empty string,
                            ' which leaves the price and amount cells blank and keeps amounts out
                            ' of the total.
                            If ComboAmtType.SelectedValue.ToString = "1" Then
                                strSql = " select a.A03,a.C01,b.C01 as C01name, a.C02,a.C03 as Qty,a.C04 as amt"
                            ElseIf ComboAmtType.SelectedValue.ToString = "2" Then
                                strSql = " select a.A03,a.C01,b.C01 as C01name, a.C02,a.C03 as Qty,b.C09 as amt"
                            Else
                                strSql = " select a.A03,a.C01,b.C01 as C01name, a.C02,a.C03 as Qty,'' as amt"
                            End If

                            ' The unit name comes from TBA105 through the item's C07; the null
                            ' check yields an empty string when no unit is linked. Column C07 of
                            ' the line becomes ps1, the remark text.
                            strSql = strSql & "," & Ft_IIF_Isnull("c.C01", "''") & " as 單位,a.C07 as ps1"

                            strSql = strSql & " from ((TBB023Q a left join TBA011 b on a.C01=b.A01)"
                            strSql = strSql & " left join TBA105 c on b.C07=c.A01)"
                            strSql = strSql & " where a.A01={0} "

                            ' Sort choices are line sequence, item code, b.C30 or item name, each
                            ' followed by the Orderby suffix; any other value adds no ORDER BY
                            ' clause.
                            Select Case ComboOrder.SelectedValue
                                Case "1"
                                    strSql = strSql & " order by a.A03 " & Orderby
                                Case "2"
                                    strSql = strSql & " order by b.A01 " & Orderby
                                Case "3"
                                    strSql = strSql & " order by b.C30 " & Orderby
                                Case "4"
                                    strSql = strSql & " order by b.C01 " & Orderby
                            End Select

                            ' The {0} placeholder is filled with the current header's A01, so dt2
                            ' holds only that order's lines.
                            strSql = String.Format(strSql, Fun_Days.SqlInsert(dt.Rows(i)("A01"), False))

                            AdoConn1.objCmd.CommandText = strSql
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(dt2)

                            ' In single-order mode the bar is sized to the item count plus one and
                            ' advanced once per item row.
                            If ComboprnType.SelectedValue = "1" Then
                                ProgressBar1.Maximum = dt2.Rows.Count + 1
                                ProgressBar1.Value = 0
                            End If

                            ' C25 is kept as text; if it converts to a number above zero, a
                            ' deposit line is printed under the totals.
                            strSTR_ZSZ = dt.Rows(i)("C25") & ""

                            ' lstPageIndex records the purchaser row of each page header for this
                            ' order, so page numbers of the form "n/total" can be written into
                            ' those rows after the last item, when the total is known.
                            Dim lstPageIndex As New List(Of Integer)

                            For j = 0 To dt2.Rows.Count - 1
                                ' The header block is written before the first item and again
                                ' after every page break. It uses six rows: title, vendor/print
                                ' date, order number/barcode, purchaser/page, remark and column
                                ' captions.
                                If bolGoNewPage Then
                                    ' A page allows 33 counted lines. nManLine (4) is reserved for
                                    ' the totals and sign-off when deciding whether the last item
                                    ' still fits.
                                    nMaxLine = 33 : nManLine = 4
                                    Dim bolIMG_PIC_LK As Boolean = False
                                    ' The logo is optional: when the image file exists, it is
                                    ' anchored in column 0 of the title row and the row is made
                                    ' taller, which is why the header then counts as one extra
                                    ' line.
                                    If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) = True Then
                                        bolIMG_PIC_LK = True
                                        Dim bytes() As Byte = System.IO.File.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)
                                        Dim pictureInd As Integer = Hssfworkbook.AddPicture(bytes, NPOI.SS.UserModel.PictureType.JPEG)
                                        Dim patriarch As HSSFPatriarch = Sheet1.CreateDrawingPatriarch
                                        ' The anchor spans column 0 to column 1 on the same row,
                                        ' with offsets inside the cells, so the picture sits left
                                        ' of the title text that starts in column 1.
                                        Dim anchor As New HSSFClientAnchor(20, 10, 350, 245, 0, intDetailBegin, 1, intDetailBegin)
                                        Dim picture As HSSFPicture = patriarch.CreatePicture(anchor, pictureInd)
                                        rowItem.HeightInPoints = 72
                                    Else
                                        rowItem.HeightInPoints = 48
                                    End If

                                    cell = rowItem.CreateCell(1)
                                    cell.CellStyle = styDate
                                    cell.SetCellValue(strTitle)

                                    ' The title cell in column 1 is spread across to intMaxCol so
                                    ' the two-line heading is centred over the table.
                                    Fun_Excel.setCellDataType(Sheet1, intDetailBegin, 1, intDetailBegin, intMaxCol) 'excel合併cell

                                    intDetailBegin += 1
                                    rowItem = Sheet1.CreateRow(intDetailBegin)
                                    rowItem.HeightInPoints = 24
                                    ' The vendor text joins the vendor code C02 with the looked-up
                                    ' name Sname. The print date shares the row on the right half,
                                    ' columns 4 to 6.
                                    strS = fw("廠商：") & dt.Rows(i)("C02").ToString.Trim & dt.Rows(i)("Sname").ToString.Trim
                                    cell = rowItem.CreateCell(0)
                                    cell.CellStyle = style10RL
                                    cell.SetCellValue(strS)

                                    Fun_Excel.setCellDataType(Sheet1, intDetailBegin, 0, intDetailBegin, 3) 'excel合併cell

                                    strS = fw("列印日期：") & Cdays()
                                    cell = rowItem.CreateCell(4)
                                    cell.CellStyle = style10RR
                                    cell.SetCellValue(strS)
                                    Fun_Excel.setCellDataType(Sheet1, intDetailBegin, 4, intDetailBegin, intMaxCol) 'excel合併cell

                                    intDetailBegin += 1

                                    rowItem = Sheet1.CreateRow(intDetailBegin)
                                    rowItem.HeightInPoints = 24
                                    ' The order number A01 and the purchase date C01 go on the
                                    ' left half, and the same A01 goes between asterisks in the
                                    ' barcode cell on the right half.
                                    strS = fw("單號：") + dt.Rows(i)("A01") & "  " & fw("採購日期：") + dt.Rows(i)("C01")
                                    cell = rowItem.CreateCell(0)
                                    cell.CellStyle = style10RL
                                    cell.SetCellValue(strS)
                                    Fun_Excel.setCellDataType(Sheet1, intDetailBegin, 0, intDetailBegin, 3) 'excel合併cell
                                    strS = "*" + dt.Rows(i)("A01") & "*"
                                    cell = rowItem.CreateCell(4)
                                    cell.CellStyle = styleBarcod
                                    cell.SetCellValue(strS)
                                    Fun_Excel.setCellDataType(Sheet1, intDetailBegin, 4, intDetailBegin, intMaxCol)

                                    intDetailBegin += 1
                                    rowItem = Sheet1.CreateRow(intDetailBegin)
                                    rowItem.HeightInPoints = 24
                                    ' When PuC18 is "B", the employee code C08 and a space come
                                    ' before the employee name; otherwise only EmpName is shown.
                                    strS = fw("採購人員：") + IIf(Fun_Days.PuC18 = "B", Fun_App10.Trim(dt.Rows(i)("C08") & "") & " ", "") + dt.Rows(i)("EmpName")
                                    cell = rowItem.CreateCell(0)
                                    cell.CellStyle = style10RL
                                    cell.SetCellValue(strS)
                                    Fun_Excel.setCellDataType(Sheet1, intDetailBegin, 0, intDetailBegin, 3) 'excel合併cell
                                    ' Column 4 of the purchaser row is left empty with a
                                    ' right-aligned style; the page-number loop at the end of the
                                    ' order fills it in.
                                    cell = rowItem.CreateCell(4)
                                    cell.CellStyle = style10RR
                                    Fun_Excel.setCellDataType(Sheet1, intDetailBegin, 4, intDetailBegin, intMaxCol)

                                    ' Recording this row index here, once per header, makes
                                    ' lstPageIndex.Count equal to the number of pages this order
                                    ' used.
                                    lstPageIndex.Add(intDetailBegin)

                                    intDetailBegin += 1
                                    rowItem = Sheet1.CreateRow(intDetailBegin)
                                    rowItem.HeightInPoints = 24
                                    ' The order remark C05 gets a full-width row of its own,
                                    ' merged from column 0 to intMaxCol.
                                    strS = fw("備註：") & Fun_App10.Trim(dt.Rows(i)("C05") & "")
                                    cell = rowItem.CreateCell(0)
                                    cell.CellStyle = style10RL
                                    cell.SetCellValue(strS)
                                    Fun_Excel.setCellDataType(Sheet1, intDetailBegin, 0, intDetailBegin, intMaxCol) 'excel合併cell

                                    intDetailBegin += 1
                                    rowItem = Sheet1.CreateRow(intDetailBegin)
                                    rowItem.HeightInPoints = 24


                                    cell = rowItem.CreateCell(0)
                                    cell.CellStyle = style10LRBorder
                                    cell.SetCellValue(fw("序"))
                                    cell = rowItem.CreateCell(1)
                                    cell.CellStyle = style10LRBorder
                                    cell.SetCellValue(fw("商品代號"))
                                    cell = rowItem.CreateCell(2)
                                    cell.CellStyle = style10LRBorder
                                    cell.SetCellValue(fw("商品名稱"))
                                    cell = rowItem.CreateCell(3)
                                    cell.CellStyle = style10LRBorder
                                    cell.SetCellValue(fw("數量"))
                                    cell = rowItem.CreateCell(4)
                                    cell.CellStyle = style10LRBorder
                                    ' The unit caption appears only when PuC101 is "A", and the
                                    ' unit text in each row follows the same setting, so the
                                    ' column stays blank otherwise.
                                    If Fun_Days.PuC101 = "A" Then
                                        cell.SetCellValue(fw("單位"))
                                    End If
                                    cell = rowItem.CreateCell(5)
                                    cell.CellStyle = style10LRBorder
                                    cell.SetCellValue(fw("單價"))
                                    cell = rowItem.CreateCell(6)
                                    cell.CellStyle = style10LRBorder
                                    cell.SetCellValue(fw("金額"))


                                    intDetailBegin += 1
                                    rowItem = Sheet1.CreateRow(intDetailBegin)
                                    rowItem.HeightInPoints = 24

                                    intLine += 1

                                    ' After the header, the counter restarts at 7 lines, or 8 with
                                    ' a logo, because the taller logo row takes more page height.
                                    ' The increment above has no effect once these values are
                                    ' assigned.
                                    If bolIMG_PIC_LK Then
                                        intLine = 8
                                    Else
                                        intLine = 7
                                    End If

                                    bolGoNewPage = False
                                End If
                                ' A row takes the tall layout when item pictures are enabled by
                                ' PuC56 being "A", or when the line has a remark; only the first
                                ' case can add a picture, and only if fun_ItemImage returns true.
                                If Fun_Days.PuC56 = "A" Or dt2.Rows(j)("ps1") & "" <> "" Then
                                    If Fun_App10.fun_ItemImage(dt2.Rows(j)("C01") & "") Then
                                        Try
                                            ' The picture file name is "Item" followed directly by
                                            ' the trimmed item code in the Image folder. Any read
                                            ' or embed failure is ignored, so the row still prints
                                            ' without the picture.
                                            Dim bytes() As Byte = System.IO.File.ReadAllBytes(Apppath & "\Image\Item" & dt2.Rows(j)("C01").ToString.Trim)
                                            Dim pictureInd As Integer = Hssfworkbook.AddPicture(bytes, NPOI.SS.UserModel.PictureType.JPEG)
                                            Dim patriarch As HSSFPatriarch = Sheet1.CreateDrawingPatriarch
                                            ' The picture is anchored in column 1 of the current
                                            ' row. The item code written below is padded with 28
                                            ' spaces to push the text past the picture.
                                            Dim anchor As New HSSFClientAnchor(20, 10, 500, 245, 1, intDetailBegin, 1, intDetailBegin)
                                            Dim picture As HSSFPicture = patriarch.CreatePicture(anchor, pictureInd)
                                        Catch ex As Exception

                                        End Try

                                        cell = rowItem.CreateCell(0)
                                        cell.CellStyle = style10LRBorderB
                                        cell.SetCellValue(CStr(j + 1))

                                        cell = rowItem.CreateCell(1)
                                        cell.CellStyle = style10LRBorderB
                                        cell.SetCellValue(Space(28) & Fun_App10.Trim(dt2.Rows(j)("C01")) & "")

                                        ' A 96-point row is four times the normal 24 points, so
                                        ' the line counter gets 3 here plus the usual 1 after the
                                        ' row, giving 4 lines for page-break purposes.
                                        rowItem.HeightInPoints = 96
                                        intLine = intLine + 3
                                    Else
                                        cell = rowItem.CreateCell(0)
                                        cell.CellStyle = style10LRBorderB
                                        cell.SetCellValue(CStr(j + 1))

                                        cell = rowItem.CreateCell(1)
                                        cell.CellStyle = style10LRBorderB
                                        cell.SetCellValue(Fun_App10.Trim(dt2.Rows(j)("C01")) & "")

                                        ' Without a picture, a remark still gets the tall row and
                                        ' the same extra 3 lines, leaving room for the wrapped
                                        ' remark under the item name.
                                        If dt2.Rows(j)("ps1") & "" <> "" Then
                                            rowItem.HeightInPoints = 96
                                            intLine = intLine + 3
                                        Else
                                            rowItem.HeightInPoints = 24
                                        End If
                                    End If
                                Else
                                    cell = rowItem.CreateCell(0)
                                    cell.CellStyle = style10LRBorderB
                                    cell.SetCellValue(CStr(j + 1))

                                    cell = rowItem.CreateCell(1)
                                    cell.CellStyle = style10LRBorderB
                                    cell.SetCellValue(Fun_App10.Trim(dt2.Rows(j)("C01")) & "")
                                    rowItem.HeightInPoints = 24
                                End If


                                cell = rowItem.CreateCell(2)

                                ' With a remark, the item name and the trimmed remark are joined
                                ' by strNewLine in one wrapping cell; otherwise the name alone
                                ' uses the plain hairline style.
                                If dt2.Rows(j)("ps1") & "" <> "" Then
                                    cell.SetCellValue(dt2.Rows(j)("C01name") & strNewLine & dt2.Rows(j)("ps1").ToString.Trim)
                                    cell.CellStyle = style10LRBorderC
                                Else
                                    cell.SetCellValue(dt2.Rows(j)("C01name") & "")
                                    cell.CellStyle = style10LRBorderB
                                End If


                                Dim sZF As String = ""
                                If Fun_Days.PuC101 = "A" Then
                                    sZF = " " & dt2.Rows(j)("單位")
                                Else
                                    sZF = ""
                                End If

                                ' Column 3 holds the quantity and column 4 the unit, which is
                                ' preceded by a space when PuC101 is "A" and empty otherwise.
                                cell = rowItem.CreateCell(3)
                                cell.CellStyle = style10RRBorderB
                                cell.SetCellValue(Fun_Days.FormatRound(dt2.Rows(j)("Qty"), False, False))

                                cell = rowItem.CreateCell(4)
                                cell.CellStyle = style10LRBorderB
                                cell.SetCellValue(sZF)

                                cell = rowItem.CreateCell(5)
                                cell.CellStyle = style10RRBorderB
                                ' Price and amount are written only when Amt is not blank. With
                                ' price type 3 both cells keep their style but stay empty.
                                If Fun_App10.Trim(dt2.Rows(j)("Amt") & "") <> "" Then
                                    cell.SetCellValue(Fun_App10.FRd_9Q(dt2.Rows(j)("Amt") & "", PuC748, False))
                                End If

                                cell = rowItem.CreateCell(6)
                                cell.CellStyle = style10RRBorderB
                                ' The amount is Qty times Amt after CDBL_X conversion, formatted
                                ' by FRd_9Q with PuC748. For example, a quantity of 3 at a price
                                ' of 12.5 gives 37.5 before that formatting.
                                If dt2.Rows(j)("Amt") & "" <> "" Then
                                    cell.SetCellValue(Fun_App10.FRd_9Q(CDBL_X(dt2.Rows(j)("Qty")) * CDBL_X(dt2.Rows(j)("Amt")) & "", PuC748, False))
                                End If

                                ' The quantity total adds every line. The amount total adds only
                                ' lines with a price, matching the amount cells written above.
                                dTotal(4) = dTotal(4) + CDBL_X(dt2.Rows(j)("Qty"))
                                If dt2.Rows(j)("Amt") & "" <> "" Then
                                    dTotal(7) = dTotal(7) + CDBL_X(dt2.Rows(j)("Qty")) * CDBL_X(dt2.Rows(j)("Amt"))
                                End If


                                ' Every item adds one line and one sheet row; tall rows already
                                ' added their extra 3 lines above.
                                intLine += 1
                                intDetailBegin += 1

                                rowItem = Sheet1.CreateRow(intDetailBegin)

                                If ComboprnType.SelectedValue = "1" Then
                                    ProgressBar1.Value += 1
                                End If

                                ' Before any further item, the page-break check runs on the next
                                ' row's needs; after the last item, the Else branch writes the
                                ' totals instead.
                                If j <> dt2.Rows.Count - 1 Then

                                    ' dOther reserves 4 extra lines when the next row will be
                                    ' tall. It becomes 4 when PuC56 is "A" or the next row has a
                                    ' remark, and then either the next item has a picture or the
                                    ' current row j has a remark.
                                    Dim dOther As Integer = 0

                                    If Fun_Days.PuC56 = "A" Or dt2.Rows(j + 1)("ps1") & "" <> "" Then
                                        If Fun_App10.fun_ItemImage(dt2.Rows(j + 1)("C01") & "") Then
                                            dOther = 4
                                        ElseIf dt2.Rows(j)("ps1") & "" <> "" Then
                                            dOther = 4
                                        End If
                                    End If

                                    ' When the next item is the last one, the 4 lines for totals
                                    ' and sign-off are also reserved. For example, intLine 27 plus
                                    ' nManLine 4 plus dOther 0 gives 31, under 33, so no break;
                                    ' with dOther 4 it gives 35, so the page breaks.
                                    If j + 1 = dt2.Rows.Count - 1 Then
                                        If intLine + nManLine + dOther >= nMaxLine Then
                                            bolGoNewPage = True
                                            ' Padding example: intDetailBegin 40 and intLine 31
                                            ' give intPage 42. Rows 40 to 42 are created blank at
                                            ' 24 points, the break goes after row 41, and row 42
                                            ' becomes the next header's title row.
                                            intPage = intDetailBegin + (nMaxLine - intLine)
                                            For m = intDetailBegin To intPage
                                                rowItem = Sheet1.CreateRow(m)
                                                rowItem.HeightInPoints = 24
                                            Next
                                            intDetailBegin = intPage
                                            Sheet1.SetRowBreak(intDetailBegin - 1)
                                        End If
                                    Else
                                        ' For a middle item only the next row's size counts. For
                                        ' example, intLine 30 plus dOther 4 reaches 34, which
                                        ' meets nMaxLine 33, so the page breaks.
                                        If intLine + dOther >= nMaxLine Then
                                            bolGoNewPage = True
                                            intPage = intDetailBegin + (nMaxLine - intLine)
                                            For m = intDetailBegin To intPage
                                                rowItem = Sheet1.CreateRow(m)
                                                rowItem.HeightInPoints = 24
                                            Next
                                            intDetailBegin = intPage
                                            Sheet1.SetRowBreak(intDetailBegin - 1)
                                        End If

                                    End If
                                Else
                                    ' After the last item, the totals row shows the summed
                                    ' quantity at columns 1 and 2 and the purchase amount label at
                                    ' columns 4 and 5. C26 and the formatted amount total go in
                                    ' column 6.
                                    strS = fw("數量合計：")
                                    cell = rowItem.CreateCell(1)
                                    cell.CellStyle = style10RR
                                    cell.SetCellValue(strS)

                                    cell = rowItem.CreateCell(2)
                                    cell.CellStyle = style2
                                    cell.SetCellValue(Fun_Days.FormatRound(CStr(dTotal(4)), False, False))

                                    strS = fw("採購金額：")
                                    cell = rowItem.CreateCell(4)
                                    cell.CellStyle = style10RL
                                    cell.SetCellValue(strS)
                                    Fun_Excel.setCellDataType(Sheet1, intDetailBegin, 4, intDetailBegin, 5) 'excel合併cell

                                    cell = rowItem.CreateCell(6)
                                    cell.CellStyle = style2
                                    cell.SetCellValue(strSFile & " " & Fun_App10.FRd_9Q(dTotal(7), PuC748, False))
                                    rowItem.HeightInPoints = 24


                                    ' The deposit row repeats the totals layout. Its label goes at
                                    ' columns 4 and 5, and C26 with the C25 value formatted
                                    ' through FRd_9Q goes in column 6; columns 1 and 2 carry only
                                    ' styles.
                                    If Fun_App.CDBL_X(strSTR_ZSZ) > 0 Then
                                        intDetailBegin += 1
                                        rowItem = Sheet1.CreateRow(intDetailBegin)
                                        strS = fw("")
                                        cell = rowItem.CreateCell(1)
                                        cell.CellStyle = style10RR
                                        cell.SetCellValue(strS)

                                        cell = rowItem.CreateCell(2)
                                        cell.CellStyle = style2
                                        strS = fw("預付訂金：")
                                        cell = rowItem.CreateCell(4)
                                        cell.CellStyle = style10RL
                                        cell.SetCellValue(strS)
                                        Fun_Excel.setCellDataType(Sheet1, intDetailBegin, 4, intDetailBegin, 5) 'excel合併cell


                                        cell = rowItem.CreateCell(6)
                                        cell.CellStyle = style2
                                        cell.SetCellValue(strSFile & " " & Fun_App10.FRd_9Q(strSTR_ZSZ, PuC748, False))
                                        rowItem.HeightInPoints = 24

                                    End If


                                    intDetailBegin += 1
                                    rowItem = Sheet1.CreateRow(intDetailBegin)
                                    rowItem.HeightInPoints = 24

                                    ' Blank rows push the sign-off toward the page bottom. For
                                    ' example, intDetailBegin 50 and intLine 20 give intPage = 50
                                    ' + (33 - (20 + 3)) = 60, so rows 50 to 60 are created and the
                                    ' sign-off goes on row 60.
                                    If nMaxLine - intLine > 0 Then
                                        intPage = intDetailBegin + (nMaxLine - (intLine + (nManLine - 1)))
                                        For m = intDetailBegin To intPage
                                            rowItem = Sheet1.CreateRow(m)
                                            rowItem.HeightInPoints = 24
                                        Next
                                        intDetailBegin = intPage
                                    End If

                                    ' With the page count now known, each recorded purchaser row
                                    ' gets its page text in column 4. Three headers, for example,
                                    ' give 1/3, 2/3 and 3/3.
                                    For m = 0 To lstPageIndex.Count - 1
                                        strS = fw("頁： ") & m + 1 & "/" & lstPageIndex.Count
                                        cell = Sheet1.GetRow(lstPageIndex(m)).GetCell(4)
                                        cell.SetCellValue(strS)
                                    Next

                                End If

                            Next

                            ' The sign-off line holds three labelled blanks, for review,
                            ' preparation and receipt, separated by four spaces each.
                            strS = ""
                            strS = strS & fw("審    核 ______________") & Space(4)
                            strS = strS & fw("製    表 ______________") & Space(4)
                            strS = strS & fw("簽    收 ______________")


                            ' The sign-off goes into the current rowItem. When an order has no
                            ' lines, no header or totals were written, so only this block appears
                            ' for it.
                            cell = rowItem.CreateCell(0)
                            cell.CellStyle = style10C
                            cell.SetCellValue(strS)
                            ' This merge covers two rows and every column, so the next two rows
                            ' are created only to finish the merged area and leave a gap before
                            ' the next order.
                            Fun_Excel.setCellDataType(Sheet1, intDetailBegin, 0, intDetailBegin + 1, intMaxCol)

                            intDetailBegin += 1
                            rowItem = Sheet1.CreateRow(intDetailBegin)
                            rowItem.HeightInPoints = 24

                            intDetailBegin += 1
                            rowItem = Sheet1.CreateRow(intDetailBegin)
                            rowItem.HeightInPoints = 24
                        Catch ex As Exception
                            Err.Description = Err.Description
                            Err.Raise(1)
                        Finally
                            dt2.Dispose()
                        End Try

                        ' In date-range mode the bar advances once per finished order.
                        If ComboprnType.SelectedValue = "2" Then
                            ProgressBar1.Value += 1
                        End If

                        ' Clearing these totals and forcing a new header keeps the next order's
                        ' figures and page numbering separate from this one.
                        dTotal(4) = 0
                        dTotal(7) = 0
                        intLine = 1 : bolGoNewPage = True
                    Next

                    ' Page setup applies to the whole sheet: portrait orientation, paper size code
                    ' 9, and 0.3-unit margins on all sides.
                    Sheet1.PrintSetup.PaperSize = 9
                    Sheet1.PrintSetup.Landscape = False

                    Sheet1.VerticallyCenter = False '垂直置中
                    Sheet1.HorizontallyCenter = True '水平置中

                    ' FitToPage is off, so the fit width and height values do not apply and
                    ' printing stays at the 100 percent scale set below.
                    Sheet1.PrintSetup.FitWidth = 1 '列印內容寬度
                    Sheet1.PrintSetup.FitHeight = 1 '列印內容高度
                    Sheet1.FitToPage = False

                    '(0~100)
                    Sheet1.PrintSetup.Scale = 100


                    ' Gridlines are shown on screen but not printed, so the printout shows only
                    ' the borders set by the cell styles.
                    Sheet1.DisplayGridlines = True

                    '列印格線
                    Sheet1.IsPrintGridlines = False

                    '設定邊界
                    Sheet1.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                    ' NPOI sets each margin separately. All four sides use the same 0.3 value to
                    ' leave room for the 33-line page.
                    Sheet1.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                    Sheet1.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                    Sheet1.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)

                    '設定欄寬 256為一個單位
                    If Fun_Days.PuC56 = "A" Then
                        '0 = 4 中文字
                        '2 = 28中文字
                        Sheet1.SetColumnWidth(0, 256 * 5)
                        Sheet1.SetColumnWidth(1, 256 * 27)
                        Sheet1.SetColumnWidth(2, 256 * 28)
                        Sheet1.SetColumnWidth(3, 256 * 6)
                        Sheet1.SetColumnWidth(4, 256 * 6)
                        Sheet1.SetColumnWidth(5, 256 * 6)
                        Sheet1.SetColumnWidth(6, 256 * 13)
                    Else
                        ' Without item pictures, column 1 is narrower (16 characters instead of
                        ' 27) and the name and amount columns are wider, since no picture space is
                        ' needed beside the item code.
                        Sheet1.SetColumnWidth(0, 256 * 5)
                        Sheet1.SetColumnWidth(1, 256 * 16)
                        Sheet1.SetColumnWidth(2, 256 * 33)
                        Sheet1.SetColumnWidth(3, 256 * 7)
                        Sheet1.SetColumnWidth(4, 256 * 7)
                        Sheet1.SetColumnWidth(5, 256 * 7)
                        Sheet1.SetColumnWidth(6, 256 * 18)
                    End If

                    ' The workbook is serialised to memory first, then copied to a byte array and
                    ' written to disk in one call.
                    Hssfworkbook.Write(ms)
                    ms.Flush()
                    ms.Position = 0
                    Dim bytFile() As Byte = ms.ToArray() 'NPOI寫可以此直接轉byte 


                    ' A display run uses a new file name built from the current time down to
                    ' milliseconds, so repeated runs do not collide. Other runs overwrite the same
                    ' Purchase_Temp.xls file, because FileMode.Create replaces an existing file.
                    If bolShow Then
                        strFile = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    Else
                        strFile = Apppath & "\Excel\" & "Purchase_Temp.xls"
                    End If

                    ' The file stream is flushed and closed right after writing, before the
                    ' Finally block may open the file for display.
                    Dim sw As New IO.FileStream(strFile, System.IO.FileMode.Create)
                    sw.Write(bytFile, 0, bytFile.Length)
                    sw.Flush()
                    sw.Close()

                Catch ex As Exception
                    ' Errors from building or saving the workbook are raised again to the outer
                    ' Catch, which reports them.
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
            Else
                ' This message is raised when the header query returns no rows and is shown to the
                ' user by ShowMsg.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' Every error from the steps above ends here and is reported through ShowMsg, which
            ' receives the form, the exception and the Err object.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Only a display run opens the saved file through pub_open_prnExcel. If that fails,
            ' its message is raised from inside Finally.
            If bolShow Then
                Dim strMsg As String = ""
                If pub_open_prnExcel(X1, strFile, strMsg) = False Then
                    Err.Description = strMsg
                    Err.Raise(1)
                End If
            End If
            ' The buttons come back and the bar is hidden here, in Finally, so the form is
            ' restored whether the run succeeded or failed.
            Button1.Visible = True
            Button2.Visible = True
            btnSendMail.Visible = True
            ProgressBar1.Visible = False
            dt.Dispose()
        End Try
    End Sub


End Class
