' Exports the purchase orders of one supplier to an .xls workbook built with NPOI's HSSF classes
' and saves it to a given folder. subPrint4New filters the order headers by supplier code. For
' each order it queries the detail lines, then writes onto a single sheet a header block, the line
' rows, the totals, the page numbers and a signature block. Pages are measured in 24-point row
' units against a budget of 33 per page; when the next line would not fit, blank rows are padded
' and a row break is inserted. Form controls choose the price source, the sort order and the
' optional note rows, and Fun_Days settings choose image use and column widths. Failures, apart
' from adding an item picture, are re-raised through Err and end in the one ShowMsg call at the
' bottom.
Imports NPOI.HSSF
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports System.IO

Partial Public Class frmPurchasePrn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dt holds order header rows and must supply the columns read below: C02 supplier, A01 order
    ''' number, Sname, C01 date, C05, C08, EmpName, C25, C30 and C31. sSup selects the rows to
    ''' export. by_檔案存放位置 is the target folder, with no trailing separator, because "\{0}.xls" is
    ''' appended to it.
    ''' </summary>
    Private Sub subPrint4New(ByVal dt As DataTable, ByVal sSup As String, ByVal by_檔案存放位置 As String)
        Dim strSQL As String = ""
        Dim s標頭 As String = ""

        Dim s單位 As String = ""

        Dim s儲存檔名 As String = ""

        Dim dt單頭 As New DataTable

        Try
            ' Only slots 4 (quantity total) and 7 (amount total) are used. Both are cleared after
            ' each order, so the totals are per order.
            Dim dSum(7) As Double
            cPrnNum = Fun_Days.FormatData
            Dim sTitle As String = Fun_frmAuto.fw("《 採 購 明 細 表 》")
            ' An empty store name is replaced by a prompt text. The bracketed company line and the
            ' title are joined by a newline, which c_Style_Title's WrapText turns into two lines
            ' inside the tall title row.
            Dim s公司抬頭 As String = "【" & IIf(Fun_Days.PuStoreName.Trim = "", Fun_frmAuto.fw("請至[設定]輸入公司名稱"), Fun_Days.PuStoreName.Trim) & "】" & Fun_Days.strNewLine & sTitle
            Dim nStart As Integer = 0
            Dim nDataStart As Integer = 1

            ' CopyToDataTable throws when no row matches, so a supplier with no orders ends in the
            ' outer Catch rather than in the Else branch further down. dt單頭 then still refers to
            ' the empty table created above, which keeps the Dispose in Finally valid.
            dt單頭 = dt.AsEnumerable.Where(Function(p) (p.Field(Of String)("C02") = sSup)).CopyToDataTable

            If dt單頭.Rows.Count > 0 Then

                Try
                    Dim nRow_S As Integer = 0
                    Dim nRow_E As Integer = 0
                    Dim bPrnTitle As Boolean = True

                    ' All styles and fonts are created once per workbook and shared by every cell.
                    ' HSSF limits how many styles a file may hold, so they are not created per
                    ' cell.
                    Dim workbook As New HSSFWorkbook
                    Dim s As MemoryStream = New MemoryStream
                    Dim sheet As HSSFSheet = workbook.CreateSheet
                    Dim dataFormat As HSSFDataFormat = workbook.CreateDataFormat
                    Dim formatTxt As HSSFDataFormat = workbook.CreateDataFormat

                    ' FontTitle is 16 pt bold, FontText1 is 12 pt bold and FontText2 is 12 pt
                    ' regular. FontBar is the barcode font used only by c_Style_Data21.
                    Dim FontTitle As IFont = workbook.CreateFont
                    Fun_Excel.fun_excel_font(FontTitle, 16, True, 0)
                    Dim FontText1 As IFont = workbook.CreateFont
                    Fun_Excel.fun_excel_font(FontText1, 12, True, 0)
                    Dim FontText2 As IFont = workbook.CreateFont
                    Fun_Excel.fun_excel_font(FontText2, 12, False, 0)

                    Dim FontBar As IFont = workbook.CreateFont
                    Fun_Excel.fun_excel_fontBarcod(FontBar, 10, False, 0)

                    Dim c_Style_Title1 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_Title1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_Title1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    c_Style_Title1.SetFont(FontTitle)

                    Dim c_Style_Title As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_Title.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_Title.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    c_Style_Title.SetFont(FontTitle)
                    c_Style_Title.WrapText = True

                    Dim c_Style_data1 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_data1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_data1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    c_Style_data1.SetFont(FontText1)

                    Dim c_Style_data2 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_data2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_data2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    ' The number-format string comes from Fun_Days.FormatData. The same string is
                    ' also stored in cPrnNum above.
                    c_Style_data2.DataFormat = dataFormat.GetFormat(Fun_Days.FormatData)
                    c_Style_data2.SetFont(FontText1)

                    Dim c_Style_data4 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_data4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_data4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    c_Style_data4.SetFont(FontText1)

                    Dim c_Style_data5 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_data5.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_data5.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    c_Style_data5.DataFormat = dataFormat.GetFormat(Fun_Days.FormatData)
                    c_Style_data5.SetFont(FontText1)

                    Dim c_Style_data3 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_data3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_data3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    c_Style_data3.SetFont(FontText1)

                    ' The ItemTitle styles frame the column-title row. ItemTitle3 has only top and
                    ' bottom borders, so the left-aligned title cells join into one band while the
                    ' right-aligned numeric titles keep full boxes.
                    Dim c_Style_ItemTitle1 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_ItemTitle1.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle1.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle1.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_ItemTitle1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    c_Style_ItemTitle1.SetFont(FontTitle)

                    Dim c_Style_ItemTitle2 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_ItemTitle2.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle2.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle2.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle2.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_ItemTitle2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    c_Style_ItemTitle2.SetFont(FontText1)

                    Dim c_Style_ItemTitle3 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_ItemTitle3.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle3.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_ItemTitle3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    c_Style_ItemTitle3.SetFont(FontText1)

                    Dim c_Style_ItemTitle4 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_ItemTitle4.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle4.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle4.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle4.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    c_Style_ItemTitle4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_ItemTitle4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    c_Style_ItemTitle4.SetFont(FontText2)

                    ' The Data1x styles are for detail rows, each with a hair-line bottom border.
                    ' Data13 adds wrapping so a name plus remark can span several lines. Data14
                    ' applies the numeric format to quantity, price and amount.
                    Dim c_Style_Data11 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_Data11.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_Data11.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    c_Style_Data11.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    c_Style_Data11.SetFont(FontText2)

                    Dim c_Style_Data12 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_Data12.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_Data12.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    c_Style_Data12.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    c_Style_Data12.SetFont(FontText2)

                    Dim c_Style_Data13 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_Data13.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_Data13.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    c_Style_Data13.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    c_Style_Data13.WrapText = True
                    c_Style_Data13.SetFont(FontText2)

                    Dim c_Style_Data14 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_Data14.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_Data14.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    c_Style_Data14.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    c_Style_Data14.DataFormat = dataFormat.GetFormat(Fun_Days.FormatData)
                    c_Style_Data14.SetFont(FontText2)
                    '條碼用_BAR
                    Dim c_Style_Data21 As HSSFCellStyle = workbook.CreateCellStyle
                    c_Style_Data21.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    c_Style_Data21.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    c_Style_Data21.SetFont(FontBar)

                    ' R1 always points at the row that the next write goes to. Each block below
                    ' advances nStart and recreates R1 before writing.
                    Dim R1 As IRow = sheet.CreateRow(nStart)

                    ' nC = 7 is the last column index. Full-width cells are passed to
                    ' setCellDataType spanning from their own column to nC.
                    Dim nC As Integer = 7
                    bPrnTitle = True
                    Dim sAmt期初預付 As String = ""
                    ' Orders are written one after another on the same sheet. nCW, dtX and the
                    ' per-order state are rebuilt in each pass, so page numbering restarts for
                    ' each order.
                    For i As Integer = 0 To dt單頭.Rows.Count - 1
                        Dim dtX As New DataTable
                        Dim cell As HSSFCell = Nothing
                        Try
                            ' The price column comes from one of three sources. ComboAmtType "1"
                            ' takes the line's own C04, "2" takes the item master's C09, and any
                            ' other value selects an empty string, which leaves the price and
                            ' amount cells blank and the amount total at 0.
                            If ComboAmtType.SelectedValue.ToString = "1" Then
                                strSQL = " select a.A03,a.C01,b.C01 as C01name,"
                                strSQL = strSQL & " a.C02,a.C03 as Qty,a.C04 as amt"
                            ElseIf ComboAmtType.SelectedValue.ToString = "2" Then
                                strSQL = " select a.A03,a.C01,b.C01 as C01name,"
                                strSQL = strSQL & " a.C02,a.C03 as Qty,b.C09 as amt"
                            Else
                                strSQL = " select a.A03,a.C01,b.C01 as C01name,"
                                strSQL = strSQL & " a.C02,a.C03 as Qty,'' as amt"
                            End If

                            ' The unit name comes from TBA105 through MLogin.Ft_IIF_Isnull with ''
                            ' as the second argument. TBA115 supplies the packaging unit name and
                            ' factor that are later passed to fun_單位換算.
                            strSQL = strSQL & "," & MLogin.Ft_IIF_Isnull("c.C01", "''") & " as 單位,"
                            strSQL = strSQL & "d.C01 as UnitQtyName,"
                            strSQL = strSQL & "d.C04 as UnitQty,"
                            strSQL = strSQL & " a.C07 as ps1"
                            ' Left joins keep every detail line of TBB023 even when its item, unit
                            ' or packaging record is missing. In that case the joined columns come
                            ' back empty.
                            strSQL = strSQL & " from (((TBB023 a left join TBA011 b on a.C01=b.A01)"
                            strSQL = strSQL & " left join TBA105 c on b.C07=c.A01)"
                            strSQL = strSQL & " left join TBA115 d on b.C58=d.A01)"

                            strSQL = strSQL & " where a.A01={0} "

                            ' Orderby is appended after the chosen sort column. Any ComboOrder
                            ' value other than 1 to 4 adds no ORDER BY clause, so the row order is
                            ' whatever the database returns.
                            Select Case ComboOrder.SelectedValue
                                Case "1"
                                    strSQL = strSQL & " order by a.A03 " & Orderby
                                Case "2"
                                    strSQL = strSQL & " order by b.A01 " & Orderby
                                Case "3"
                                    strSQL = strSQL & " order by b.C30 " & Orderby
                                Case "4"
                                    strSQL = strSQL & " order by b.C01 " & Orderby
                            End Select

                            ' The order number of the current header row is passed through
                            ' Fun_Days.SqlInsert and placed into the {0} placeholder.
                            ' String.Format is applied to the whole statement at this point.
                            strSQL = String.Format(strSQL, Fun_Days.SqlInsert(dt單頭.Rows(i).Item("A01"), False))

                            ' The shared Fun_Days.AdoConn1 command and adapter are reused for each
                            ' order, and Fill loads all detail lines into dtX at once.
                            Fun_Days.AdoConn1.objCmd.CommandText = strSQL
                            Fun_Days.AdoConn1.objAdapt.SelectCommand = Fun_Days.AdoConn1.objCmd
                            Fun_Days.AdoConn1.objAdapt.Fill(dtX)

                            ' C25 is printed as a prepaid deposit under the totals only when it
                            ' converts to a value above 0.
                            sAmt期初預付 = dt單頭.Rows(i).Item("C25") & ""
                            ' nCW records the row of each page's "buyer" line, whose column-4 cell
                            ' receives "page v/N" once the order's page count is known.
                            Dim nCW As New List(Of Integer)

                            ' If an order has no detail lines, this loop does not run. No header
                            ' is written for it, and only the signature row and two blank rows are
                            ' added.
                            For nD As Integer = 0 To dtX.Rows.Count - 1
                                ' bPrnTitle is true at the start of each order and again after
                                ' each page break. The full header block is therefore repeated at
                                ' the top of every page.
                                If bPrnTitle Then

                                    ' nMaxLine is the page budget in 24-point units. nManLine is
                                    ' the number of units kept free on the final page for the
                                    ' totals and closing lines.
                                    nMaxLine = 33
                                    nManLine = 4

                                    Dim bolImg As Boolean = False
                                    ' The logo is read from the Image folder under Apppath and
                                    ' always added as JPEG. A logo makes the title row 72 pt
                                    ' instead of 48 pt.
                                    If My.Computer.FileSystem.FileExists(Fun_Days.Apppath + "\Image\" + Fun_Days.PuIMGLOG_001) Then
                                        bolImg = True
                                        Dim imgboo00() As Byte = System.IO.File.ReadAllBytes(Fun_Days.Apppath + "\Image\" + Fun_Days.PuIMGLOG_001)
                                        Dim pictureIdx As Integer = workbook.AddPicture(imgboo00, PictureType.JPEG)
                                        Dim patriarch As HSSFPatriarch = sheet.CreateDrawingPatriarch
                                        Dim anchor As Object
                                        ' HSSF anchor offsets are fractions of a cell out of 1024
                                        ' horizontally and 256 vertically, so the logo runs from
                                        ' column 0 into column 1. With PuC56 "A", column 1 is at
                                        ' least 6400 wide, and 350/1024 of that is about 2188.
                                        ' Otherwise the column is 4096 wide, and 600/1024 of it is
                                        ' 2400, so the logo ends up about the same width.
                                        If Fun_Days.PuC56 = "A" Then
                                            anchor = New HSSFClientAnchor(20, 10, 350, 245, 0, nStart, 1, nStart)
                                        Else
                                            anchor = New HSSFClientAnchor(20, 10, 600, 245, 0, nStart, 1, nStart)
                                        End If
                                        Dim pict As HSSFPicture = patriarch.CreatePicture(anchor, pictureIdx)

                                        R1.HeightInPoints = 72
                                    Else
                                        R1.HeightInPoints = 48
                                    End If

                                    ' The title goes in column 1 and spans to nC, which leaves
                                    ' column 0 free under the logo.
                                    cell = R1.CreateCell(1)
                                    cell.CellStyle = c_Style_Title
                                    cell.SetCellValue(s公司抬頭)
                                    setCellDataType(sheet, nStart, 1, nStart, nC)

                                    nStart = nStart + 1
                                    R1 = sheet.CreateRow(nStart)
                                    R1.HeightInPoints = 24

                                    ' Each header row splits the same way: left text in columns 0
                                    ' to 3 and right text in columns 4 to nC.
                                    s標頭 = Fun_frmAuto.fw("廠商：") & dt單頭.Rows(i).Item("C02").ToString.Trim & dt單頭.Rows(i).Item("Sname").ToString.Trim
                                    cell = R1.CreateCell(0)
                                    cell.CellStyle = c_Style_data1
                                    cell.SetCellValue(s標頭)
                                    setCellDataType(sheet, nStart, 0, nStart, 3)

                                    s標頭 = Fun_frmAuto.fw("列印日期：") & Fun_Days.Cdays
                                    cell = R1.CreateCell(4)
                                    cell.CellStyle = c_Style_data4
                                    cell.SetCellValue(s標頭)
                                    setCellDataType(sheet, nStart, 4, nStart, nC)

                                    nStart = nStart + 1
                                    R1 = sheet.CreateRow(nStart)
                                    R1.HeightInPoints = 24

                                    ' The + operator mixes with & here. The order number and date
                                    ' are concatenated as text for this line.
                                    s標頭 = Fun_frmAuto.fw("單號：") + dt單頭.Rows(i).Item("A01") & "  " & Fun_frmAuto.fw("採購日期：") + dt單頭.Rows(i).Item("C01")

                                    cell = R1.CreateCell(0)
                                    cell.CellStyle = c_Style_data1
                                    cell.SetCellValue(s標頭)
                                    setCellDataType(sheet, nStart, 0, nStart, 3)

                                    ' The order number wrapped in asterisks is shown in the
                                    ' barcode font beside the order number line.
                                    s標頭 = "*" + dt單頭.Rows(i).Item("A01") & "*"

                                    cell = R1.CreateCell(4)
                                    cell.CellStyle = c_Style_Data21
                                    cell.SetCellValue(s標頭)
                                    setCellDataType(sheet, nStart, 4, nStart, nC)

                                    nStart = nStart + 1
                                    R1 = sheet.CreateRow(nStart)
                                    R1.HeightInPoints = 24

                                    ' With PuC18 "B", the buyer's trimmed C08 code and a space are
                                    ' placed before EmpName.
                                    s標頭 = Fun_frmAuto.fw("採購人員：") + IIf(Fun_Days.PuC18 = "B", Fun_App10.Trim(dt單頭.Rows(i).Item("C08") & "") + " ", "") + dt單頭.Rows(i).Item("EmpName")
                                    cell = R1.CreateCell(0)
                                    cell.CellStyle = c_Style_data1
                                    cell.SetCellValue(s標頭)
                                    setCellDataType(sheet, nStart, 0, nStart, 3)

                                    ' This cell is left empty on purpose. The page-number loop at
                                    ' the end of the order fills it through
                                    ' sheet.GetRow(nCW(v)).GetCell(4), which depends on the cell
                                    ' being created here.
                                    cell = R1.CreateCell(4)
                                    cell.CellStyle = c_Style_data4
                                    setCellDataType(sheet, nStart, 4, nStart, nC)
                                    nCW.Add(nStart)

                                    nStart = nStart + 1
                                    R1 = sheet.CreateRow(nStart)
                                    R1.HeightInPoints = 24

                                    s標頭 = Fun_frmAuto.fw("備註：") & Fun_App10.Trim(dt單頭.Rows(i).Item("C05") & "")
                                    cell = R1.CreateCell(0)
                                    cell.CellStyle = c_Style_data1
                                    cell.SetCellValue(s標頭)
                                    setCellDataType(sheet, nStart, 0, nStart, nC)

                                    ' Each checked box adds one note row, and nRow_S is raised by
                                    ' 1 for each of them below so the page budget stays correct.
                                    If CheckBox1.Checked = True Then
                                        nStart = nStart + 1
                                        R1 = sheet.CreateRow(nStart)
                                        R1.HeightInPoints = 24

                                        s標頭 = Fun_frmAuto.fw("註2：") & Fun_App10.Trim(dt單頭.Rows(i).Item("C30") & "")
                                        cell = R1.CreateCell(0)
                                        cell.CellStyle = c_Style_data1
                                        cell.SetCellValue(s標頭)
                                        setCellDataType(sheet, nStart, 0, nStart, nC)
                                    End If

                                    If CheckBox2.Checked = True Then
                                        nStart = nStart + 1
                                        R1 = sheet.CreateRow(nStart)
                                        R1.HeightInPoints = 24

                                        s標頭 = Fun_frmAuto.fw("註3：") & Fun_App10.Trim(dt單頭.Rows(i).Item("C31") & "")
                                        cell = R1.CreateCell(0)
                                        cell.CellStyle = c_Style_data1
                                        cell.SetCellValue(s標頭)
                                        setCellDataType(sheet, nStart, 0, nStart, nC)
                                    End If


                                    ' The unit title in column 4 is shown only when PuC101 is "A",
                                    ' which matches the rule for filling the unit cells in the
                                    ' detail rows.
                                    nStart = nStart + 1
                                    R1 = sheet.CreateRow(nStart)
                                    R1.HeightInPoints = 24

                                    cell = R1.CreateCell(0)
                                    cell.CellStyle = c_Style_ItemTitle3
                                    cell.SetCellValue(Fun_frmAuto.fw("序"))
                                    cell = R1.CreateCell(1)
                                    cell.CellStyle = c_Style_ItemTitle3
                                    cell.SetCellValue(Fun_frmAuto.fw("商品代號"))
                                    cell = R1.CreateCell(2)
                                    cell.CellStyle = c_Style_ItemTitle3
                                    cell.SetCellValue(Fun_frmAuto.fw("商品名稱"))
                                    cell = R1.CreateCell(3)
                                    cell.CellStyle = c_Style_ItemTitle2
                                    cell.SetCellValue(Fun_frmAuto.fw("數量"))
                                    cell = R1.CreateCell(4)
                                    cell.CellStyle = c_Style_ItemTitle3
                                    If Fun_Days.PuC101 = "A" Then
                                        cell.SetCellValue(Fun_frmAuto.fw("單位"))
                                    End If

                                    cell = R1.CreateCell(5)
                                    cell.CellStyle = c_Style_ItemTitle2
                                    cell.SetCellValue(Fun_frmAuto.fw("單價"))
                                    cell = R1.CreateCell(6)
                                    cell.CellStyle = c_Style_ItemTitle2
                                    cell.SetCellValue(Fun_frmAuto.fw("金額"))
                                    cell = R1.CreateCell(7)
                                    cell.CellStyle = c_Style_ItemTitle3
                                    cell.SetCellValue(Fun_frmAuto.fw("數量備註"))

                                    ' After the column titles, R1 moves to the first detail row of
                                    ' the page.
                                    nStart = nStart + 1
                                    R1 = sheet.CreateRow(nStart)
                                    R1.HeightInPoints = 24
                                    nDataStart = nDataStart + 1

                                    ' nRow_S counts the header's units. Without a logo that is 48
                                    ' + 5 × 24 = 168 pt, which is 7 units; with a logo it is 72 +
                                    ' 120 = 192 pt, which is 8 units. Each note row adds 1.
                                    If bolImg Then
                                        nRow_S = 8
                                    Else
                                        nRow_S = 7
                                    End If

                                    If CheckBox1.Checked = True Then
                                        nRow_S = nRow_S + 1
                                    End If

                                    If CheckBox2.Checked = True Then
                                        nRow_S = nRow_S + 1
                                    End If
                                    bPrnTitle = False
                                End If
                                ' A detail row becomes 4 units tall (96 pt) when it shows an item
                                ' picture or has a remark in ps1. In VB, Or evaluates both sides
                                ' here.
                                If Fun_Days.PuC56 = "A" Or dtX.Rows(nD).Item("ps1") & "" <> "" Then

                                    ' The item picture file is named "Item" plus the item code,
                                    ' with no extension, in the Image folder. If reading or
                                    ' inserting it fails, the error is swallowed, and the row is
                                    ' still laid out tall with the padded code.
                                    If Fun_App10.fun_ItemImage(dtX.Rows(nD).Item("C01") & "") Then
                                        Try
                                            Dim imgboo00() As Byte = System.IO.File.ReadAllBytes(Fun_Days.Apppath + "\Image\Item" + dtX.Rows(nD).Item("C01").ToString.Trim)
                                            Dim pictureIdx As Integer = workbook.AddPicture(imgboo00, PictureType.JPEG)
                                            Dim patriarch As HSSFPatriarch = sheet.CreateDrawingPatriarch
                                            ' The picture stays inside column 1, from 20/1024 to
                                            ' 500/1024 of its width on the current row.
                                            Dim anchor As HSSFClientAnchor = New HSSFClientAnchor(20, 10, 500, 245, 1, nStart, 1, nStart)
                                            Dim pict As HSSFPicture = patriarch.CreatePicture(anchor, pictureIdx)
                                        Catch ex As Exception
                                        End Try

                                        cell = R1.CreateCell(0)
                                        cell.CellStyle = c_Style_Data11
                                        cell.SetCellValue(CStr(nD + 1))
                                        cell = R1.CreateCell(1)
                                        cell.CellStyle = c_Style_Data11
                                        ' The 28 leading spaces push the item code to the right of
                                        ' the picture area in column 1.
                                        cell.SetCellValue(Space(28) + Fun_App10.Trim(dtX.Rows(nD).Item("C01")) & "")

                                        ' A 96-pt row uses 4 units. The usual +1 at the end of the
                                        ' row plus this +3 makes 4.
                                        R1.HeightInPoints = 96
                                        nRow_S = nRow_S + 3
                                    Else
                                        cell = R1.CreateCell(0)
                                        cell.CellStyle = c_Style_Data11
                                        cell.SetCellValue(CStr(nD + 1))
                                        cell = R1.CreateCell(1)
                                        cell.CellStyle = c_Style_Data11
                                        cell.SetCellValue(Fun_App10.Trim(dtX.Rows(nD).Item("C01")) & "")
                                        ' Without a picture, a row with a remark is still 96 pt
                                        ' tall, so the wrapped name and remark in column 2 have
                                        ' room.
                                        If dtX.Rows(nD).Item("ps1") & "" <> "" Then
                                            R1.HeightInPoints = 96
                                            nRow_S = nRow_S + 3
                                        Else
                                            R1.HeightInPoints = 24
                                        End If
                                    End If
                                Else
                                    cell = R1.CreateCell(0)
                                    cell.CellStyle = c_Style_Data11
                                    cell.SetCellValue(CStr(nD + 1))
                                    cell = R1.CreateCell(1)
                                    cell.CellStyle = c_Style_Data11
                                    cell.SetCellValue(Fun_App10.Trim(dtX.Rows(nD).Item("C01")) & "")
                                    R1.HeightInPoints = 24
                                End If

                                cell = R1.CreateCell(2)
                                ' The remark is placed on a new line under the item name and shown
                                ' with the wrapping style Data13.
                                If dtX.Rows(nD).Item("ps1") & "" <> "" Then
                                    cell.SetCellValue(dtX.Rows(nD).Item("C01name") & Fun_Days.strNewLine & dtX.Rows(nD).Item("ps1").ToString.Trim)
                                    cell.CellStyle = c_Style_Data13
                                Else
                                    cell.SetCellValue(dtX.Rows(nD).Item("C01name") & "")
                                    cell.CellStyle = c_Style_Data11
                                End If

                                ' A leading space is added before the unit name when PuC101 is
                                ' "A"; otherwise the unit cell stays blank.
                                s單位 = ""
                                If Fun_Days.PuC101 = "A" Then
                                    s單位 = " " & dtX.Rows(nD).Item("單位")
                                Else
                                    s單位 = ""
                                End If
                                cell = R1.CreateCell(3)
                                cell.CellStyle = c_Style_Data14
                                cell.SetCellValue(Fun_Days.FormatRound(dtX.Rows(nD).Item("Qty"), False, False))

                                cell = R1.CreateCell(4)
                                cell.CellStyle = c_Style_Data11
                                cell.SetCellValue(s單位)

                                ' Price and amount are left blank when Amt is empty. Amount is Qty
                                ' × Amt; for example, 3 × 12.5 gives 37.5, which is also added to
                                ' dSum(7).
                                cell = R1.CreateCell(5)
                                cell.CellStyle = c_Style_Data14
                                If Fun_App10.Trim(dtX.Rows(nD).Item("Amt") & "") <> "" Then
                                    cell.SetCellValue(Fun_Days.FormatRound(dtX.Rows(nD).Item("Amt") & "", False, False))
                                End If

                                cell = R1.CreateCell(6)
                                cell.CellStyle = c_Style_Data14
                                If dtX.Rows(nD).Item("Amt") & "" <> "" Then
                                    cell.SetCellValue(Fun_Days.FormatRound(Fun_App.CDBL_X(dtX.Rows(nD).Item("Qty")) * Fun_App.CDBL_X(dtX.Rows(nD).Item("Amt")) & "", False, False))
                                End If
                                Dim sNum As String = ""
                                Dim sMemoQty As String = ""
                                Dim s採購 As String = ""
                                ' Column 7 holds the text returned by fun_單位換算 from the quantity,
                                ' the packaging factor and both unit names.
                                cell = R1.CreateCell(7)
                                cell.CellStyle = c_Style_Data12

                                s採購 = Fun_App9.fun_單位換算(dtX.Rows(nD).Item("Qty"), dtX.Rows(nD).Item("UnitQty"), dtX.Rows(nD).Item("單位"), dtX.Rows(nD).Item("UnitQtyName"), sNum, sMemoQty)
                                cell.SetCellValue(s採購)
                                ' The quantity total sums every line, including those with no
                                ' price.
                                dSum(4) = dSum(4) + Fun_App.CDBL_X(dtX.Rows(nD).Item("Qty"))
                                If dtX.Rows(nD).Item("Amt") & "" <> "" Then
                                    dSum(7) = dSum(7) + (Fun_App.CDBL_X(dtX.Rows(nD).Item("Qty")) * Fun_App.CDBL_X(dtX.Rows(nD).Item("Amt")))
                                End If
                                ' Each detail row uses 1 unit; tall rows already added 3 more
                                ' above.
                                nRow_S = nRow_S + 1

                                nStart = nStart + 1
                                R1 = sheet.CreateRow(nStart)
                                ' The progress bar advances one step per detail line, but only for
                                ' ComboprnType "1".
                                If ComboprnType.SelectedValue = "1" Then
                                    Me.ProgressBar1.Value += 1
                                End If
                                ' Before moving to the next line, the code checks whether that
                                ' line still fits on this page. nMultiRow is 4 when the next line
                                ' will be tall; otherwise it stays 0.
                                If nD <> dtX.Rows.Count - 1 Then
                                    Dim nMultiRow As Integer = 0
                                    If Fun_Days.PuC56 = "A" Or dtX.Rows(nD + 1).Item("ps1") & "" <> "" Then
                                        If Fun_App10.fun_ItemImage(dtX.Rows(nD + 1).Item("C01") & "") Then
                                            nMultiRow = 4
                                        ElseIf dtX.Rows(nD + 1).Item("ps1") & "" <> "" Then
                                            nMultiRow = 4
                                        End If

                                    End If

                                    ' If the next line is the last one, it must also leave
                                    ' nManLine units for the closing block. For example, at nRow_S
                                    ' = 29 a plain last line gives 29 + 4 + 0 = 33, which reaches
                                    ' 33 and forces a new page; at 27 it gives 31 and the line
                                    ' stays.
                                    If nD + 1 = dtX.Rows.Count - 1 Then
                                        If nRow_S + nManLine + nMultiRow >= nMaxLine Then
                                            bPrnTitle = True
                                            ' The page is padded with 33 − nRow_S blank 24-pt
                                            ' rows. For example, nRow_S = 30 creates rows nStart
                                            ' to nStart + 3, sets the break after row nStart + 2,
                                            ' and leaves row nStart + 3 to hold the next page's
                                            ' title.
                                            nRow_E = nStart + (nMaxLine - nRow_S)
                                            For j As Integer = nStart To nRow_E
                                                R1 = sheet.CreateRow(j)
                                                R1.HeightInPoints = 24
                                            Next
                                            nStart = nRow_E
                                            sheet.SetRowBreak(nStart - 1)
                                        End If
                                    Else
                                        ' A line that is not last only needs its own height to
                                        ' fit. At nRow_S = 29, a tall next line gives 29 + 4 = 33
                                        ' and moves to a new page.
                                        If nRow_S + nMultiRow >= nMaxLine Then
                                            bPrnTitle = True
                                            nRow_E = nStart + (nMaxLine - nRow_S)
                                            For j As Integer = nStart To nRow_E
                                                R1 = sheet.CreateRow(j)
                                                R1.HeightInPoints = 24
                                            Next
                                            nStart = nRow_E
                                            sheet.SetRowBreak(nStart - 1)
                                        End If
                                    End If

                                Else
                                    ' This Else branch runs on the last detail line. The quantity
                                    ' total and the amount total are written on the row just after
                                    ' that line.
                                    s標頭 = Fun_frmAuto.fw("數量合計：")
                                    cell = R1.CreateCell(1)
                                    cell.CellStyle = c_Style_data4
                                    cell.SetCellValue(s標頭)
                                    cell = R1.CreateCell(2)
                                    cell.CellStyle = c_Style_data2
                                    cell.SetCellValue(Fun_Days.FormatRound(CStr(dSum(4)), False, False))

                                    s標頭 = Fun_frmAuto.fw("採購金額：")
                                    cell = R1.CreateCell(4)
                                    cell.CellStyle = c_Style_data1
                                    cell.SetCellValue(s標頭)
                                    setCellDataType(sheet, nStart, 4, nStart, 5)

                                    cell = R1.CreateCell(6)
                                    cell.CellStyle = c_Style_data2
                                    cell.SetCellValue(Fun_Days.FormatRound(CStr(dSum(7)), False, False))
                                    R1.HeightInPoints = 24
                                    ' The deposit row reuses the total row's layout, with an empty
                                    ' label in column 1 and a style but no value in column 2.
                                    If Fun_App.CDBL_X(sAmt期初預付) > 0 Then
                                        nStart = nStart + 1
                                        R1 = sheet.CreateRow(nStart)
                                        s標頭 = Fun_frmAuto.fw("")
                                        cell = R1.CreateCell(1)
                                        cell.CellStyle = c_Style_data4
                                        cell.SetCellValue(s標頭)
                                        cell = R1.CreateCell(2)
                                        cell.CellStyle = c_Style_data2
                                        s標頭 = Fun_frmAuto.fw("預付訂金：")
                                        cell = R1.CreateCell(4)
                                        cell.CellStyle = c_Style_data1
                                        cell.SetCellValue(s標頭)
                                        setCellDataType(sheet, nStart, 4, nStart, 5)

                                        cell = R1.CreateCell(6)
                                        cell.CellStyle = c_Style_data2
                                        cell.SetCellValue(Fun_Days.FormatRound(sAmt期初預付, False, False))
                                        R1.HeightInPoints = 24
                                    End If
                                    ' The remaining page space is filled before the signature
                                    ' block. With nRow_S = 20, nRow_E is nStart + (33 − 23), so
                                    ' rows nStart to nStart + 10 are created.
                                    nStart = nStart + 1
                                    R1 = sheet.CreateRow(nStart)
                                    R1.HeightInPoints = 24
                                    If nMaxLine - nRow_S > 0 Then
                                        nRow_E = nStart + (nMaxLine - (nRow_S + (nManLine - 1)))
                                        For j As Integer = nStart To nRow_E
                                            R1 = sheet.CreateRow(j)
                                            R1.HeightInPoints = 24
                                        Next
                                        nStart = nRow_E
                                    End If
                                    ' Each recorded header row gets its page number. An order that
                                    ' spans 3 pages shows 1/3, 2/3 and 3/3.
                                    For v As Integer = 0 To nCW.Count - 1
                                        s標頭 = Fun_frmAuto.fw("頁： ") & v + 1 & "/" & nCW.Count
                                        cell = sheet.GetRow(nCW(v)).GetCell(4)
                                        cell.SetCellValue(s標頭)
                                    Next

                                End If
                            Next


                            ' The signature line is written to the current R1 and spans two rows
                            ' across all columns. Two blank rows follow to separate it from the
                            ' next order's header.
                            s標頭 = ""
                            s標頭 = s標頭 & Fun_frmAuto.fw("審    核 ______________") & Space(4)

                            s標頭 = s標頭 & Fun_frmAuto.fw("製    表 ______________") & Space(4)

                            s標頭 = s標頭 & Fun_frmAuto.fw("簽    收 ______________")
                            cell = R1.CreateCell(0)
                            cell.CellStyle = c_Style_data3
                            cell.SetCellValue(s標頭)
                            setCellDataType(sheet, nStart, 0, nStart + 1, nC)

                            nStart = nStart + 1
                            R1 = sheet.CreateRow(nStart)
                            R1.HeightInPoints = 24

                            nStart = nStart + 1
                            R1 = sheet.CreateRow(nStart)
                            R1.HeightInPoints = 24


                        Catch ex As Exception
                            ' Assigning Err.Description to itself keeps the message the Catch
                            ' placed in Err, and Err.Raise(1) reuses it. The error then leaves the
                            ' loop and reaches the outer Catch.
                            Err.Description = Err.Description
                            Err.Raise(1)
                        Finally
                            ' dtX is disposed even when the order fails part way through.
                            dtX.Dispose()
                        End Try
                        ' The totals and the header flag are reset so the next order starts with
                        ' its own header and sums.
                        dSum(4) = 0
                        dSum(7) = 0

                        nDataStart = 1
                        bPrnTitle = True
                    Next

                    ' The print settings and column widths apply to the whole sheet. They are set
                    ' once, after all orders have been written.
                    sheet.PrintSetup.PaperSize = 9
                    sheet.PrintSetup.Landscape = False
                    sheet.VerticallyCenter = False
                    sheet.HorizontallyCenter = True
                    sheet.PrintSetup.FitWidth = 1
                    sheet.PrintSetup.FitHeight = 1
                    ' With FitToPage off, the FitWidth and FitHeight values are stored but the
                    ' sheet prints at Scale 100. This keeps the row breaks set above as the page
                    ' boundaries.
                    sheet.FitToPage = False
                    sheet.PrintSetup.Scale = 100

                    ' Gridlines show on screen but do not print. The margins are in inches.
                    sheet.DisplayGridlines = True
                    sheet.IsPrintGridlines = False
                    sheet.SetMargin(MarginType.TopMargin, 0.3)
                    sheet.SetMargin(MarginType.LeftMargin, 0.3)
                    sheet.SetMargin(MarginType.RightMargin, 0.3)
                    sheet.SetMargin(MarginType.BottomMargin, 0.3)

                    ' Column widths are in 1/256 of a character width, so 1280 is 5 characters.
                    ' PuC56 "A" widens column 1 for item pictures. PuC756 "B" sets column 7 to
                    ' width 0, which hides the quantity-memo column.
                    If Fun_Days.PuC56 = "A" Then
                        If Fun_Days.PuC756 = "B" Then
                            sheet.SetColumnWidth(0, 1280)
                            sheet.SetColumnWidth(1, 6912)
                            sheet.SetColumnWidth(2, 7168)
                            sheet.SetColumnWidth(3, 1536)
                            sheet.SetColumnWidth(4, 1536)
                            sheet.SetColumnWidth(5, 1536)
                            sheet.SetColumnWidth(6, 3328)
                            sheet.SetColumnWidth(7, 0)
                        Else
                            sheet.SetColumnWidth(0, 1280)
                            sheet.SetColumnWidth(1, 6400)
                            sheet.SetColumnWidth(2, 5376)
                            sheet.SetColumnWidth(3, 1536)
                            sheet.SetColumnWidth(4, 1536)
                            sheet.SetColumnWidth(5, 1536)
                            sheet.SetColumnWidth(6, 2816)
                            sheet.SetColumnWidth(7, 2816)
                        End If
                    Else
                        If Fun_Days.PuC756 = "B" Then
                            sheet.SetColumnWidth(0, 1280)
                            sheet.SetColumnWidth(1, 4096)
                            sheet.SetColumnWidth(2, 8448)
                            sheet.SetColumnWidth(3, 1792)
                            sheet.SetColumnWidth(4, 1792)
                            sheet.SetColumnWidth(5, 1792)
                            sheet.SetColumnWidth(6, 4608)
                            sheet.SetColumnWidth(7, 0)
                        Else
                            sheet.SetColumnWidth(0, 1280)
                            sheet.SetColumnWidth(1, 4096)
                            sheet.SetColumnWidth(2, 7936)
                            sheet.SetColumnWidth(3, 1536)
                            sheet.SetColumnWidth(4, 1536)
                            sheet.SetColumnWidth(5, 1536)
                            sheet.SetColumnWidth(6, 3072)
                            sheet.SetColumnWidth(7, 2816)
                        End If
                    End If


                    ' The workbook is serialized to memory first, and the resulting bytes are then
                    ' written to disk.
                    workbook.Write(s)
                    s.Flush()
                    s.Position = 0

                    Dim Filebytes() As Byte = s.ToArray()
                    ' The file name is built from the supplier code, the name on the first order,
                    ' and a 17-digit timestamp down to milliseconds.
                    Dim s檔名 As String = "採購明細[" & sSup & "]" & dt單頭.Rows(0).Item("Sname").ToString.Trim & Format(Now, "yyyyMMddHHmmssfff")
                    Dim s檔名錯誤 As String = ""
                    ' If ReplaceData_KeyID returns False, the text it puts in s檔名錯誤 becomes the
                    ' error raised here.
                    If Not ReplaceData_KeyID(s檔名, s檔名錯誤) Then
                        Err.Description = s檔名錯誤
                        Err.Raise(1)
                    End If
                    s儲存檔名 = String.Format(by_檔案存放位置 + "\{0}.xls", s檔名)
                    ' FileMode.Create overwrites an existing file with the same name.
                    Dim fs As FileStream = New FileStream(s儲存檔名, FileMode.Create)
                    fs.Write(Filebytes, 0, Filebytes.Length)
                    fs.Flush()
                    fs.Close()
                Catch ex As Exception
                    ' An error raised inside is passed on with its description unchanged, to be
                    ' shown by the outermost Catch.
                    Err.Description = Err.Description
                    Err.Raise(1)

                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' Every error that is raised arrives here, and ShowMsg receives the form, the
            ' exception and the Err object.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' dt單頭 is disposed whether or not the export succeeded.
            dt單頭.Dispose()
        End Try

    End Sub

End Class
