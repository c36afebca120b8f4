' Builds a purchase-detail report as an NPOI HSSF (.xls) workbook, then either opens it for
' viewing or writes it to a fixed file. subPrint4 first loads purchase headers: one order by
' number, or all orders in a date range. For each header it loads the item lines and writes them
' row by row. A page header block is printed whenever bolFirst is set, and blank filler rows plus
' a manual row break are inserted when the running height count nLineCount would pass nMaxLine.
' After an order's last line it writes totals, an optional deposit row, page numbers "k/n" and a
' signature line, then saves the bytes to disk and hands them to X1; any error is re-raised
' through the Err object to one outer handler that reports it and restores the form.
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports System.IO

Partial Public Class frmPurchasePrn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' bolShow True shows the progress bar, saves to a uniquely named file under TEMP and opens it
    ''' through pub_open_prnExcel; False saves Excel\Purchase_Temp.xls and hides and quits X1. The
    ''' three action buttons stay hidden for the whole run and are shown again in the outer Finally,
    ''' even when an error is reported.
    ''' </summary>
    Private Sub subPrint4(bolShow As Boolean)
        ' Running height of the current printed page in 24-point units: a 24-point row adds 1 and
        ' a 96-point row adds 4. It is reset to 7 or 8 each time a page header is written.
        Dim nLineCount As Integer
        Dim strSQL As String
        Dim objRs As New DataTable
        ' Only sum(4), the quantity total, and sum(7), the amount total, are used; both are
        ' cleared after each order so totals never carry across orders.
        Dim sum(7) As Double
        Dim str As String
        ' Path of the written workbook; it is set just before the file is created and read again
        ' in the Finally block that opens it.
        Dim strXls As String = ""

        Try
            Button1.Visible = False
            Button2.Visible = False
            btnSendMail.Visible = False
            ' The bar is made visible only for interactive runs, but its value and maximum are
            ' still updated in both modes.
            If bolShow = True Then ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData()
            Dim strTitle As String = fw("《 採 購 明 細 表 》")
            ' headStr holds two lines: the company name (or a prompt to enter it under settings
            ' when PuStoreName is blank) and the title. That is why its cell later uses a
            ' wrap-text style and a taller row.
            Dim headStr As String = "【" & IIf(PuStoreName.Trim() = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim()) & "】" & strNewLine & strTitle

            ' Header query: each purchase order from TBB022, with EmpName from TBA007 matched on
            ' a.C08 and Sname from TBA006 matched on a.C02. The left joins keep orders whose
            ' employee or supplier is missing, leaving those names null.
            strSQL = " select a.*,b.C02 as EmpName,c.c01 as Sname from ((TBB022 a "
            strSQL += " left join TBA007 b on a.C08=b.A01) "
            strSQL += " left join TBA006 c on a.C02=c.A01) "
            ' Print type "1" selects a single order by the number in TxtNo; any other type selects
            ' every order whose a.c01 lies between the two dates, inclusive at both ends as
            ' BETWEEN is.
            If ComboprnType.SelectedValue = "1" Then
                strSQL += " where a.A01={0}"
                strSQL = String.Format(strSQL, SqlInsert(TxtNo.Text, False))
            Else
                strSQL += " where a.c01 between {0} and {1}"
                strSQL = String.Format(strSQL, SqlInsert(txtD1.Text, False), SqlInsert(txtD2.Text, False))
            End If
            strSQL = String.Format(strSQL, SqlInsert(TxtNo.Text, False))

            ' AdoConn1's shared command and adapter are used here and again for every order's
            ' detail query, so the queries run strictly one after another.
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(objRs)

            ' With no matching header, the Else branch raises a no-data message that the outer
            ' Catch reports, and no file is written.
            If objRs.Rows.Count > 0 Then
                ' In range mode the bar counts orders; in single-order mode it is reset further
                ' down to count that order's item lines. The value ends at the row count, one
                ' below Maximum.
                If ComboprnType.SelectedValue = "2" Then
                    ProgressBar1.Maximum = objRs.Rows.Count + 1
                    ProgressBar1.Value = 0
                End If
                Try
                    ' Despite its name, nPageNo is the zero-based sheet row index where the next
                    ' row is created; every written row advances it by one.
                    Dim nPageNo As Integer = 0
                    ' nNo is the target row index used when filler rows are added to finish a
                    ' page.
                    Dim nNo As Integer = 0
                    Dim lpage As Integer = 1
                    ' HSSFWorkbook produces the binary .xls format, matching the .xls extension
                    ' used when the file is saved.
                    Dim excel As NPOI.HSSF.UserModel.HSSFWorkbook = New NPOI.HSSF.UserModel.HSSFWorkbook()
                    Dim ms As New MemoryStream
                    Dim sheet1 As HSSFSheet = excel.CreateSheet()
                    Dim dataFormat As HSSFDataFormat = excel.CreateDataFormat()
                    Dim newFormat = excel.CreateDataFormat()

                    ' Four fonts are shared by all styles: 16-point bold for titles and headings,
                    ' 12-point bold for header fields and totals, 12-point regular for item lines,
                    ' and a 10-point font set up by fun_excel_fontBarcod for the order-number
                    ' barcode text.
                    Dim font As IFont = excel.CreateFont()
                    fun_excel_font(font, 16, True, 0)
                    Dim font_sig As IFont = excel.CreateFont()
                    fun_excel_font(font_sig, 12, True, 0)
                    Dim font_N As IFont = excel.CreateFont()
                    fun_excel_font(font_N, 12, False, 0)
                    Dim fontBarcode128 As IFont = excel.CreateFont()
                    fun_excel_fontBarcod(fontBarcode128, 10, False, 0)

                    ' Styles are created once and shared by every cell that uses them; the .xls
                    ' format caps the number of cell styles a workbook can hold.
                    Dim style_TitleC As HSSFCellStyle = excel.CreateCellStyle()
                    style_TitleC.VerticalAlignment = VerticalAlignment.Center
                    style_TitleC.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style_TitleC.SetFont(font)

                    ' Same as style_TitleC but with wrap text, so the line break inside headStr
                    ' shows as two lines in the title cell.
                    Dim style_TitleC2 As HSSFCellStyle = excel.CreateCellStyle()
                    style_TitleC2.VerticalAlignment = VerticalAlignment.Center
                    style_TitleC2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style_TitleC2.SetFont(font)
                    style_TitleC2.WrapText = True
                    Dim style_fir As HSSFCellStyle = excel.CreateCellStyle()
                    style_fir.VerticalAlignment = VerticalAlignment.Center
                    style_fir.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style_fir.SetFont(font_sig)

                    ' style_headDate and style_6_2 apply the number format string returned by
                    ' FormatData(); style_headDate is the one used for the quantity and amount
                    ' totals despite its name.
                    Dim style_headDate As HSSFCellStyle = excel.CreateCellStyle()
                    style_headDate.VerticalAlignment = VerticalAlignment.Center
                    style_headDate.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style_headDate.DataFormat = dataFormat.GetFormat(FormatData())
                    style_headDate.SetFont(font_sig)


                    Dim style_Sec As HSSFCellStyle = excel.CreateCellStyle()
                    style_Sec.VerticalAlignment = VerticalAlignment.Center
                    style_Sec.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style_Sec.SetFont(font_sig)

                    Dim style_body As HSSFCellStyle = excel.CreateCellStyle()
                    style_body.VerticalAlignment = VerticalAlignment.Center
                    style_body.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style_body.DataFormat = dataFormat.GetFormat(FormatData())
                    style_body.SetFont(font_sig)

                    Dim style_Third As HSSFCellStyle = excel.CreateCellStyle()
                    style_Third.VerticalAlignment = VerticalAlignment.Center
                    style_Third.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style_Third.SetFont(font_sig)

                    ' Cstyle_4 and style_Thirds carry thin borders on all four sides; style_Thirds
                    ' is right-aligned and used for the numeric column headings: quantity, unit
                    ' price and amount.
                    Dim Cstyle_4 As HSSFCellStyle = excel.CreateCellStyle()
                    Cstyle_4.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    Cstyle_4.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    Cstyle_4.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    Cstyle_4.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    Cstyle_4.VerticalAlignment = VerticalAlignment.Center
                    Cstyle_4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    Cstyle_4.SetFont(font)

                    Dim style_Thirds As HSSFCellStyle = excel.CreateCellStyle()
                    style_Thirds.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    style_Thirds.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    style_Thirds.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    style_Thirds.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    style_Thirds.VerticalAlignment = VerticalAlignment.Center
                    style_Thirds.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style_Thirds.SetFont(font_sig)

                    ' style_4 has only top and bottom borders, so the text column headings form
                    ' one continuous ruled band.
                    Dim style_4 As HSSFCellStyle = excel.CreateCellStyle()
                    style_4.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    style_4.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    style_4.VerticalAlignment = VerticalAlignment.Center
                    style_4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style_4.SetFont(font_sig)


                    Dim style_5 As HSSFCellStyle = excel.CreateCellStyle()
                    style_5.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    style_5.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    style_5.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    style_5.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    style_5.VerticalAlignment = VerticalAlignment.Center
                    style_5.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style_5.SetFont(font_N)

                    ' Item-line styles share a hair bottom border that separates lines. style_6_0
                    ' is left-aligned text, style_6_1 is right-aligned text, and style_6_2 is
                    ' right-aligned with the numeric format.
                    Dim style_6_0 As HSSFCellStyle = excel.CreateCellStyle()
                    style_6_0.VerticalAlignment = VerticalAlignment.Center
                    style_6_0.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style_6_0.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    style_6_0.SetFont(font_N)

                    Dim style_6_1 As HSSFCellStyle = excel.CreateCellStyle()
                    style_6_1.VerticalAlignment = VerticalAlignment.Center
                    style_6_1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style_6_1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    style_6_1.SetFont(font_N)

                    ' Used for the item-name cell when the line has a remark, so the name and the
                    ' remark on two lines wrap inside the 96-point row.
                    Dim NMA_style_6_1 As HSSFCellStyle = excel.CreateCellStyle()
                    NMA_style_6_1.VerticalAlignment = VerticalAlignment.Center
                    NMA_style_6_1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    NMA_style_6_1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    NMA_style_6_1.WrapText = True
                    NMA_style_6_1.SetFont(font_N)

                    Dim style_6_2 As HSSFCellStyle = excel.CreateCellStyle()
                    style_6_2.VerticalAlignment = VerticalAlignment.Center
                    style_6_2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style_6_2.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    style_6_2.DataFormat = dataFormat.GetFormat(FormatData())
                    style_6_2.SetFont(font_N)

                    ' Right-aligned barcode-font style for the order number in column 4 of the
                    ' third header row.
                    Dim style_Code128 As HSSFCellStyle = excel.CreateCellStyle()
                    style_Code128.VerticalAlignment = VerticalAlignment.Center
                    style_Code128.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right

                    style_Code128.SetFont(fontBarcode128)

                    '--CreateRow
                    Dim ExcelRow As HSSFRow = sheet1.CreateRow(nPageNo)
                    Dim ExcelCell As HSSFCell
                    ' Last column index: the layout has eight columns, 0 through 7, and the header
                    ' ranges passed to setCellDataType run to this column.
                    Dim nM As Integer = 7

                    ' bolFirst requests a page header before the next item line; it starts True
                    ' for each order and is set again whenever a page break is inserted.
                    Dim bolFirst As Boolean = True
                    ' Holds the order's C25 value, printed as a deposit row only when it converts
                    ' to a number above zero.
                    Dim strMemo As String = ""
                    '主
                    For i As Integer = 0 To objRs.Rows.Count - 1
                        ' A fresh detail table per order, disposed in the Finally below whether or
                        ' not the order prints.
                        Dim objRs2 As New DataTable

                        Try
                            '---COLUMN命名
                            If ComboAmtType.SelectedValue.ToString = "1" Then
                                strSQL = " select a.A03,a.C01,b.C01 as C01name,"
                                strSQL += " a.C02,a.C03 as Qty,a.C04 as amt"
                            ElseIf ComboAmtType.SelectedValue.ToString = "2" Then
                                strSQL = " select a.A03,a.C01,b.C01 as C01name,"
                                strSQL += " a.C02,a.C03 as Qty,b.C09 as amt"
                            Else
                                strSQL = " select a.A03,a.C01,b.C01 as C01name,"
                                strSQL += " a.C02,a.C03 as Qty,'' as amt"
                            End If
                            ' The unit name comes from TBA105 through the item's b.C07, with null
                            ' replaced by an empty string via Ft_IIF_Isnull. TBA115, reached
                            ' through b.C58, supplies the second unit name and UnitQty used by the
                            ' conversion column.
                            strSQL += "," & Ft_IIF_Isnull("c.C01", "''") & " as 單位,"
                            strSQL += "d.C01 as UnitQtyName,"
                            strSQL += "d.C04 as UnitQty,"
                            strSQL += " a.C07 as ps1"
                            strSQL += " from (((TBB023 a left join TBA011 b on a.C01=b.A01)"
                            strSQL += " left join TBA105 c on b.C07=c.A01)"
                            strSQL += " left join TBA115 d on b.C58=d.A01)"
                            ' {0} is filled below with this header's A01, so each order gets only
                            ' its own lines.
                            strSQL += " where a.A01={0} "
                            ' Sort key chosen by ComboOrder: line sequence, item code, b.C30 or
                            ' item name, each followed by the Orderby text. Any other value adds
                            ' no ORDER BY, leaving row order to the database.
                            Select Case ComboOrder.SelectedValue
                                Case "1"
                                    strSQL += " order by a.A03 " & Orderby
                                Case "2"
                                    strSQL += " order by b.A01 " & Orderby
                                Case "3"
                                    strSQL += " order by b.C30 " & Orderby
                                Case "4"
                                    strSQL += " order by b.C01 " & Orderby
                            End Select

                            strSQL = String.Format(strSQL, SqlInsert(objRs.Rows(i).Item("A01"), False))
                            AdoConn1.objCmd.CommandText = strSQL
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(objRs2)

                            ' Single-order mode measures progress by item lines, so the maximum is
                            ' reset from each order's detail table.
                            If ComboprnType.SelectedValue = "1" Then
                                ProgressBar1.Maximum = objRs2.Rows.Count + 1
                                ProgressBar1.Value = 0
                            End If
                            strMemo = objRs.Rows(i).Item("C25") & ""
                            ' Records the row of every page header written for this order. Its
                            ' count becomes the page total, so it is new per order and numbering
                            ' restarts at 1.
                            Dim CellList As List(Of Integer) = New List(Of Integer)
                            '明細
                            For j As Integer = 0 To objRs2.Rows.Count - 1
                                ' Page header block, written before the first line of an order and
                                ' again after every inserted page break.
                                If bolFirst = True Then
                                    ' A page holds 33 height units; nManLine (4) is the room kept
                                    ' for the totals and signature footer on an order's final
                                    ' page.
                                    nMaxLine = 33
                                    nManLine = 4
                                    Dim bolLog As Boolean = False

                                    ' The logo is optional. When its file exists it is drawn in
                                    ' the title row and the row grows to 72 points; otherwise the
                                    ' row is 48 points. These heights are why the line count later
                                    ' starts at 8 or 7.
                                    If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
                                        bolLog = True
                                        Dim imageBytes As Byte() = File.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)

                                        Dim pictureIndex As Integer = excel.AddPicture(imageBytes, PictureType.JPEG)
                                        Dim drawing As HSSFPatriarch = sheet1.CreateDrawingPatriarch()
                                        Dim er As Object
                                        ' The anchor spans from column 0 into column 1 of the
                                        ' current row. dx is measured in 1/1024 of the column
                                        ' width, so PuC56 "A" ends the logo at 350 instead of 600,
                                        ' a shorter stretch into the wider picture-mode column 1.
                                        If PuC56 = "A" Then
                                            er = New HSSFClientAnchor(20, 10, 350, 245, 0, nPageNo, 1, nPageNo)
                                        Else
                                            er = New HSSFClientAnchor(20, 10, 600, 245, 0, nPageNo, 1, nPageNo)
                                        End If

                                        Dim pict As HSSFPicture = drawing.CreatePicture(er, pictureIndex)
                                        ExcelRow.HeightInPoints = 72
                                    Else
                                        ExcelRow.HeightInPoints = 48
                                    End If
                                    ' The title goes in column 1, and the range handed to
                                    ' setCellDataType runs from column 1 to nM on the same row, so
                                    ' the text sits clear of a logo drawn in column 0.
                                    ExcelCell = ExcelRow.CreateCell(1)
                                    ExcelCell.CellStyle = style_TitleC2
                                    ExcelCell.SetCellValue(headStr)
                                    setCellDataType(sheet1, nPageNo, 1, nPageNo, nM)
                                    nPageNo = nPageNo + 1
                                    ExcelRow = sheet1.CreateRow(nPageNo)
                                    ExcelRow.HeightInPoints = 24

                                    ' Supplier row: supplier code C02 followed directly by the
                                    ' joined name on the left, print date on the right. The ranges
                                    ' given to setCellDataType are columns 0–3 and 4–nM.
                                    str = fw("廠商：") & objRs.Rows(i).Item("C02").ToString.Trim & objRs.Rows(i).Item("Sname").ToString.Trim
                                    ExcelCell = ExcelRow.CreateCell(0)
                                    ExcelCell.CellStyle = style_fir
                                    ExcelCell.SetCellValue(str)
                                    setCellDataType(sheet1, nPageNo, 0, nPageNo, 3)

                                    str = fw("列印日期：") & Cdays()
                                    ExcelCell = ExcelRow.CreateCell(4)
                                    ExcelCell.CellStyle = style_Sec
                                    ExcelCell.SetCellValue(str)
                                    setCellDataType(sheet1, nPageNo, 4, nPageNo, nM)

                                    nPageNo = nPageNo + 1
                                    ExcelRow = sheet1.CreateRow(nPageNo)
                                    ExcelRow.HeightInPoints = 24

                                    ' Order number and purchase date on the left. The same number,
                                    ' wrapped in asterisks, goes in column 4 with the barcode-font
                                    ' style.
                                    str = fw("單號：") + objRs.Rows(i).Item("A01") & "  " & fw("採購日期：") + objRs.Rows(i).Item("C01")
                                    ExcelCell = ExcelRow.CreateCell(0)
                                    ExcelCell.CellStyle = style_fir
                                    ExcelCell.SetCellValue(str)
                                    setCellDataType(sheet1, nPageNo, 0, nPageNo, 3)

                                    str = "*" + objRs.Rows(i).Item("A01") & "*"
                                    ExcelCell = ExcelRow.CreateCell(4)
                                    ExcelCell.CellStyle = style_Code128
                                    ExcelCell.SetCellValue(str)
                                    setCellDataType(sheet1, nPageNo, 4, nPageNo, nM)

                                    nPageNo = nPageNo + 1
                                    ExcelRow = sheet1.CreateRow(nPageNo)
                                    ExcelRow.HeightInPoints = 24

                                    ' When PuC18 is "B", the employee code C08 is printed before
                                    ' the name. Column 4 of this row is left empty and its row
                                    ' index is saved in CellList; the page number is written into
                                    ' it once the order's page count is known.
                                    str = fw("採購人員：") + IIf(PuC18 = "B", Fun_App10.Trim(objRs.Rows(i).Item("C08") & "") & " ", "") + objRs.Rows(i).Item("EmpName")
                                    ExcelCell = ExcelRow.CreateCell(0)
                                    ExcelCell.CellStyle = style_fir
                                    ExcelCell.SetCellValue(str)
                                    setCellDataType(sheet1, nPageNo, 0, nPageNo, 3)

                                    ExcelCell = ExcelRow.CreateCell(4)
                                    ExcelCell.CellStyle = style_Sec
                                    setCellDataType(sheet1, nPageNo, 4, nPageNo, nM)
                                    CellList.Add(nPageNo)
                                    nPageNo = nPageNo + 1
                                    ExcelRow = sheet1.CreateRow(nPageNo)
                                    ExcelRow.HeightInPoints = 24

                                    ' The memo C05 always gets a row. Notes C30 and C31 add rows
                                    ' only when CheckBox1 and CheckBox2 are ticked, and each
                                    ' ticked box adds one to the starting line count below.
                                    str = fw("備註：") + Fun_App10.Trim(objRs.Rows(i).Item("C05") & "")
                                    ExcelCell = ExcelRow.CreateCell(0)
                                    ExcelCell.CellStyle = style_fir
                                    ExcelCell.SetCellValue(str)
                                    setCellDataType(sheet1, nPageNo, 0, nPageNo, nM)
                                    If CheckBox1.Checked Then
                                        nPageNo = nPageNo + 1
                                        ExcelRow = sheet1.CreateRow(nPageNo)
                                        ExcelRow.HeightInPoints = 24

                                        str = fw("註2：") + Fun_App10.Trim(objRs.Rows(i).Item("C30") & "")
                                        ExcelCell = ExcelRow.CreateCell(0)
                                        ExcelCell.CellStyle = style_fir
                                        ExcelCell.SetCellValue(str)
                                        setCellDataType(sheet1, nPageNo, 0, nPageNo, nM)
                                    End If
                                    If CheckBox2.Checked Then
                                        nPageNo = nPageNo + 1
                                        ExcelRow = sheet1.CreateRow(nPageNo)
                                        ExcelRow.HeightInPoints = 24

                                        str = fw("註3：") + Fun_App10.Trim(objRs.Rows(i).Item("C31") & "")
                                        ExcelCell = ExcelRow.CreateCell(0)
                                        ExcelCell.CellStyle = style_fir
                                        ExcelCell.SetCellValue(str)
                                        setCellDataType(sheet1, nPageNo, 0, nPageNo, nM)
                                    End If

                                    ' Column headings for the eight columns. The unit heading text
                                    ' appears only when PuC101 is "A", matching the item lines,
                                    ' which fill the unit column only in that case.
                                    nPageNo = nPageNo + 1
                                    ExcelRow = sheet1.CreateRow(nPageNo)
                                    ExcelRow.HeightInPoints = 24
                                    ExcelCell = ExcelRow.CreateCell(0)
                                    ExcelCell.CellStyle = style_4
                                    ExcelCell.SetCellValue(fw("序"))

                                    ExcelCell = ExcelRow.CreateCell(1)
                                    ExcelCell.CellStyle = style_4
                                    ExcelCell.SetCellValue(fw("商品代號"))
                                    ExcelCell = ExcelRow.CreateCell(2)

                                    ExcelCell.CellStyle = style_4
                                    ExcelCell.SetCellValue(fw("商品名稱"))

                                    ExcelCell = ExcelRow.CreateCell(3)
                                    ExcelCell.CellStyle = style_Thirds
                                    ExcelCell.SetCellValue(fw("數量"))

                                    ExcelCell = ExcelRow.CreateCell(4)
                                    ExcelCell.CellStyle = style_4
                                    If PuC101 = "A" Then
                                        ExcelCell.SetCellValue(fw("單位"))
                                    End If

                                    ExcelCell = ExcelRow.CreateCell(5)
                                    ExcelCell.CellStyle = style_Thirds
                                    ExcelCell.SetCellValue(fw("單價"))

                                    ExcelCell = ExcelRow.CreateCell(6)
                                    ExcelCell.CellStyle = style_Thirds
                                    ExcelCell.SetCellValue(fw("金額"))

                                    ExcelCell = ExcelRow.CreateCell(7)
                                    ExcelCell.CellStyle = style_4
                                    ExcelCell.SetCellValue(fw("數量備註"))

                                    nPageNo = nPageNo + 1

                                    ExcelRow = sheet1.CreateRow(nPageNo)
                                    ExcelRow.HeightInPoints = 24

                                    lpage = lpage + 1
                                    ' Starting height of the new page in 24-point units. Without a
                                    ' logo the 48-point title counts 2, and the supplier,
                                    ' order-number, staff, memo and heading rows add 5, giving 7.
                                    ' With a logo the 72-point title counts 3, giving 8. Each
                                    ' ticked note row adds 1.
                                    If bolLog Then
                                        nLineCount = 8
                                    Else
                                        nLineCount = 7
                                    End If
                                    If CheckBox1.Checked Then
                                        nLineCount = nLineCount + 1
                                    End If
                                    If CheckBox2.Checked Then
                                        nLineCount = nLineCount + 1
                                    End If
                                    bolFirst = False
                                End If


                                ' Tall-row rule: in picture mode (PuC56 "A"), or when the line has
                                ' a remark (ps1), the line may be 96 points. That counts as 4
                                ' units: 3 added here plus the 1 added below for every line.
                                If PuC56 = "A" Or objRs2.Rows(j).Item("ps1") & "" <> "" Then
                                    ' fun_ItemImage decides whether an item picture is drawn. The
                                    ' file read is Apppath\Image\Item plus the trimmed item code,
                                    ' and any read or drawing failure is ignored, so the line
                                    ' still prints without its picture.
                                    If fun_ItemImage(objRs2.Rows(j).Item("C01") & "") Then
                                        Try
                                            Dim imageBytes As Byte() = File.ReadAllBytes(Apppath & "\Image\Item" & objRs2.Rows(j).Item("C01").ToString.Trim)
                                            Dim pictureIndex As Integer = excel.AddPicture(imageBytes, PictureType.JPEG)
                                            Dim drawing As HSSFPatriarch = sheet1.CreateDrawingPatriarch()
                                            ' The item picture is anchored inside column 1 of this
                                            ' row, from dx 20 to 500 out of 1024.
                                            Dim anchor As HSSFClientAnchor = New HSSFClientAnchor(20, 10, 500, 245, 1, nPageNo, 1, nPageNo)
                                            Dim pict As HSSFPicture = drawing.CreatePicture(anchor, pictureIndex)
                                        Catch ex As Exception
                                        End Try
                                        ExcelCell = ExcelRow.CreateCell(0)
                                        ExcelCell.CellStyle = style_6_0
                                        ExcelCell.SetCellValue(CStr(j + 1))
                                        ExcelCell = ExcelRow.CreateCell(1)
                                        ExcelCell.CellStyle = style_6_0
                                        ' The 28 leading spaces push the item code to the right of
                                        ' the picture drawn over the same cell.
                                        ExcelCell.SetCellValue(Space(28) + Fun_App10.Trim(objRs2.Rows(j).Item("C01")) & "")
                                        ExcelRow.HeightInPoints = 96
                                        nLineCount = nLineCount + 3
                                    Else
                                        ExcelCell = ExcelRow.CreateCell(0)
                                        ExcelCell.CellStyle = style_6_0
                                        ExcelCell.SetCellValue(CStr(j + 1))
                                        ExcelCell = ExcelRow.CreateCell(1)

                                        ExcelCell.CellStyle = style_6_0
                                        ExcelCell.SetCellValue(Fun_App10.Trim(objRs2.Rows(j).Item("C01")) & "")
                                        ' Without a picture, a remark alone still makes the row 96
                                        ' points so the wrapped name and remark fit.
                                        If objRs2.Rows(j).Item("ps1") & "" <> "" Then
                                            ExcelRow.HeightInPoints = 96
                                            nLineCount = nLineCount + 3
                                        Else
                                            ExcelRow.HeightInPoints = 24
                                        End If
                                    End If
                                Else
                                    ExcelCell = ExcelRow.CreateCell(0)
                                    ExcelCell.CellStyle = style_6_0
                                    ExcelCell.SetCellValue(CStr(j + 1))
                                    ExcelCell = ExcelRow.CreateCell(1)
                                    ExcelCell.CellStyle = style_6_0
                                    ExcelCell.SetCellValue(Fun_App10.Trim(objRs2.Rows(j).Item("C01")) & "")
                                    ExcelRow.HeightInPoints = 24
                                End If


                                ' Item name, with the remark on a second line when one is present.
                                ExcelCell = ExcelRow.CreateCell(2)
                                If objRs2.Rows(j).Item("ps1") & "" <> "" Then
                                    ExcelCell.SetCellValue(objRs2.Rows(j).Item("C01name") & strNewLine & objRs2.Rows(j).Item("ps1").ToString.Trim)
                                    ExcelCell.CellStyle = NMA_style_6_1
                                Else
                                    ExcelCell.SetCellValue(objRs2.Rows(j).Item("C01name") & "")
                                    ExcelCell.CellStyle = style_6_0
                                End If
                                ' ro carries the unit name with a leading space only when PuC101
                                ' is "A"; otherwise the unit cell is written empty.
                                Dim ro As String = ""
                                If PuC101 = "A" Then
                                    ro = " " & objRs2.Rows(j).Item("單位")
                                Else
                                    ro = ""
                                End If

                                ExcelCell = ExcelRow.CreateCell(3)
                                ExcelCell.CellStyle = style_6_2
                                ExcelCell.SetCellValue(FormatRound(objRs2.Rows(j).Item("Qty"), False, False))

                                ExcelCell = ExcelRow.CreateCell(4)
                                ExcelCell.CellStyle = style_6_0

                                ExcelCell.SetCellValue(ro)

                                ExcelCell = ExcelRow.CreateCell(5)
                                ExcelCell.CellStyle = style_6_2
                                ' The unit price prints only when the amount field is non-blank,
                                ' so an amount type other than "1" or "2" leaves this cell empty.
                                If Fun_App10.Trim(objRs2.Rows(j).Item("Amt") & "") <> "" Then
                                    ExcelCell.SetCellValue(FormatRound(objRs2.Rows(j).Item("Amt") & "", False, False))
                                End If

                                ExcelCell = ExcelRow.CreateCell(6)
                                ExcelCell.CellStyle = style_6_2
                                ' Line amount is quantity times unit price, e.g. 3 × 12.5 = 37.5,
                                ' computed with CDbl_X and passed through FormatRound for display.
                                ' The unformatted product is what goes into sum(7).
                                If objRs2.Rows(j).Item("Amt") & "" <> "" Then
                                    ExcelCell.SetCellValue(FormatRound(CDbl_X(objRs2.Rows(j).Item("Qty")) * CDbl_X(objRs2.Rows(j).Item("Amt")) & "", False, False))
                                End If

                                Dim ee, ff, gg As String
                                ee = "" : ff = "" : gg = ""
                                ExcelCell = ExcelRow.CreateCell(7)
                                ExcelCell.CellStyle = style_6_1
                                ' Column 7 holds fun_單位換算's text for the quantity, using the unit
                                ' pair (單位, UnitQtyName) and UnitQty. ee and ff go in as empty
                                ' strings and are not read afterwards.
                                gg = fun_單位換算(objRs2.Rows(j).Item("Qty"), objRs2.Rows(j).Item("UnitQty"), objRs2.Rows(j).Item("單位"), objRs2.Rows(j).Item("UnitQtyName"), ee, ff)
                                ExcelCell.SetCellValue(gg)

                                ' Totals accumulate per order; sum(7) grows only for lines with a
                                ' non-blank amount.
                                sum(4) = sum(4) + CDbl_X(objRs2.Rows(j).Item("Qty"))
                                If objRs2.Rows(j).Item("Amt") & "" <> "" Then
                                    sum(7) = sum(7) + CDbl_X(objRs2.Rows(j).Item("Qty")) * CDbl_X(objRs2.Rows(j).Item("Amt"))
                                End If
                                ' Every line counts at least one unit, so a 96-point line totals 4
                                ' with the 3 added above.
                                nLineCount = nLineCount + 1

                                ' The next row is created in advance; after the last line it
                                ' receives the totals.
                                nPageNo = nPageNo + 1
                                ExcelRow = sheet1.CreateRow(nPageNo)
                                If ComboprnType.SelectedValue = "1" Then
                                    ProgressBar1.Value += 1
                                End If
                                ' Page-fit check before the next line. a is extra room (4 units)
                                ' reserved when the next line may be tall.
                                If j <> objRs2.Rows.Count - 1 Then
                                    Dim a As Integer = 0

                                    ' a becomes 4 when the next line falls under the tall-row rule
                                    ' and either its item has a picture or the current line has a
                                    ' remark.
                                    If PuC56 = "A" Or objRs2.Rows(j + 1).Item("ps1") & "" <> "" Then
                                        If fun_ItemImage(objRs2.Rows(j + 1).Item("C01") & "") Then
                                            a = 4
                                        ElseIf objRs2.Rows(j).Item("ps1") & "" <> "" Then
                                            a = 4
                                        End If
                                    End If

                                    ' When the next line is the order's last, the footer room
                                    ' nManLine is added as well, so the last line, totals and
                                    ' signature stay together. Example: nLineCount 27 with a 0
                                    ' gives 27 + 4 = 31 < 33 and continues, while 29 + 4 = 33
                                    ' forces a new page.
                                    If j + 1 = objRs2.Rows.Count - 1 Then
                                        If (nLineCount + nManLine + a) >= nMaxLine Then
                                            bolFirst = True
                                            ' The rest of the page is filled with blank 24-point
                                            ' rows and a break is set before row nNo. Example:
                                            ' nPageNo 40 and nLineCount 30 give nNo = 43. Rows
                                            ' 40–43 are created, the break goes after row 42, and
                                            ' the next header starts on row 43.
                                            nNo = nPageNo + (nMaxLine - nLineCount)

                                            For k As Integer = nPageNo To nNo
                                                ExcelRow = sheet1.CreateRow(k)
                                                ExcelRow.HeightInPoints = 24
                                            Next
                                            nPageNo = nNo
                                            sheet1.SetRowBreak(nPageNo - 1)
                                        End If
                                    Else
                                        ' For other lines only the possibly tall next line is
                                        ' reserved. Example: nLineCount 30 with a 4 gives 34 >= 33
                                        ' and breaks, while with a 0 it gives 30 and continues.
                                        If (nLineCount + a) >= nMaxLine Then
                                            bolFirst = True
                                            nNo = nPageNo + (nMaxLine - nLineCount)

                                            For k As Integer = nPageNo To nNo
                                                ExcelRow = sheet1.CreateRow(k)
                                                ExcelRow.HeightInPoints = 24
                                            Next
                                            nPageNo = nNo
                                            sheet1.SetRowBreak(nPageNo - 1)
                                        End If
                                    End If
                                Else
                                    ' After the last line comes the totals row: the quantity total
                                    ' in column 2 and the amount total in column 6.
                                    str = fw("數量合計：")
                                    ExcelCell = ExcelRow.CreateCell(1)
                                    ExcelCell.CellStyle = style_Sec
                                    ExcelCell.SetCellValue(str)
                                    ExcelCell = ExcelRow.CreateCell(2)
                                    ExcelCell.CellStyle = style_headDate
                                    ExcelCell.SetCellValue(FormatRound(CStr(sum(4)), False, False))

                                    str = fw("採購金額：")
                                    ExcelCell = ExcelRow.CreateCell(4)
                                    ExcelCell.CellStyle = style_fir
                                    ExcelCell.SetCellValue(str)
                                    setCellDataType(sheet1, nPageNo, 4, nPageNo, 5)

                                    ExcelCell = ExcelRow.CreateCell(6)
                                    ExcelCell.CellStyle = style_headDate
                                    ExcelCell.SetCellValue(FormatRound(CStr(sum(7)), False, False))
                                    ExcelRow.HeightInPoints = 24

                                    ' A deposit row is added only when C25 converts to a number
                                    ' above zero; a blank or zero value prints nothing.
                                    If CDbl_X(strMemo) > 0 Then
                                        nPageNo = nPageNo + 1
                                        ExcelRow = sheet1.CreateRow(nPageNo)

                                        str = fw("")
                                        ExcelCell = ExcelRow.CreateCell(1)
                                        ExcelCell.CellStyle = style_Sec
                                        ExcelCell.SetCellValue(str)

                                        ExcelCell = ExcelRow.CreateCell(2)
                                        ExcelCell.CellStyle = style_headDate

                                        str = fw("預付訂金：")
                                        ExcelCell = ExcelRow.CreateCell(4)
                                        ExcelCell.CellStyle = style_fir
                                        ExcelCell.SetCellValue(str)
                                        setCellDataType(sheet1, nPageNo, 4, nPageNo, 5)

                                        ExcelCell = ExcelRow.CreateCell(6)
                                        ExcelCell.CellStyle = style_headDate
                                        ExcelCell.SetCellValue(FormatRound(strMemo, False, False))
                                        ExcelRow.HeightInPoints = 24
                                    End If
                                    nPageNo = nPageNo + 1
                                    ExcelRow = sheet1.CreateRow(nPageNo)
                                    ExcelRow.HeightInPoints = 24

                                    ' Blank rows push the signature line down toward the page
                                    ' bottom. Example: nLineCount 20 gives nNo = nPageNo + 33 −
                                    ' (20 + 3) = nPageNo + 10. When the count already reaches
                                    ' nMaxLine, no padding is added.
                                    If nMaxLine - nLineCount > 0 Then
                                        nNo = nPageNo + (nMaxLine - (nLineCount + (nManLine - 1)))

                                        For k As Integer = nPageNo To nNo
                                            ExcelRow = sheet1.CreateRow(k)
                                            ExcelRow.HeightInPoints = 24
                                        Next

                                        nPageNo = nNo
                                    End If
                                    ' Now that this order's page count is known, each saved header
                                    ' row gets its number, e.g. "頁： 2/3" for the second of three
                                    ' pages. GetCell(4) finds the cell created empty in the staff
                                    ' row.
                                    For k As Integer = 0 To CellList.Count - 1
                                        str = fw("頁： ") & k + 1 & "/" & CellList.Count
                                        ExcelCell = sheet1.GetRow(CellList(k)).GetCell(4)
                                        ExcelCell.SetCellValue(str)
                                    Next

                                End If

                            Next
                            ' Signature line with three blanks: review, prepared by and received.
                            ' It is written on the current row, across two rows and all columns,
                            ' and two blank rows then separate it from the next order. It is
                            ' written even when the order has no item lines.
                            str = ""
                            str = str + fw("審    核 ______________") + Space(4)
                            str = str + fw("製    表 ______________") + Space(4)
                            str = str + fw("簽    收 ______________")


                            ExcelCell = ExcelRow.CreateCell(0)
                            ExcelCell.CellStyle = style_Third
                            ExcelCell.SetCellValue(str)
                            setCellDataType(sheet1, nPageNo, 0, nPageNo + 1, nM)
                            nPageNo = nPageNo + 1
                            ExcelRow = sheet1.CreateRow(nPageNo)
                            ExcelRow.HeightInPoints = 24

                            nPageNo = nPageNo + 1
                            ExcelRow = sheet1.CreateRow(nPageNo)
                            ExcelRow.HeightInPoints = 24

                        Catch ex As Exception
                            ' Re-raises through the VB Err object so the error reaches the outer
                            ' Catch; the Finally disposes objRs2 before that.
                            Err.Description = Err.Description
                            Err.Raise(1)
                        Finally
                            objRs2.Dispose()
                        End Try
                        ' In range mode the bar advances once per finished order.
                        If ComboprnType.SelectedValue = "2" Then
                            ProgressBar1.Value += 1
                        End If
                        ' Per-order state is reset so the next order starts with fresh totals and
                        ' its own page header.
                        sum(4) = 0
                        sum(7) = 0
                        lpage = 1
                        bolFirst = True
                    Next

                    ' Portrait page, paper size code 9, centred horizontally. FitToPage is off, so
                    ' the 100 percent scale applies and FitWidth/FitHeight have no effect.
                    sheet1.PrintSetup.PaperSize = 9
                    sheet1.PrintSetup.Landscape = False
                    sheet1.VerticallyCenter = False
                    sheet1.HorizontallyCenter = True
                    sheet1.PrintSetup.FitWidth = 1
                    sheet1.PrintSetup.FitHeight = 1
                    sheet1.FitToPage = False
                    sheet1.PrintSetup.Scale = 100

                    ' Gridlines show on screen but not in print; margins are 0.3 inch on every
                    ' side.
                    sheet1.DisplayGridlines = True
                    sheet1.IsPrintGridlines = False
                    sheet1.SetMargin(MarginType.TopMargin, 0.3)
                    sheet1.SetMargin(MarginType.LeftMargin, 0.3)
                    sheet1.SetMargin(MarginType.RightMargin, 0.3)
                    sheet1.SetMargin(MarginType.BottomMargin, 0.3)

                    ' Widths are in 1/256 of a character, e.g. 1280 is 5 characters and 6912 is
                    ' 27. Picture mode (PuC56 "A") widens column 1 so the image and the padded
                    ' code fit. PuC756 "B" sets column 7, the unit conversion, to width 0, hiding
                    ' it, and gives its space to the name and amount columns.
                    If PuC56 = "A" Then
                        If PuC756 = "B" Then
                            sheet1.SetColumnWidth(0, 1280)
                            sheet1.SetColumnWidth(1, 6912)
                            sheet1.SetColumnWidth(2, 7168)
                            sheet1.SetColumnWidth(3, 1536)
                            sheet1.SetColumnWidth(4, 1536)
                            sheet1.SetColumnWidth(5, 1536)
                            sheet1.SetColumnWidth(6, 3328)
                            sheet1.SetColumnWidth(7, 0)
                        Else
                            sheet1.SetColumnWidth(0, 1280)
                            sheet1.SetColumnWidth(1, 6400)
                            sheet1.SetColumnWidth(2, 5376)
                            sheet1.SetColumnWidth(3, 1536)
                            sheet1.SetColumnWidth(4, 1536)
                            sheet1.SetColumnWidth(5, 1536)
                            sheet1.SetColumnWidth(6, 2816)
                            sheet1.SetColumnWidth(7, 2816)
                        End If
                    Else
                        If PuC756 = "B" Then
                            sheet1.SetColumnWidth(0, 1280)
                            sheet1.SetColumnWidth(1, 4096)
                            sheet1.SetColumnWidth(2, 8448)
                            sheet1.SetColumnWidth(3, 1792)
                            sheet1.SetColumnWidth(4, 1792)
                            sheet1.SetColumnWidth(5, 1792)
                            sheet1.SetColumnWidth(6, 4608)
                            sheet1.SetColumnWidth(7, 0)
                        Else
                            sheet1.SetColumnWidth(0, 1280)
                            sheet1.SetColumnWidth(1, 4096)
                            sheet1.SetColumnWidth(2, 7936)
                            sheet1.SetColumnWidth(3, 1536)
                            sheet1.SetColumnWidth(4, 1536)
                            sheet1.SetColumnWidth(5, 1536)
                            sheet1.SetColumnWidth(6, 3072)
                            sheet1.SetColumnWidth(7, 2816)
                        End If
                    End If

                    ' The workbook is serialized to memory first, and the bytes are then written
                    ' to disk in a single call.
                    excel.Write(ms)
                    ms.Flush()
                    ms.Position = 0
                    Dim ttBy() As Byte = ms.ToArray
                    ' Interactive runs get a millisecond timestamp name under TEMP, so repeated
                    ' runs do not collide. Non-interactive runs reuse Excel\Purchase_Temp.xls
                    ' every time.
                    If bolShow Then
                        strXls = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    Else
                        strXls = Apppath & "\Excel\Purchase_Temp.xls"
                    End If

                    ' FileMode.Create truncates an existing file; if the file is open elsewhere
                    ' this throws, and the error is re-raised below.
                    Dim fs As FileStream = New FileStream(strXls, FileMode.Create)
                    fs.Write(ttBy, 0, ttBy.Length)
                    fs.Flush()
                    fs.Close()
                Catch ex As Exception
                    ' Errors from building or saving are re-raised, but the Finally below still
                    ' runs before the outer Catch sees them.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' This runs on success and on error alike. Interactive mode asks
                    ' pub_open_prnExcel to open strXls through X1 and raises its error text if
                    ' that fails; otherwise X1 is hidden and quit.
                    If bolShow = True Then
                        Dim strErr As String = ""
                        If pub_open_prnExcel(X1, strXls, strErr) = False Then
                            Err.Description = strErr
                            Err.Raise(1)
                        End If
                    Else
                        X1.Visible = False
                        X1.Quit()
                    End If
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
            ' The Finally still runs after Exit Sub, so the buttons and progress bar are restored
            ' on every path.
            Exit Sub
        Catch ex As Exception
            ' Every error raised above ends here and is shown to the user; nothing propagates to
            ' the caller.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            Button1.Visible = True
            Button2.Visible = True
            btnSendMail.Visible = True

            ProgressBar1.Visible = False

            ' The header table is disposed last, after both queries and the workbook are finished.
            objRs.Dispose()

        End Try
    End Sub


End Class
