' Builds an Excel .xls report of foreign purchase orders with NPOI and saves it to disk, then
' either opens it through X1 or closes X1. The single method reads matching order headers, runs
' one detail query per order, and writes each order as one or more fixed-height pages. A page-line
' budget (P_Rows against nMaxLine) decides when to pad blank rows and start a new page header.
' Quantity and amount totals follow each order's last item, then a signature line. Page labels are
' either written at once or filled in after the order is finished, depending on PuC56.
Imports System.IO

Imports NPOI
Imports NPOI.HSSF
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.POIFS.FileSystem
Imports NPOI.SS
Imports NPOI.SS.UserModel

Partial Public Class frmPurchasePrn
    Inherits Form

#Region "採購(國外)明細表"
    ''' <summary>
    ''' Writes the report into one sheet and saves it; bolShow chooses between a timestamped file
    ''' that is then opened and a fixed file after which X1 is quit. Any failure, including an empty
    ''' result, ends in ShowMsg, and the buttons and progress bar are always restored.
    ''' </summary>
    Private Sub subPrint2(ByVal bolShow As Boolean)
        Dim dt2 As New DataTable
        Dim C01, strTitle1, Sql As String
        Dim S_Line As String
        ' Only two slots are used: index 4 sums quantities and index 7 sums quantity times price
        ' for the current order; both are cleared after each order.
        Dim AryA(7) As Double
        Dim P_Rows, P_Page As Integer
        ' In PuC56 = "A" mode, holds the sheet row index of each page's page-number row, indexed
        ' by page number from 1, so labels can be filled in once the real page count is known.
        Dim sTemp(1) As String
        Dim filename As String = ""

        Try
            ' The action buttons are hidden during generation and shown again in the outer
            ' Finally, even after an error.
            Button1.Visible = False
            Button2.Visible = False
            btnSendMail.Visible = False
            If bolShow Then
                ProgressBar1.Visible = True
            End If
            ProgressBar1.Value = 0
            cPrnNum = FormatData()
            C01 = fw("《 採 購 ( 國 外 ) 明 細 表 》")
            strTitle1 = "【" & IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】" & _
                        strNewLine & C01

            ' Header query: order rows from TBB022Q with the employee name from TBA007 (joined on
            ' C08) and the supplier name from TBA006 (joined on C02); both are left joins, so
            ' orders without a match still print.
            Sql = " select a.*,b.C02 as EmpName,c.c01 as Sname from ((TBB022Q a " & _
                  " left join TBA007 b on a.C08=b.A01) " & _
                  " left join TBA006 c on a.C02=c.A01) "

            ' Mode "1" selects one order by number in TxtNo; any other mode selects orders whose
            ' C01 (printed as the purchase date) lies in the inclusive range txtD1 to txtD2.
            If ComboprnType.SelectedValue = "1" Then
                Sql = Sql & " where a.A01={0}"
                Sql = String.Format(Sql, SqlInsert(TxtNo.Text))
            Else
                Sql = Sql & " where a.c01 between {0} and {1}"
                Sql = String.Format(Sql, SqlInsert(txtD1.Text), SqlInsert(txtD2.Text))
            End If
            Sql = String.Format(Sql, SqlInsert(TxtNo.Text))
            ' The shared AdoConn1 command and adapter are reused for both the header and the
            ' detail queries, so CommandText must be set before each Fill.
            AdoConn1.objCmd.CommandText = Sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt2)
            ' With no matching order nothing is built; the Else branch raises a "no matching data"
            ' message instead.
            If dt2.Rows.Count > 0 Then
                ' In range mode the bar counts orders, with one extra step of headroom; in
                ' single-order mode it is reset later to count that order's detail lines.
                If ComboprnType.SelectedValue = "2" Then
                    ProgressBar1.Maximum = dt2.Rows.Count + 1
                    ProgressBar1.Value = 0
                End If
                Try
                    Dim P_Rows_pages As Integer
                    P_Rows = 0
                    P_Rows_pages = 0
                    P_Page = 1
                    Dim bolNewPage As Boolean
                    Dim workbook As New HSSFWorkbook
                    ' The whole workbook is written to this stream first, then copied to a byte
                    ' array and saved to the file in one write.
                    Dim ms As New MemoryStream '創建內存流,作為缓存
                    Dim sheet As HSSFSheet = workbook.CreateSheet()
                    Dim format As HSSFDataFormat = workbook.CreateDataFormat
                    Dim format_formula As HSSFDataFormat = workbook.CreateDataFormat

                    ' Four fonts: 16pt bold for the title, 12pt bold for header labels, 12pt plain
                    ' for detail lines, and a barcode font for the order-number barcode.
                    Dim font1 As IFont = workbook.CreateFont
                    fun_excel_font(font1, 16, True)
                    Dim font1_bold As IFont = workbook.CreateFont
                    fun_excel_font(font1_bold, 12, True)
                    Dim font1_S As IFont = workbook.CreateFont
                    fun_excel_font(font1_S, 12)
                    Dim font1_Barcod As IFont = workbook.CreateFont
                    fun_excel_fontBarcod(font1_Barcod, 10)

                    Dim cs As ICellStyle = workbook.CreateCellStyle()
                    cs.VerticalAlignment = VerticalAlignment.CENTER
                    cs.Alignment = HorizontalAlignment.CENTER
                    cs.SetFont(font1)
                    Dim cs_4 As ICellStyle = workbook.CreateCellStyle()
                    cs_4.VerticalAlignment = VerticalAlignment.CENTER
                    cs_4.Alignment = HorizontalAlignment.LEFT
                    cs_4.SetFont(font1_bold)
                    Dim cs_4_1 As ICellStyle = workbook.CreateCellStyle()
                    cs_4_1.VerticalAlignment = VerticalAlignment.CENTER
                    cs_4_1.Alignment = HorizontalAlignment.LEFT
                    ' Left-aligned bold label style that also applies the FormatData number
                    ' format; it is used for the two totals.
                    cs_4_1.DataFormat = format.GetFormat(FormatData)
                    cs_4_1.SetFont(font1_bold)
                    Dim cs_4_date As ICellStyle = workbook.CreateCellStyle()
                    cs_4_date.VerticalAlignment = VerticalAlignment.CENTER
                    cs_4_date.Alignment = HorizontalAlignment.RIGHT
                    cs_4_date.SetFont(font1_bold)
                    Dim cs_4_dateF As ICellStyle = workbook.CreateCellStyle()
                    cs_4_dateF.VerticalAlignment = VerticalAlignment.CENTER
                    cs_4_dateF.Alignment = HorizontalAlignment.RIGHT
                    cs_4_dateF.DataFormat = format.GetFormat(FormatData)
                    cs_4_dateF.SetFont(font1_bold)
                    Dim cs_3 As ICellStyle = workbook.CreateCellStyle()
                    cs_3.VerticalAlignment = VerticalAlignment.CENTER
                    cs_3.Alignment = HorizontalAlignment.CENTER
                    cs_3.SetFont(font1_bold)
                    Dim cs_4_t As ICellStyle = workbook.CreateCellStyle()
                    cs_4_t.BorderTop = BorderStyle.THIN
                    cs_4_t.BorderBottom = BorderStyle.THIN
                    cs_4_t.BorderLeft = BorderStyle.THIN
                    cs_4_t.BorderRight = BorderStyle.THIN
                    cs_4_t.VerticalAlignment = VerticalAlignment.CENTER
                    cs_4_t.Alignment = HorizontalAlignment.CENTER
                    cs_4_t.SetFont(font1)
                    Dim cs_4_td As ICellStyle = workbook.CreateCellStyle()
                    cs_4_td.BorderTop = BorderStyle.THIN
                    cs_4_td.BorderBottom = BorderStyle.THIN
                    cs_4_td.BorderLeft = BorderStyle.THIN
                    cs_4_td.BorderRight = BorderStyle.THIN
                    cs_4_td.VerticalAlignment = VerticalAlignment.CENTER
                    cs_4_td.Alignment = HorizontalAlignment.RIGHT
                    cs_4_td.SetFont(font1)
                    ' Column-heading style with thin top and bottom borders only, so the heading
                    ' row reads as one banded strip.
                    Dim ctitle1 As ICellStyle = workbook.CreateCellStyle()
                    ctitle1.BorderTop = BorderStyle.THIN
                    ctitle1.BorderBottom = BorderStyle.THIN
                    ctitle1.VerticalAlignment = VerticalAlignment.CENTER
                    ctitle1.Alignment = HorizontalAlignment.LEFT
                    ctitle1.SetFont(font1_bold)

                    Dim ctitle1_1 As ICellStyle = workbook.CreateCellStyle()
                    ctitle1_1.BorderTop = BorderStyle.THIN
                    ctitle1_1.BorderBottom = BorderStyle.THIN
                    ctitle1_1.BorderLeft = BorderStyle.THIN
                    ctitle1_1.BorderRight = BorderStyle.THIN
                    ctitle1_1.VerticalAlignment = VerticalAlignment.CENTER
                    ctitle1_1.Alignment = HorizontalAlignment.CENTER
                    ctitle1_1.SetFont(font1_S)
                    ' Detail-line styles share a hairline bottom border. The plain one is used for
                    ' text cells, the wrap variant for names with a remark on a second line, and
                    ' the right-aligned one with FormatData for numbers.
                    Dim cs_4_tB As ICellStyle = workbook.CreateCellStyle()
                    cs_4_tB.BorderBottom = BorderStyle.HAIR
                    cs_4_tB.VerticalAlignment = VerticalAlignment.CENTER
                    cs_4_tB.Alignment = HorizontalAlignment.LEFT
                    cs_4_tB.SetFont(font1_S)

                    Dim cs_4_tB1 As ICellStyle = workbook.CreateCellStyle()
                    cs_4_tB1.BorderBottom = BorderStyle.HAIR
                    cs_4_tB1.VerticalAlignment = VerticalAlignment.CENTER
                    cs_4_tB1.Alignment = HorizontalAlignment.LEFT
                    cs_4_tB1.WrapText = True
                    cs_4_tB1.SetFont(font1_S)

                    Dim cs_4_tB11 As ICellStyle = workbook.CreateCellStyle()
                    cs_4_tB11.BorderBottom = BorderStyle.HAIR
                    cs_4_tB11.VerticalAlignment = VerticalAlignment.CENTER
                    cs_4_tB11.Alignment = HorizontalAlignment.RIGHT
                    cs_4_tB11.DataFormat = format.GetFormat(FormatData)
                    cs_4_tB11.SetFont(font1_S)

                    ' Right-aligned barcode style used for the "*order*" text in the header.
                    Dim cs_4_Bac As ICellStyle = workbook.CreateCellStyle()
                    cs_4_Bac.VerticalAlignment = VerticalAlignment.CENTER
                    cs_4_Bac.Alignment = HorizontalAlignment.RIGHT
                    cs_4_Bac.SetFont(font1_Barcod)

                    ' rowIndex is the sheet row being written; irow always holds the row object
                    ' for rowIndex, and each advance creates the next row at 24pt.
                    Dim rowIndex As Int32 = 0
                    Dim irow As HSSFRow = sheet.CreateRow(rowIndex)
                    Dim icell As HSSFCell
                    ' Index of the rightmost report column (columns 0 to 6); header lines span up
                    ' to it.
                    Dim Word_end = 6
                    ' True whenever the next detail line must first be preceded by a page header;
                    ' it is set again after each page break and at the start of each order.
                    bolNewPage = True
                    For i As Int32 = 0 To dt2.Rows.Count - 1

                        Dim dt As New DataTable
                        Try
                            ' Chooses the unit-price source: "1" reads the line's own C04, "2"
                            ' reads the item master's C09, and anything else returns an empty
                            ' string, so the price and amount cells stay blank and nothing is
                            ' added to the amount total.
                            If ComboAmtType.SelectedValue.ToString = "1" Then
                                Sql = " select a.A03,a.C01,b.C01 as C01name, a.C02,a.C03 as Qty,a.C04 as amt" '補貨價
                            ElseIf ComboAmtType.SelectedValue.ToString = "2" Then
                                Sql = " select a.A03,a.C01,b.C01 as C01name, a.C02,a.C03 as Qty,b.C09 as amt" '進貨價
                            Else
                                Sql = " select a.A03,a.C01,b.C01 as C01name, a.C02,a.C03 as Qty,'' as amt"
                            End If
                            ' Unit name comes from TBA105 through the item's C07, and null becomes
                            ' an empty string. The line remark a.C07 is returned as ps1 and
                            ' decides whether a line gets a tall row.
                            Sql = Sql & "," & Ft_IIF_Isnull("c.C01", "''") & " as 單位,a.C07 as ps1"
                            Sql = Sql & " from ((TBB023Q a left join TBA011 b on a.C01=b.A01)"
                            Sql = Sql & " left join TBA105 c on b.C07=c.A01)"
                            Sql = Sql & " where a.A01={0} "
                            ' Sort choice: "1" line sequence, "2" item code, "3" item field C30,
                            ' "4" item name, each followed by the direction in Orderby. With any
                            ' other value no ORDER BY is added.
                            Select Case ComboOrder.SelectedValue
                                Case "1"
                                    Sql = Sql & " order by a.A03 " & Orderby
                                Case "2"
                                    Sql = Sql & " order by b.A01 " & Orderby
                                Case "3"
                                    Sql = Sql & " order by b.C30 " & Orderby
                                Case "4"
                                    Sql = Sql & " order by b.C01 " & Orderby
                            End Select
                            Sql = String.Format(Sql, SqlInsert(dt2.Rows(i).Item("A01")))
                            AdoConn1.objCmd.CommandText = Sql
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(dt)
                            ' In single-order mode the progress bar tracks detail lines, with one
                            ' extra step of headroom.
                            If ComboprnType.SelectedValue = "1" Then
                                ProgressBar1.Maximum = dt.Rows.Count + 1
                                ProgressBar1.Value = 0
                            End If
                            ' Estimated page count, which is only used for the "page n/m" label in
                            ' non-A mode. It assumes 5 lines per page in A mode (pictures and
                            ' remarks) and 20 otherwise, rounded up; for 23 lines in non-A mode,
                            ' Int(23/20) = 1 and 23 Mod 20 = 3, so the result is 2.
                            Dim Pnums As String
                            If PuC56 = "A" Then
                                Pnums = Int(dt.Rows.Count / 5)
                                If dt.Rows.Count Mod 5 <> 0 Then
                                    Pnums = Int(Pnums) + 1
                                End If
                                ' Resizes the page-row array for this order without Preserve, so
                                ' row indexes from the previous order are dropped before the
                                ' back-fill loop reads it.
                                ReDim sTemp(CInt(Pnums))
                            Else
                                Pnums = Int(dt.Rows.Count / 20)
                                If dt.Rows.Count Mod 20 <> 0 Then
                                    Pnums = Int(Pnums) + 1
                                End If
                            End If
                            ' Because j is decremented before jumping to the page break, the
                            ' loop's Next brings it back, so a line that did not fit is written
                            ' again at the top of the next page.
                            For j As Int32 = 0 To dt.Rows.Count - 1
                                If bolNewPage Then
                                    ' Each new page starts with a 34-line budget; tall rows lower
                                    ' it by 3 for the rest of that page.
                                    nMaxLine = 34
                                    Dim bolLog As Boolean = False
                                    ' The logo is optional; when the file exists it is embedded as
                                    ' a JPEG and the title row is made taller to fit it.
                                    If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then

                                        bolLog = True
                                        Dim bytes As Byte() = File.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)
                                        Dim pictureIdx As Integer = workbook.AddPicture(bytes, PictureType.JPEG)


                                        Dim patriarch As HSSFPatriarch = sheet.CreateDrawingPatriarch
                                        ' HSSF anchor offsets run 0–1023 across a column and 0–255
                                        ' down a row. Here the logo spans from near the left of
                                        ' column 0 to about a third into column 1, within the
                                        ' title row.
                                        Dim anchor As HSSFClientAnchor = New HSSFClientAnchor(20, 10, 350, 245, 0, rowIndex, 1, rowIndex)
                                        Dim picture As HSSFPicture = patriarch.CreatePicture(anchor, pictureIdx)

                                    End If
                                    ' The title row is 72pt with a logo and 48pt without; the logo
                                    ' case is also counted as one more line in P_Rows below.
                                    If bolLog Then
                                        irow.HeightInPoints = 72
                                    Else
                                        irow.HeightInPoints = 48
                                    End If
                                    ' The title goes in column 1 and is passed to setCellDataType
                                    ' over columns 1 to Word_end of this row.
                                    icell = irow.CreateCell(1)
                                    icell.CellStyle = cs
                                    icell.SetCellValue(strTitle1)
                                    setCellDataType(sheet, rowIndex, 1, rowIndex, Word_end)
                                    rowIndex += 1
                                    irow = sheet.CreateRow(rowIndex)
                                    irow.HeightInPoints = 24
                                    ' Supplier code and name on the left (columns 0–3), with the
                                    ' print date right-aligned in columns 4–6.
                                    S_Line = fw("廠商：") & dt2.Rows(i).Item("C02").ToString().Trim() & dt2.Rows(i).Item("Sname").ToString().Trim()
                                    icell = irow.CreateCell(0)
                                    icell.CellStyle = cs_4
                                    icell.SetCellValue(S_Line)
                                    setCellDataType(sheet, rowIndex, 0, rowIndex, 3)
                                    S_Line = fw("列印日期：") & Cdays()
                                    icell = irow.CreateCell(4)
                                    icell.CellStyle = cs_4_date
                                    icell.SetCellValue(S_Line)
                                    setCellDataType(sheet, rowIndex, 4, rowIndex, Word_end)

                                    rowIndex += 1
                                    irow = sheet.CreateRow(rowIndex)
                                    irow.HeightInPoints = 24
                                    ' Order number and purchase date on the left; the same number
                                    ' wrapped in asterisks is written on the right in the barcode
                                    ' font.
                                    S_Line = fw("單號：") + dt2.Rows(i).Item("A01") & "  " & fw("採購日期：") + dt2.Rows(i).Item("C01")
                                    icell = irow.CreateCell(0)
                                    icell.CellStyle = cs_4
                                    icell.SetCellValue(S_Line)
                                    setCellDataType(sheet, rowIndex, 0, rowIndex, 3)
                                    Dim BARCORD As String = "*" + dt2.Rows(i).Item("A01") & "*"
                                    icell = irow.CreateCell(4)
                                    icell.CellStyle = cs_4_Bac
                                    icell.SetCellValue(BARCORD)
                                    setCellDataType(sheet, rowIndex, 4, rowIndex, Word_end)
                                    rowIndex += 1
                                    irow = sheet.CreateRow(rowIndex)
                                    irow.HeightInPoints = 24
                                    ' When PuC18 is "B", the employee code C08 is printed before
                                    ' the employee name.
                                    S_Line = fw("採購人員：") + IIf(PuC18 = "B", Fun_App10.Trim(dt2.Rows(i).Item("C08") & "") & " ", "") + dt2.Rows(i).Item("EmpName")
                                    icell = irow.CreateCell(0)
                                    icell.CellStyle = cs_4
                                    icell.SetCellValue(S_Line)
                                    setCellDataType(sheet, rowIndex, 0, rowIndex, 3)
                                    icell = irow.CreateCell(4)
                                    icell.CellStyle = cs_4_date
                                    setCellDataType(sheet, rowIndex, 4, rowIndex, Word_end)
                                    ' In A mode the label is left blank and only this row's index
                                    ' is stored under the current page number. Otherwise the label
                                    ' uses the estimate Pnums as the page total.
                                    If PuC56 = "A" Then
                                        sTemp(P_Page) = rowIndex
                                    Else
                                        S_Line = fw("頁： ") & P_Page & "/" & Pnums
                                        icell = irow.CreateCell(4)
                                        icell.CellStyle = cs_4_date
                                        icell.SetCellValue(S_Line)
                                        setCellDataType(sheet, rowIndex, 4, rowIndex, Word_end)
                                    End If

                                    rowIndex += 1
                                    irow = sheet.CreateRow(rowIndex)
                                    irow.HeightInPoints = 24
                                    ' Order remark from the header's C05, spanning the full width.
                                    S_Line = fw("備註：") & Fun_App10.Trim(dt2.Rows(i).Item("C05") & "")
                                    icell = irow.CreateCell(0)
                                    icell.CellStyle = cs_4
                                    icell.SetCellValue(S_Line)
                                    setCellDataType(sheet, rowIndex, 0, rowIndex, Word_end)

                                    rowIndex += 1
                                    irow = sheet.CreateRow(rowIndex)
                                    irow.HeightInPoints = 24
                                    ' Column headings; the unit heading in column 4 appears only
                                    ' when PuC101 is "A", matching the unit text written on each
                                    ' detail line.
                                    icell = irow.CreateCell(0)
                                    icell.CellStyle = ctitle1
                                    icell.SetCellValue(fw("序"))
                                    icell = irow.CreateCell(1)
                                    icell.CellStyle = ctitle1
                                    icell.SetCellValue(fw("商品代號"))
                                    icell = irow.CreateCell(2)
                                    icell.CellStyle = ctitle1
                                    icell.SetCellValue(fw("商品名稱"))
                                    icell = irow.CreateCell(3)
                                    icell.CellStyle = ctitle1
                                    icell.SetCellValue(fw("數量"))
                                    icell = irow.CreateCell(4)
                                    icell.CellStyle = ctitle1
                                    If PuC101 = "A" Then
                                        icell.SetCellValue(fw("單位"))
                                    End If
                                    icell = irow.CreateCell(5)
                                    icell.CellStyle = ctitle1
                                    icell.SetCellValue(fw("單價"))
                                    icell = irow.CreateCell(6)
                                    icell.CellStyle = ctitle1
                                    icell.SetCellValue(fw("金額"))
                                    rowIndex += 1
                                    irow = sheet.CreateRow(rowIndex)
                                    irow.HeightInPoints = 24
                                    ' P_Page is now one past the page just started, so after an
                                    ' order's last page P_Page - 1 equals its page count.
                                    P_Page += 1
                                    ' Lines already used by this page header: 7, or 8 when the
                                    ' taller logo title row is present.
                                    If bolLog Then
                                        P_Rows = 8
                                    Else
                                        P_Rows = 7
                                    End If
                                    bolNewPage = False
                                End If

                                ' Tall-row handling applies in A mode for every line and in other
                                ' modes only to lines with a remark; other lines take the plain
                                ' path.
                                If PuC56 = "A" Or dt.Rows(j).Item("ps1") & "" <> "" Then
                                    Try
                                        ' Item picture file is Image\Item followed by the trimmed
                                        ' item code, with no extension added.
                                        If My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & dt.Rows(j).Item("C01").ToString().Trim()) Then
                                            ' A picture row costs 4 lines (the row itself plus 3
                                            ' taken from nMaxLine). It is placed only if 6 lines
                                            ' of headroom remain after that cut; with nMaxLine 34
                                            ' this means P_Rows at most 25.
                                            If P_Rows + 6 <= nMaxLine - 3 Then
                                                Dim bytes As Byte() = File.ReadAllBytes(Apppath & "\Image\Item" & dt.Rows(j).Item("C01").ToString().Trim())
                                                Dim pictureIdx As Integer = workbook.AddPicture(bytes, PictureType.JPEG)

                                                Dim patriarch As HSSFPatriarch = sheet.CreateDrawingPatriarch
                                                ' The picture sits inside column 1, from offset 20
                                                ' to 500 of 1024, about the left half of the column.
                                                Dim anchor As HSSFClientAnchor = New HSSFClientAnchor(20, 10, 500, 245, 1, rowIndex, 1, rowIndex)
                                                Dim picture As HSSFPicture = patriarch.CreatePicture(anchor, pictureIdx)

                                                icell = irow.CreateCell(0)
                                                icell.CellStyle = cs_4_tB
                                                icell.SetCellValue(CStr(j + 1))
                                                icell = irow.CreateCell(1)
                                                icell.CellStyle = cs_4_tB
                                                ' 28 leading spaces push the item code to the right
                                                ' of the picture in the same cell.
                                                icell.SetCellValue("".PadLeft(28) + Fun_App10.Trim(dt.Rows(j).Item("C01")) & "")
                                                ' The row is 96pt, four normal rows high, so the
                                                ' page budget shrinks by 3 for the rest of this
                                                ' page.
                                                nMaxLine = nMaxLine - 3
                                                irow.HeightInPoints = 24 * 3 + 24
                                                ' The serial and code are already written, so the
                                                ' jump skips the plain-line code and goes straight
                                                ' to the name, quantity and price columns.
                                                GoTo a1
                                            ElseIf P_Rows + 6 <= nMaxLine Then
                                                '換一個新頁
                                                For nloop As Integer = 0 To 20
                                                    ' Fills blank rows while P_Rows + 6 <= nMaxLine.
                                                    ' With nMaxLine 34 and P_Rows 27, two rows are added
                                                    ' (P_Rows 28, then 29), then the page break pads the
                                                    ' rest.
                                                    If P_Rows + 6 <= nMaxLine Then
                                                        P_Rows += 1
                                                        rowIndex += 1
                                                        irow = sheet.CreateRow(rowIndex)
                                                        irow.HeightInPoints = 24
                                                    Else
                                                        Exit For
                                                    End If
                                                Next
                                                ' Steps j back and forces a page break, so this same
                                                ' line is retried on a fresh page with a full
                                                ' budget.
                                                j -= 1
                                                GoTo a2
                                            Else
                                                ' Not even 6 lines remain, so the page break happens
                                                ' at once and the line is retried on the next page.
                                                j -= 1
                                                GoTo a2
                                            End If
                                        Else

                                            ' No picture file: a line with a remark still gets the
                                            ' 96pt row for its two-line name, using the same
                                            ' budget rules as a picture.
                                            If dt.Rows(j).Item("ps1") & "" <> "" Then
                                                If P_Rows + 6 <= nMaxLine - 3 Then
                                                    irow.HeightInPoints = 24 * 3 + 24
                                                    nMaxLine = nMaxLine - 3
                                                ElseIf P_Rows + 6 <= nMaxLine Then
                                                    For nloop As Integer = 0 To 20
                                                        If P_Rows + 6 <= nMaxLine Then
                                                            P_Rows += 1
                                                            rowIndex += 1
                                                            irow = sheet.CreateRow(rowIndex)
                                                            irow.HeightInPoints = 24
                                                        Else
                                                            Exit For
                                                        End If
                                                    Next
                                                    j -= 1
                                                    GoTo a2
                                                Else '直接換頁
                                                    j -= 1
                                                    GoTo a2
                                                End If

                                            End If
                                            ' Plain serial and item code for lines without a
                                            ' picture, including tall remark rows that passed the
                                            ' budget check.
                                            icell = irow.CreateCell(0)
                                            icell.CellStyle = cs_4_tB
                                            icell.SetCellValue(CStr(j + 1))
                                            icell = irow.CreateCell(1)
                                            icell.CellStyle = cs_4_tB
                                            icell.SetCellValue(Fun_App10.Trim(dt.Rows(j).Item("C01")) & "")
                                        End If
                                    Catch ex As Exception
                                        ' If anything in the picture path throws, for example
                                        ' reading the image, the line falls back to a plain serial
                                        ' and code so the report still completes.
                                        icell = irow.CreateCell(0)
                                        icell.CellStyle = cs_4_tB
                                        icell.SetCellValue(CStr(j + 1))
                                        icell = irow.CreateCell(1)
                                        icell.CellStyle = cs_4_tB
                                        icell.SetCellValue(Fun_App10.Trim(dt.Rows(j).Item("C01")) & "")
                                    End Try
                                Else

                                    icell = irow.CreateCell(0)
                                    icell.CellStyle = cs_4_tB
                                    icell.SetCellValue(CStr(j + 1))
                                    icell = irow.CreateCell(1)
                                    icell.CellStyle = cs_4_tB
                                    icell.SetCellValue(Fun_App10.Trim(dt.Rows(j).Item("C01")) & "")
                                End If
a1:
                                ' This is where the picture path and all other paths meet; the
                                ' remaining columns are written the same way for every line.
                                icell = irow.CreateCell(2)
                                ' A remark is appended under the item name on a new line, in the
                                ' wrapping style.
                                If dt.Rows(j).Item("ps1") & "" <> "" Then
                                    icell.CellStyle = cs_4_tB1
                                    icell.SetCellValue(dt.Rows(j).Item("C01name") & vbCrLf & dt.Rows(j).Item("ps1").ToString().Trim())
                                Else
                                    icell.CellStyle = cs_4_tB
                                    icell.SetCellValue(dt.Rows(j).Item("C01name") & "")
                                End If
                                ' Unit text is shown only when PuC101 is "A", with a leading
                                ' space; otherwise the cell is blank.
                                Dim strUnit As String = ""
                                If PuC101 = "A" Then
                                    strUnit = " " & dt.Rows(j).Item("單位")
                                Else
                                    strUnit = ""
                                End If

                                icell = irow.CreateCell(3)
                                icell.CellStyle = cs_4_tB11
                                ' Quantity is written as a number so Excel applies the FormatData
                                ' format.
                                icell.SetCellValue(Convert.ToDouble(dt.Rows(j).Item("Qty")))
                                icell = irow.CreateCell(4)
                                icell.CellStyle = cs_4_tB
                                icell.SetCellValue(strUnit)
                                icell = irow.CreateCell(5)
                                icell.CellStyle = cs_4_tB11
                                ' Unit price and amount are left blank when the price column came
                                ' back empty, as in the third price mode.
                                If Fun_App10.Trim(dt.Rows(j).Item("Amt") & "") <> "" Then
                                    icell.SetCellValue(Convert.ToDouble(dt.Rows(j).Item("Amt") & ""))
                                End If
                                icell = irow.CreateCell(6)
                                icell.CellStyle = cs_4_tB11
                                ' Line amount is quantity times price through CDBL_X. For example,
                                ' quantity 3 at price 12.5 writes 37.5.
                                If dt.Rows(j).Item("Amt") & "" <> "" Then
                                    icell.SetCellValue(Convert.ToDouble(CDBL_X(dt.Rows(j).Item("Qty")) * CDBL_X(dt.Rows(j).Item("Amt")) & ""))
                                End If
                                ' Running order totals; the amount total only grows for lines that
                                ' have a price.
                                AryA(4) += dt.Rows(j).Item("Qty")
                                If dt.Rows(j).Item("Amt") & "" <> "" Then
                                    AryA(7) += CDBL_X(dt.Rows(j).Item("Qty")) *
                                                CDBL_X(dt.Rows(j).Item("Amt"))
                                End If
                                ' Counts this line against the page budget and opens the next
                                ' sheet row.
                                P_Rows += 1
                                rowIndex += 1
                                irow = sheet.CreateRow(rowIndex)
                                irow.HeightInPoints = 24
                                If ComboprnType.SelectedValue = "1" Then ProgressBar1.Value += 1
                                ' While more than 4 lines of budget remain after this line, the
                                ' page continues; otherwise control falls into the page break.
                                If P_Rows + 4 < nMaxLine Then
                                    GoTo a3
                                End If

a2:
                                ' Page break: the next line written will start with a new page
                                ' header.
                                bolNewPage = True
                                ' If lines remain, blank rows pad out to the page budget, and the
                                ' next header goes on the last padded row. For example, with
                                ' rowIndex R, nMaxLine 34 and P_Rows 30, rows R to R+4 are created
                                ' and the header starts at R+4.
                                If j <> dt.Rows.Count - 1 Then
                                    P_Rows_pages = rowIndex + (nMaxLine - P_Rows)
                                    For nloop As Integer = rowIndex To P_Rows_pages
                                        irow = sheet.CreateRow(nloop)
                                        irow.HeightInPoints = 24
                                    Next
                                    rowIndex = P_Rows_pages
                                    Continue For
                                End If
                                ' The page ran full on the order's last line, so totals are
                                ' written on the row just opened without padding, and the loop
                                ' ends.
                                S_Line = fw("數量合計：")
                                icell = irow.CreateCell(1)
                                icell.CellStyle = cs_4_date
                                icell.SetCellValue(S_Line)
                                icell = irow.CreateCell(2)
                                icell.CellStyle = cs_4_1
                                icell.SetCellValue(Convert.ToDouble(AryA(4)))
                                S_Line = fw("採購金額：")
                                icell = irow.CreateCell(4)
                                icell.CellStyle = cs_4
                                icell.SetCellValue(S_Line)
                                setCellDataType(sheet, rowIndex, 4, rowIndex, 5)
                                icell = irow.CreateCell(6)
                                icell.CellStyle = cs_4_1
                                icell.SetCellValue(Convert.ToDouble(AryA(7)))
                                rowIndex += 1
                                irow = sheet.CreateRow(rowIndex)
                                irow.HeightInPoints = 24
                                Continue For

a3:
                                ' Last line of the order with room left: write totals, then pad so
                                ' the totals, the 3 signature rows and the blank rows together
                                ' fill the budget. For example, with P_Rows 15 and nMaxLine 34,
                                ' padding ends 16 rows below the row after the totals.
                                If j = dt.Rows.Count - 1 Then
                                    S_Line = fw("數量合計：")
                                    icell = irow.CreateCell(1)
                                    icell.CellStyle = cs_4_date
                                    icell.SetCellValue(S_Line)
                                    icell = irow.CreateCell(2)
                                    icell.CellStyle = cs_4_1
                                    icell.SetCellValue(Convert.ToDouble(AryA(4)))
                                    S_Line = fw("採購金額：")
                                    icell = irow.CreateCell(4)
                                    icell.CellStyle = cs_4
                                    icell.SetCellValue(S_Line)
                                    setCellDataType(sheet, rowIndex, 4, rowIndex, 5)
                                    icell = irow.CreateCell(6)
                                    icell.CellStyle = cs_4_1
                                    icell.SetCellValue(Convert.ToDouble(AryA(7)))
                                    rowIndex += 1
                                    irow = sheet.CreateRow(rowIndex)
                                    irow.HeightInPoints = 24
                                    If nMaxLine - P_Rows > 0 Then
                                        P_Rows_pages = rowIndex + (nMaxLine - (P_Rows + 3))
                                        For nloop As Integer = rowIndex To P_Rows_pages
                                            irow = sheet.CreateRow(nloop)
                                            irow.HeightInPoints = 24
                                        Next
                                        rowIndex = P_Rows_pages
                                    End If
                                End If
                            Next 'dt
                            ' Signature line for review, preparation and receipt, spanning two
                            ' rows across all columns.
                            S_Line = ""

                            S_Line = S_Line & fw("審    核 ______________") & Space(4)
                            S_Line = S_Line & fw("製    表 ______________") & Space(4)

                            S_Line = S_Line & fw("簽    收 ______________")
                            icell = irow.CreateCell(0)
                            icell.CellStyle = cs_3
                            icell.SetCellValue(S_Line)
                            setCellDataType(sheet, rowIndex, 0, rowIndex + 1, Word_end)

                            rowIndex += 1
                            irow = sheet.CreateRow(rowIndex)
                            irow.HeightInPoints = 24
                            rowIndex += 1
                            irow = sheet.CreateRow(rowIndex)
                            irow.HeightInPoints = 24
                            ' Back-fills page labels stored in A mode as "page n/total", where the
                            ' total is P_Page - 1. Slot 0 is never filled because pages start at
                            ' 1, and in non-A mode no slot is set, so nothing changes.
                            For nloop As Integer = 1 To sTemp.Count - 1
                                If sTemp(nloop) <> "" Then
                                    S_Line = fw("頁： ") & nloop & "/" & (P_Page - 1)
                                    icell = sheet.GetRow(CInt(sTemp(nloop))).GetCell(4)
                                    icell.SetCellValue(S_Line)
                                End If
                            Next


                        Catch ex As Exception

                            ' Passes the error on through Err.Raise with the same description, so
                            ' the outer handler shows it through ShowMsg with the Err object.
                            Err.Description = Err.Description
                            Err.Raise(1)
                            Exit Try
                        Finally
                            ' The detail table is disposed after each order, on success or
                            ' failure.
                            dt.Dispose()
                        End Try
                        ' Range mode advances the bar once per order. Totals, page number and
                        ' bolNewPage are reset so the next order starts on its own page header,
                        ' directly below this order's signature rows.
                        If ComboprnType.SelectedValue = "2" Then ProgressBar1.Value += 1
                        AryA(4) = 0
                        AryA(7) = 0
                        P_Page = 1
                        bolNewPage = True
                    Next 'dt2
                    ' A4 portrait at 100% scale. FitToPage is False, so the FitWidth and FitHeight
                    ' values set above do not take effect and the page layout relies on the line
                    ' budget.
                    sheet.PrintSetup.PaperSize = PaperSize.A4
                    sheet.PrintSetup.Landscape = False                  '纸张方向，True是横向，False是纵向 
                    sheet.VerticallyCenter = False                      '把打印内容在页面上垂直居中
                    sheet.HorizontallyCenter = True                     '把打印内容在页面上水平居中
                    sheet.PrintSetup.FitWidth = 1                       '将工作表调整到一页宽（若不设FitHeight的值（默认为0），则可以将所有列打印在一页上，但行就不一定了）
                    sheet.PrintSetup.FitHeight = 1                      '将工作表调整到一页高
                    sheet.FitToPage = False
                    sheet.PrintSetup.Scale = 100
                    sheet.DisplayGridlines = True                       '显示网格线（默认为True，显示）并不是边框线是网络线用来定位excel单元格.
                    sheet.IsPrintGridlines = False                      '打印网格线（默认为False，不打印）可以选择打印
                    sheet.SetMargin(MarginType.TopMargin, 0.3)          '上边距
                    sheet.SetMargin(MarginType.LeftMargin, 0.3)         '左边距
                    sheet.SetMargin(MarginType.BottomMargin, 0.3)       '下边距
                    sheet.SetMargin(MarginType.RightMargin, 0.3)        '右边距
                    ' Column widths are in 1/256 of a character. A mode gives column 1 27
                    ' characters (6912) to hold the picture and padded code; otherwise the name
                    ' column gets 33 characters (8448).
                    If PuC56 = "A" Then
                        sheet.SetColumnWidth(0, 1280)
                        sheet.SetColumnWidth(1, 6912)
                        sheet.SetColumnWidth(2, 7168)
                        sheet.SetColumnWidth(3, 1536)
                        sheet.SetColumnWidth(4, 1536)
                        sheet.SetColumnWidth(5, 1536)
                        sheet.SetColumnWidth(6, 3328)
                    Else
                        sheet.SetColumnWidth(0, 1280)
                        sheet.SetColumnWidth(1, 4096)
                        sheet.SetColumnWidth(2, 8448)
                        sheet.SetColumnWidth(3, 1792)
                        sheet.SetColumnWidth(4, 1792)
                        sheet.SetColumnWidth(5, 1792)
                        sheet.SetColumnWidth(6, 4608)
                    End If

                    ' The stream is rewound and copied to a byte array, and the bytes are written
                    ' to the file in one call.
                    workbook.Write(ms)
                    ms.Flush()
                    ms.Position = 0
                    Dim bufferimg As Byte() = ms.ToArray()
                    ' The shown report uses a millisecond timestamp name under TEMP, so each run
                    ' gets its own file. The other mode overwrites one fixed file in the Excel
                    ' folder each time, since FileMode.Create truncates it.
                    If bolShow Then
                        filename = Apppath & String.Format("\TEMP\{0}.xls", Strings.Format(Now, "yyyyMMddHHmmssfff"))
                    Else
                        filename = Apppath & "\Excel\Purchase_Temp.xls"
                    End If

                    Dim fs As New FileStream(filename, FileMode.Create)
                    fs.Write(bufferimg, 0, bufferimg.Length)
                    fs.Flush()
                    fs.Close()
                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                    Exit Try
                Finally

                    ' This Finally block runs whether or not writing succeeded. In show mode the
                    ' file is opened through pub_open_prnExcel with X1, and its message is raised
                    ' if that call returns False; otherwise X1 is hidden and quit.
                    If bolShow Then
                        Dim Msg As String = ""
                        If pub_open_prnExcel(X1, filename, Msg) = False Then
                            Err.Description = Msg
                            Err.Raise(1)
                        End If
                    Else
                        X1.Visible = False
                        X1.Quit()

                    End If
                End Try


            Else
                ' Raised to the outer handler so the user sees the "no matching data" message
                ' through ShowMsg.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        Finally
            ' Always restores the buttons, hides the progress bar and disposes the header table,
            ' whether the report succeeded or failed.
            Button1.Visible = True
            Button2.Visible = True
            btnSendMail.Visible = True
            ProgressBar1.Visible = False
            dt2.Dispose()
        End Try
    End Sub
#End Region

End Class
