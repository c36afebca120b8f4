' Builds an Excel (.xls) purchase detail report with NPOI, one block per purchase order, then
' either opens it for the user or writes it to a fixed file. subPrint3 reads order headers from
' TBB022Q, either one order number or a date range, and for each order reads its lines from
' TBB023Q. For each order it writes a header block, item rows, totals, page labels and a signature
' line into one shared sheet. Paging is done by hand: intRow counts 24-point line units on the
' current page against nMaxLine. When the next item would not fit, the rest of the page is padded
' with blank rows, a row break is set and the header is written again. Form combo boxes choose the
' filter, price source and sort order, and the PuC18, PuC56 and PuC101 settings switch on employee
' codes, item pictures and units.
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util

Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class frmPurchasePrn
    Inherits System.Windows.Forms.Form

#Region "外購列印 "
    ''' <summary>
    ''' When bolShow is True the workbook goes to a time-stamped file under TEMP and is opened
    ''' through pub_open_prnExcel. Otherwise it is written to Excel\Purchase_Temp.xls, replacing any
    ''' earlier file, and the progress bar stays hidden. Errors are raised through Err and end in
    ''' ShowMsg, and the outer Finally restores the buttons however the run ends.
    ''' </summary>
    Private Sub subPrint3(ByVal bolShow As Boolean)
        ' Lines used on the current printed page, counted in 24-point units; it is set to 7 or 8
        ' after each header and compared with nMaxLine to decide page breaks.
        Dim intRow As Integer
        Dim SQL As String, SQL1 As String

        Dim DtView As New DataTable

        ' Running totals for one order: index 4 holds the quantity sum and index 7 the amount sum,
        ' both reset to zero after each order.
        Dim dblTolQty(7) As Double

        Dim strEnd As String

        Dim strFile As String = "" '產生後檔案

        Dim strTitle As String '單頭內容
        Dim strhead As String '表頭標

        Try
            ' The buttons stay hidden for the whole run; the outer Finally shows them again, even
            ' when an error is raised.
            Button1.Visible = False : Button2.Visible = False : btnSendMail.Visible = False

            If bolShow = True Then
                ProgressBar1.Visible = True
            End If
            ' Value is reset even when the bar stays hidden, because later steps increment it in
            ' both print modes.
            ProgressBar1.Value = 0


            ' The same FormatData() result is also used below as the number format of the numeric
            ' cell styles.
            cPrnNum = FormatData()
            strhead = fw("《 採 購 ( 國 外 ) 明 細 表 》")
            ' An empty company setting puts a reminder text in place of the name. The title holds
            ' the name and the heading on two lines, which is why the title row is at least double
            ' height.
            strTitle = "【" & IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】" & strNewLine & strhead

            ' Order headers are joined to the employee name from TBA007 on C08 and to the vendor
            ' name from TBA006 on C02. The left joins keep orders whose employee or vendor is not
            ' found, leaving those names null.
            SQL = " select a.*,b.C02 as EmpName,c.c01 as Sname from ((TBB022Q a " _
                  & " left join TBA007 b on a.C08=b.A01) " _
                  & " left join TBA006 c on a.C02=c.A01) "
            ' Print type 1 selects a single order by number from TxtNo; any other value filters on
            ' C01 between the two date boxes, inclusive at both ends.
            If ComboprnType.SelectedValue = "1" Then
                SQL = SQL & " where a.A01={0}"
                SQL = String.Format(SQL, SqlInsert(TxtNo.Text, False))
            Else
                SQL = SQL & " where a.c01 between {0} and {1}"
                SQL = String.Format(SQL, SqlInsert(txtD1.Text, False), SqlInsert(txtD2.Text, False))
            End If
            SQL = String.Format(SQL, SqlInsert(TxtNo.Text, False))
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(DtView)
            ' An empty result raises error 1 with a message, which goes straight to the outer
            ' Catch and ShowMsg before any workbook or file is created.
            If DtView.Rows.Count <= 0 Then
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
            ' In range mode the bar counts orders, one step per order on a range of count + 1. In
            ' single-order mode it is re-ranged later to count that order's item lines.
            If ComboprnType.SelectedValue = "2" Then
                ProgressBar1.Maximum = DtView.Rows.Count + 1
                ProgressBar1.Value = 0
            End If

            Try
                ' Column where the title text starts; the logo, when present, is anchored from
                ' column 0 to its left.
                Const COLSTART = 1

                Dim iRowX As Integer
                ' r is the sheet row being written and is shared by every order, so all orders
                ' land on one sheet one after another; iColsAt is the last column of the
                ' seven-column layout and the right end of most spans.
                Dim r As Integer = 0, iColsAt As Integer
                Dim strimg As String
                Dim intPage As Integer = 1

                ' True whenever the next item row must be preceded by a full header block: at the
                ' start of each order and after every forced page break.
                Dim blnPrnHead As Boolean

                Dim browImg As Integer

                Dim bImage As Boolean

                '建立工作簿 sheet
                Dim oWB As New NPOI.HSSF.UserModel.HSSFWorkbook '建立工作簿  
                ' The workbook is written into memory first and copied to disk in one write at the
                ' end.
                Dim ms As New System.IO.MemoryStream()
                Dim oSheet As HSSFSheet
                oSheet = oWB.CreateSheet() '建立sheet一
                Dim oDataFormat As HSSFDataFormat = oWB.CreateDataFormat
                oWB.CreateDataFormat()

                'creata Font
                Dim FontTitle As IFont
                ' Fonts are shared by the styles below: 16-point bold for the title, 12-point bold
                ' for headings, 12-point regular for item rows, and a 10-point font from
                ' fun_excel_fontBarcod for the order-number barcode text.
                FontTitle = oWB.CreateFont
                Call fun_excel_font(FontTitle, 16, True, 0)

                Dim FontHead As IFont
                FontHead = oWB.CreateFont
                Call fun_excel_font(FontHead, 12, True, 0)

                Dim FontInfo As IFont
                FontInfo = oWB.CreateFont
                Call fun_excel_font(FontInfo, 12, False, 0)

                Dim FontBarcod As IFont
                FontBarcod = oWB.CreateFont
                Call fun_excel_fontBarcod(FontBarcod, 10, False, 0)

                ' Each style is created once for the workbook and reused for every cell of its
                ' kind, not created per cell.
                Dim CellStyleTitle As HSSFCellStyle
                CellStyleTitle = oWB.CreateCellStyle  '租式
                CellStyleTitle.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellStyleTitle.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                CellStyleTitle.SetFont(FontTitle)

                Dim CellStyleInfoL As HSSFCellStyle
                CellStyleInfoL = oWB.CreateCellStyle  '租式
                CellStyleInfoL.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellStyleInfoL.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                CellStyleInfoL.SetFont(FontHead)

                Dim CellStyleHead1L As HSSFCellStyle
                CellStyleHead1L = oWB.CreateCellStyle  '租式
                CellStyleHead1L.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellStyleHead1L.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                ' The Head1 styles carry the FormatData() number format and are used for the total
                ' values.
                CellStyleHead1L.DataFormat = oDataFormat.GetFormat(FormatData())
                CellStyleHead1L.SetFont(FontHead)

                Dim CellStyleInfoR As HSSFCellStyle
                CellStyleInfoR = oWB.CreateCellStyle  '租式
                CellStyleInfoR.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellStyleInfoR.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                CellStyleInfoR.SetFont(FontHead)

                Dim CellStyleHead1R As HSSFCellStyle
                CellStyleHead1R = oWB.CreateCellStyle  '租式
                CellStyleHead1R.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellStyleHead1R.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                CellStyleHead1R.DataFormat = oDataFormat.GetFormat(FormatData())
                CellStyleHead1R.SetFont(FontHead)

                Dim CellStyleInfoAdr As HSSFCellStyle
                CellStyleInfoAdr = oWB.CreateCellStyle  '租式
                CellStyleInfoAdr.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellStyleInfoAdr.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                CellStyleInfoAdr.SetFont(FontHead)

                Dim CellStyleTopBottomC As HSSFCellStyle
                CellStyleTopBottomC = oWB.CreateCellStyle  '租式
                CellStyleTopBottomC.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyleTopBottomC.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyleTopBottomC.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyleTopBottomC.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyleTopBottomC.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellStyleTopBottomC.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                CellStyleTopBottomC.SetFont(FontTitle)

                Dim CellStyleTopBottomR As HSSFCellStyle
                CellStyleTopBottomR = oWB.CreateCellStyle  '租式
                CellStyleTopBottomR.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyleTopBottomR.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyleTopBottomR.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyleTopBottomR.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyleTopBottomR.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellStyleTopBottomR.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                CellStyleTopBottomR.SetFont(FontTitle)

                '標題
                Dim CellStyletitleC As HSSFCellStyle
                ' Column-header cells get only top and bottom borders, so the header reads as one
                ' band across columns 0 to 6.
                CellStyletitleC = oWB.CreateCellStyle  '租式
                CellStyletitleC.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyletitleC.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyletitleC.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellStyletitleC.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                CellStyletitleC.SetFont(FontHead)

                Dim CellStyleC As HSSFCellStyle
                CellStyleC = oWB.CreateCellStyle  '租式
                CellStyleC.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyleC.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyleC.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyleC.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                CellStyleC.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellStyleC.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                CellStyleC.SetFont(FontInfo)

                ' Item-row styles draw only a hairline under each row. The Mid variant also wraps
                ' text, so a remark on a second line shows inside the taller row, and the RMid
                ' variant right-aligns numbers with the FormatData() format.
                Dim CellstyleinfoLMid As HSSFCellStyle
                CellstyleinfoLMid = oWB.CreateCellStyle  '租式
                CellstyleinfoLMid.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellstyleinfoLMid.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                CellstyleinfoLMid.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                CellstyleinfoLMid.SetFont(FontInfo)


                Dim CellstyleinfoMid As HSSFCellStyle
                CellstyleinfoMid = oWB.CreateCellStyle  '租式
                CellstyleinfoMid.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellstyleinfoMid.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                CellstyleinfoMid.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                CellstyleinfoMid.WrapText = True
                CellstyleinfoMid.SetFont(FontInfo)

                Dim CellstyleinfoRMid As HSSFCellStyle
                CellstyleinfoRMid = oWB.CreateCellStyle  '租式
                CellstyleinfoRMid.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellstyleinfoRMid.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                CellstyleinfoRMid.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                CellstyleinfoRMid.DataFormat = oDataFormat.GetFormat(FormatData())
                CellstyleinfoRMid.SetFont(FontInfo)

                Dim CellstyleBarcod As HSSFCellStyle '條碼
                ' Right-aligned style with the barcode font, used only for the order number next
                ' to the order line of the header.
                CellstyleBarcod = oWB.CreateCellStyle
                CellstyleBarcod.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                CellstyleBarcod.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                CellstyleBarcod.SetFont(FontBarcod)

                Dim oRowX As HSSFRow

                ' Row 0 is created before the loop. Each block writes into the row already held in
                ' oRowX and creates the next row whenever r advances.
                oRowX = oSheet.CreateRow(r)
                Dim oCellX As HSSFCell

                ' Spans that run "to the right edge" end at column 6, the amount column.
                iColsAt = 6
                blnPrnHead = True

                ' One pass per order header. Each pass queries that order's lines, writes them
                ' with their own totals and page labels, then resets the per-order counters at the
                ' bottom.
                For M As Integer = 0 To DtView.Rows.Count - 1
                    ' A new table per order, disposed in the Finally of this pass.
                    Dim dtView1 As New DataTable

                    Try
                        ' Price source: type 1 takes the price stored on the purchase line (a.C04)
                        ' and type 2 the item master price (b.C09). Any other value returns an
                        ' empty string, so the price and amount cells stay blank and the amount
                        ' total stays 0.
                        If ComboAmtType.SelectedValue.ToString = "1" Then
                            SQL1 = " select a.A03,a.C01,b.C01 as C01name, a.C02,a.C03 as Qty,a.C04 as amt"
                        ElseIf ComboAmtType.SelectedValue.ToString = "2" Then
                            SQL1 = " select a.A03,a.C01,b.C01 as C01name, a.C02,a.C03 as Qty,b.C09 as amt"
                        Else
                            SQL1 = " select a.A03,a.C01,b.C01 as C01name, a.C02,a.C03 as Qty,'' as amt"
                        End If
                        ' Adds the unit name from TBA105 through Ft_IIF_Isnull with an
                        ' empty-string fallback, and the line remark C07 as ps1. ps1 later decides
                        ' the row height and the second line of the name cell.
                        SQL1 = SQL1 & "," & Ft_IIF_Isnull("c.C01", "''") & " as 單位,a.C07 as ps1"
                        SQL1 = SQL1 & " from ((TBB023Q a left join TBA011 b on a.C01=b.A01)"
                        SQL1 = SQL1 & " left join TBA105 c on b.C07=c.A01)"
                        SQL1 = SQL1 & " where a.A01={0} "
                        ' Sort choices 1 to 4 order by line sequence, item code, b.C30 or item
                        ' name, each followed by Orderby; any other value adds no ORDER BY clause.
                        Select Case ComboOrder.SelectedValue
                            Case "1"
                                SQL1 = SQL1 & " order by a.A03 " & Orderby
                            Case "2"
                                SQL1 = SQL1 & " order by b.A01 " & Orderby
                            Case "3"
                                SQL1 = SQL1 & " order by b.C30 " & Orderby
                            Case "4"
                                SQL1 = SQL1 & " order by b.C01 " & Orderby
                        End Select

                        ' Only the A01 placeholder is left in SQL1, and it is filled with this
                        ' order's number.
                        SQL1 = String.Format(SQL1, SqlInsert(DtView.Rows(M).Item("A01"), False))
                        AdoConn1.objCmd.CommandText = SQL1
                        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                        AdoConn1.objAdapt.Fill(dtView1)

                        ' In single-order mode the bar is re-ranged to the item count of the order
                        ' just loaded.
                        If ComboprnType.SelectedValue = "1" Then
                            ProgressBar1.Maximum = dtView1.Rows.Count + 1
                            ProgressBar1.Value = 0
                        End If
                        ' Rows that hold the page-label cell, one per header written for this
                        ' order. After the last item each gets "page n/total", because the total
                        ' is known only once the whole order is laid out.
                        Dim lisPage As New List(Of Integer)

                        For i As Integer = 0 To dtView1.Rows.Count - 1
                            ' The header is written just before the first item of an order or of a
                            ' new page, so an order with no lines gets no header, totals or page
                            ' labels.
                            If blnPrnHead = True Then
                                ' nMaxLine is the usable page height and nManLine the lines kept
                                ' for the closing rows on the last page, both in 24-point units;
                                ' they are set again for each header.
                                nMaxLine = 33 : nManLine = 4

                                bImage = False
                                ' The logo is optional. When its file exists it is added to the
                                ' workbook again for every header, and the title row grows to 72
                                ' points (3 units) instead of 48 (2 units).
                                If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
                                    bImage = True
                                    Dim buffer As Byte() = File.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)
                                    ' The bytes are registered as JPEG, whatever format the file
                                    ' actually holds.
                                    browImg = oWB.AddPicture(buffer, PictureType.JPEG)
                                    Dim oPatriarch As HSSFPatriarch = oSheet.CreateDrawingPatriarch()
                                    'row1=col1=0開始位置
                                    'row2=col2=0，表示結束的時候還在第0行，0列
                                    'dx1是指在cell的x像素处开始,比如0.5个cell,拉开图片的一个角
                                    'dy1是指在cell的y像素处开始,比如0.5个cell,拉开图片的一个角
                                    'dx2是指在cell的x像素处结束,比如0.5个cell,拉开图片的一个角
                                    'dy2是指在cell的y像素处结束,比如0.5个cell,拉开图片的一个角
                                    Dim anchor As HSSFClientAnchor = New HSSFClientAnchor(20, 10, 350, 245, 0, r, 1, r)
                                    ' The anchor runs from column 0 to column 1 on the title row
                                    ' only, with the offsets placing the picture inside those
                                    ' cells.
                                    Dim picture As HSSFPicture = oPatriarch.CreatePicture(anchor, browImg)
                                    oRowX.HeightInPoints = 72
                                Else
                                    oRowX.HeightInPoints = 24 * 2 '每列高
                                End If
                                '第一行
                                oCellX = oRowX.CreateCell(COLSTART)
                                oCellX.CellStyle = CellStyleTitle
                                oCellX.SetCellValue(strTitle)
                                ' The title text starts at COLSTART and spans to column iColsAt on
                                ' the same row.
                                Call setCellDataType(oSheet, r, COLSTART, r, iColsAt)

                                r = r + 1
                                oRowX = oSheet.CreateRow(r)
                                oRowX.HeightInPoints = 24

                                '第二行
                                strEnd = fw("廠商：") & DtView.Rows(M).Item("C02").ToString.Trim & DtView.Rows(M).Item("Sname").ToString.Trim
                                oCellX = oRowX.CreateCell(0)
                                oCellX.CellStyle = CellStyleInfoL
                                oCellX.SetCellValue(strEnd)
                                Call setCellDataType(oSheet, r, 0, r, 3)

                                strEnd = fw("列印日期：") & Cdays()
                                oCellX = oRowX.CreateCell(4)
                                oCellX.CellStyle = CellStyleInfoR
                                oCellX.SetCellValue(strEnd)
                                Call setCellDataType(oSheet, r, 4, r, iColsAt)

                                r = r + 1
                                oRowX = oSheet.CreateRow(r)
                                oRowX.HeightInPoints = 24

                                '第二三行
                                strEnd = fw("單號：") + DtView.Rows(M).Item("A01") & "  " & fw("採購日期：") + DtView.Rows(M).Item("C01")
                                oCellX = oRowX.CreateCell(0)
                                oCellX.CellStyle = CellStyleInfoL
                                oCellX.SetCellValue(strEnd)
                                Call setCellDataType(oSheet, r, 0, r, 3)

                                ' The same order number is wrapped in asterisks and shown in the
                                ' barcode style in columns 4 to 6.
                                strEnd = "*" + DtView.Rows(M).Item("A01") & "*"
                                oCellX = oRowX.CreateCell(4)
                                oCellX.CellStyle = CellstyleBarcod
                                oCellX.SetCellValue(strEnd)
                                Call setCellDataType(oSheet, r, 4, r, iColsAt)

                                r = r + 1
                                oRowX = oSheet.CreateRow(r)
                                oRowX.HeightInPoints = 24

                                '第三行
                                strEnd = fw("採購人員：") + IIf(PuC18 = "B", Fun_App10.Trim(DtView.Rows(M).Item("C08") & "") & " ", "") + DtView.Rows(M).Item("EmpName")
                                oCellX = oRowX.CreateCell(0)
                                oCellX.CellStyle = CellStyleInfoL
                                oCellX.SetCellValue(strEnd)
                                Call setCellDataType(oSheet, r, 0, r, 3)

                                ' Column 4 of this row is left empty here because it is the
                                ' page-label cell. Its row index goes into lisPage so the label
                                ' can be filled in after the order is finished.
                                oCellX = oRowX.CreateCell(4)
                                oCellX.CellStyle = CellStyleInfoR
                                Call setCellDataType(oSheet, r, 4, r, iColsAt)
                                lisPage.Add(r)

                                r = r + 1
                                oRowX = oSheet.CreateRow(r)
                                oRowX.HeightInPoints = 24

                                '第四行
                                strEnd = fw("備註：") & Fun_App10.Trim(DtView.Rows(M).Item("C05") & "")
                                oCellX = oRowX.CreateCell(0)
                                oCellX.CellStyle = CellStyleInfoL
                                oCellX.SetCellValue(strEnd)
                                Call setCellDataType(oSheet, r, 0, r, iColsAt)

                                '表頭
                                r = r + 1
                                ' Column-header row. The unit header in column 4 is written only
                                ' when PuC101 is A, matching the unit text written in each item
                                ' row.
                                oRowX = oSheet.CreateRow(r)
                                oRowX.HeightInPoints = 24
                                oCellX = oRowX.CreateCell(0)
                                oCellX.CellStyle = CellStyletitleC
                                oCellX.SetCellValue(fw("序"))

                                oCellX = oRowX.CreateCell(1)
                                oCellX.CellStyle = CellStyletitleC
                                oCellX.SetCellValue(fw("商品代號"))

                                oCellX = oRowX.CreateCell(2)
                                oCellX.CellStyle = CellStyletitleC
                                oCellX.SetCellValue(fw("商品名稱"))

                                oCellX = oRowX.CreateCell(3)
                                oCellX.CellStyle = CellStyletitleC
                                oCellX.SetCellValue(fw("數量"))

                                oCellX = oRowX.CreateCell(4)
                                oCellX.CellStyle = CellStyletitleC
                                If PuC101 = "A" Then
                                    oCellX.SetCellValue(fw("單位"))
                                End If


                                oCellX = oRowX.CreateCell(5)
                                oCellX.CellStyle = CellStyletitleC
                                oCellX.SetCellValue(fw("單價"))

                                oCellX = oRowX.CreateCell(6)
                                oCellX.CellStyle = CellStyletitleC
                                oCellX.SetCellValue(fw("金額"))

                                r = r + 1
                                oRowX = oSheet.CreateRow(r)
                                oRowX.HeightInPoints = 24
                                intPage = intPage + 1

                                ' Header height in line units: the title row counts 2, or 3 with
                                ' the logo, plus the vendor, number, employee, remark and
                                ' column-header rows, giving 7 or 8.
                                If bImage Then
                                    intRow = 8
                                Else
                                    intRow = 7
                                End If
                                blnPrnHead = False
                            End If
                            ' Item rows come in three kinds: with a picture, with a remark but no
                            ' picture, and plain. The first two use a 96-point row, four 24-point
                            ' units, so intRow gets 3 extra here and 1 more once the row is done.
                            If PuC56 = "A" Or (dtView1.Rows(i).Item("ps1") & "") <> "" Then
                                ' fun_ItemImage decides whether a picture is drawn for this item
                                ' code.
                                If fun_ItemImage(dtView1.Rows(i).Item("C01") & "") Then

                                    Try
                                        '顯示圖片
                                        bImage = False
                                        ' The picture path is the item code appended to
                                        ' Image\Item, with no extension. bImage is reused in this
                                        ' block, but it is set again before it is read at the next
                                        ' header.
                                        strimg = Apppath & "\Image\Item" & dtView1.Rows(i).Item("C01").ToString.Trim
                                        Dim bytes As Byte() = File.ReadAllBytes(strimg)
                                        browImg = oWB.AddPicture(bytes, PictureType.JPEG)
                                        Dim oPatriarch As HSSFPatriarch = oSheet.CreateDrawingPatriarch()
                                        'row1=col1=0開始位置
                                        'row2=col2=0，表示結束的時候還在第0行，0列
                                        'dx1是指在cell的x像素处开始,比如0.5个cell,拉开图片的一个角
                                        'dy1是指在cell的y像素处开始,比如0.5个cell,拉开图片的一个角
                                        'dx2是指在cell的x像素处结束,比如0.5个cell,拉开图片的一个角
                                        'dy2是指在cell的y像素处结束,比如0.5个cell,拉开图片的一个角
                                        Dim anchor As HSSFClientAnchor = New HSSFClientAnchor(20, 10, 500, 245, 1, r, 1, r)
                                        ' The picture sits inside column 1 of this row. Any
                                        ' failure while reading or adding it is ignored, so the
                                        ' row is still written without the picture.
                                        Dim picture As HSSFPicture = oPatriarch.CreatePicture(anchor, browImg)
                                    Catch ex As Exception
                                    End Try

                                    oCellX = oRowX.CreateCell(0)
                                    oCellX.CellStyle = CellstyleinfoLMid
                                    oCellX.SetCellValue(CStr(i + 1))
                                    oCellX = oRowX.CreateCell(1)
                                    oCellX.CellStyle = CellstyleinfoLMid
                                    ' The item code is pushed right by 28 spaces so its text
                                    ' clears the picture drawn at the left of the same cell.
                                    oCellX.SetCellValue(Space(28) & Fun_App10.Trim(dtView1.Rows(i).Item("C01")) & "")
                                    oRowX.HeightInPoints = 96
                                    intRow = intRow + 3
                                Else

                                    oCellX = oRowX.CreateCell(0)
                                    oCellX.CellStyle = CellstyleinfoLMid
                                    oCellX.SetCellValue(CStr(i + 1))
                                    oCellX = oRowX.CreateCell(1)
                                    oCellX.CellStyle = CellstyleinfoLMid
                                    oCellX.SetCellValue(Fun_App10.Trim(dtView1.Rows(i).Item("C01")) & "")
                                    ' A remark without a picture still needs the tall row, because
                                    ' the remark is written as a second line in the name cell.
                                    If (dtView1.Rows(i).Item("ps1") & "") <> "" Then
                                        oRowX.HeightInPoints = 96
                                        intRow = intRow + 3
                                    Else
                                        oRowX.HeightInPoints = 24
                                    End If
                                End If
                            Else
                                oCellX = oRowX.CreateCell(0)
                                oCellX.CellStyle = CellstyleinfoLMid
                                oCellX.SetCellValue(CStr(i + 1))
                                oCellX = oRowX.CreateCell(1)
                                oCellX.CellStyle = CellstyleinfoLMid
                                oCellX.SetCellValue(Fun_App10.Trim(dtView1.Rows(i).Item("C01")) & "")
                                oRowX.HeightInPoints = 24
                            End If
                            oCellX = oRowX.CreateCell(2)
                            ' With a remark, the name cell holds the name, a line break and the
                            ' trimmed remark, and it uses the wrapping style.
                            If (dtView1.Rows(i).Item("ps1") & "") <> "" Then
                                oCellX.SetCellValue(dtView1.Rows(i).Item("C01name") & strNewLine & dtView1.Rows(i).Item("ps1").ToString.Trim)
                                oCellX.CellStyle = CellstyleinfoMid
                            Else
                                oCellX.SetCellValue(dtView1.Rows(i).Item("C01name") & "")
                                oCellX.CellStyle = CellstyleinfoLMid
                            End If

                            Dim strDanWei As String = ""
                            ' The unit follows a space in column 4 only when PuC101 is A;
                            ' otherwise column 4 gets an empty string.
                            If PuC101 = "A" Then
                                strDanWei = " " & dtView1.Rows(i).Item("單位")
                            Else
                                strDanWei = ""
                            End If

                            oCellX = oRowX.CreateCell(3)
                            oCellX.CellStyle = CellstyleinfoRMid
                            oCellX.SetCellValue(Convert.ToDouble(dtView1.Rows(i).Item("Qty")))

                            oCellX = oRowX.CreateCell(4)
                            oCellX.CellStyle = CellstyleinfoLMid
                            oCellX.SetCellValue(strDanWei)

                            oCellX = oRowX.CreateCell(5)
                            oCellX.CellStyle = CellstyleinfoRMid
                            ' Price and amount are left blank when amt is empty, which is every
                            ' line under price type 3.
                            If Fun_App10.Trim(dtView1.Rows(i).Item("Amt") & "") <> "" Then    '單價
                                oCellX.SetCellValue(Convert.ToDouble(dtView1.Rows(i).Item("Amt") & ""))   '單價
                            End If

                            oCellX = oRowX.CreateCell(6)
                            oCellX.CellStyle = CellstyleinfoRMid
                            If (dtView1.Rows(i).Item("Amt") & "") <> "" Then
                                oCellX.SetCellValue(Convert.ToDouble(CDBL_X(dtView1.Rows(i).Item("Qty")) * CDBL_X(dtView1.Rows(i).Item("Amt")) & ""))
                            End If

                            ' Every line adds to the quantity total, but only lines with a price
                            ' add to the amount total.
                            dblTolQty(4) = dblTolQty(4) + CDBL_X(dtView1.Rows(i).Item("Qty"))  '數量合計

                            If (dtView1.Rows(i).Item("Amt") & "") <> "" Then
                                dblTolQty(7) = dblTolQty(7) + CDBL_X(dtView1.Rows(i).Item("Qty")) * CDBL_X(dtView1.Rows(i).Item("Amt"))  '金額合計
                            End If

                            '檢查是否達此頁最大值，如超過則換頁
                            intRow = intRow + 1
                            ' Every item adds one line unit, on top of the 3 extra units already
                            ' counted for a tall row.
                            r = r + 1
                            oRowX = oSheet.CreateRow(r)
                            If ComboprnType.SelectedValue = "1" Then
                                ProgressBar1.Value = ProgressBar1.Value + 1
                            End If

                            ' Before the next item, checks whether it still fits on this page; the
                            ' last item instead writes the totals and finishes the page.
                            If i <> dtView1.Rows.Count - 1 Then
                                ' nInfoRow is the extra room the next item needs: 4 when it will
                                ' be tall (a picture or a remark), otherwise 0.
                                Dim nInfoRow As Integer = 0
                                If PuC56 = "A" Or (dtView1.Rows(i + 1).Item("ps1") & "") <> "" Then
                                    If fun_ItemImage(dtView1.Rows(i + 1).Item("C01") & "") Then '第二行有貨品圖片
                                        nInfoRow = 4
                                    ElseIf (dtView1.Rows(i + 1).Item("ps1") & "") <> "" Then
                                        nInfoRow = 4
                                    End If
                                End If
                                ' When the next item is the last one, room for the closing rows
                                ' (nManLine) is also reserved, keeping the totals with that item.
                                ' For example, intRow 26 + nManLine 4 + nInfoRow 4 = 34, which is
                                ' at least 33, so a break is forced.
                                If i + 1 = dtView1.Rows.Count - 1 Then       ' 剩最後一筆
                                    If intRow + nManLine + nInfoRow >= nMaxLine Then '即將換頁
                                        ' Creates blank rows from r to r + (nMaxLine - intRow),
                                        ' moves r to the last of them and sets the break just
                                        ' above it. For example, r 40 and intRow 26 create rows 40
                                        ' to 47, set r to 47 and break after row 46, so the next
                                        ' header starts on row 47.
                                        blnPrnHead = True : iRowX = r + (nMaxLine - intRow)
                                        For v As Integer = r To iRowX
                                            oRowX = oSheet.CreateRow(v)
                                            oRowX.HeightInPoints = 24
                                        Next
                                        r = iRowX
                                        oSheet.SetRowBreak(r - 1)
                                    End If
                                Else
                                    ' For any other next item only its own extra height is
                                    ' checked. With intRow 30 and a plain next item, 30 is below
                                    ' 33 and the item stays on this page; at intRow 33 only row r
                                    ' is recreated and the break falls right above it.
                                    If intRow + nInfoRow >= nMaxLine Then '即將換頁
                                        blnPrnHead = True : iRowX = r + (nMaxLine - intRow)

                                        For v As Integer = r To iRowX
                                            oRowX = oSheet.CreateRow(v)
                                            oRowX.HeightInPoints = 24
                                        Next
                                        r = iRowX
                                        oSheet.SetRowBreak(r - 1)
                                    End If
                                End If
                            Else
                                ' Last item: the totals row follows it, with the quantity sum
                                ' under the name column and the amount sum in the amount column.
                                strEnd = fw("數量合計：")
                                oCellX = oRowX.CreateCell(1)
                                oCellX.CellStyle = CellStyleInfoR
                                oCellX.SetCellValue(strEnd)

                                oCellX = oRowX.CreateCell(2)
                                oCellX.CellStyle = CellStyleHead1L
                                ' The totals pass through CStr and back to Double, so they are
                                ' stored as numbers shown in the Head1 number format.
                                oCellX.SetCellValue(Convert.ToDouble(CStr(dblTolQty(4))))

                                strEnd = fw("採購金額：")
                                oCellX = oRowX.CreateCell(4)
                                oCellX.CellStyle = CellStyleInfoL
                                oCellX.SetCellValue(strEnd)
                                Call setCellDataType(oSheet, r, 4, r, 5)

                                oCellX = oRowX.CreateCell(6)
                                oCellX.CellStyle = CellStyleHead1L
                                oCellX.SetCellValue(Convert.ToDouble(CStr(dblTolQty(7))))

                                oRowX.HeightInPoints = 24 '每列高
                                r = r + 1
                                oRowX = oSheet.CreateRow(r)
                                oRowX.HeightInPoints = 24

                                ' Pads the rest of the last page with blank rows, leaving nManLine
                                ' - 1 units for the signature. For example, intRow 20 gives iRowX
                                ' = r + (33 - 23) = r + 10; no row break is set here.
                                If nMaxLine - intRow > 0 Then
                                    iRowX = r + (nMaxLine - (intRow + (nManLine - 1)))
                                    For v As Integer = r To iRowX
                                        oRowX = oSheet.CreateRow(v)
                                        oRowX.HeightInPoints = 24
                                    Next
                                    r = iRowX
                                End If

                                ' Fills the page labels now that this order's page count is known;
                                ' with two headers written, the two labels read 1/2 and 2/2.
                                For z As Integer = 0 To lisPage.Count - 1 'insert page
                                    strEnd = fw("頁： ") & z + 1 & "/" & lisPage.Count
                                    oCellX = oSheet.GetRow(lisPage.Item(z)).GetCell(4)
                                    oCellX.SetCellValue(strEnd)
                                Next
                            End If
                        Next
                        ' The signature line is written for every order, even one with no lines.
                        ' It goes into whatever row oRowX holds at this point and spans two rows
                        ' across all columns.
                        strEnd = ""
                        strEnd = strEnd & fw("審    核 ______________") & Space(4)
                        strEnd = strEnd & fw("製    表 ______________") & Space(4)
                        strEnd = strEnd & fw("簽    收 ______________")
                        oCellX = oRowX.CreateCell(0)
                        oCellX.CellStyle = CellStyleInfoAdr
                        oCellX.SetCellValue(strEnd)
                        Call setCellDataType(oSheet, r, 0, r + 1, iColsAt)
                        '簽收
                        r = r + 1
                        ' Two more rows are created, so the next order's header starts after a
                        ' gap.
                        oRowX = oSheet.CreateRow(r)
                        oRowX.HeightInPoints = 24

                        r = r + 1
                        oRowX = oSheet.CreateRow(r)
                        oRowX.HeightInPoints = 24
                    Catch ex As Exception
                        ' An error in one order stops the whole run: the Err description is kept
                        ' and raised again to the outer handlers.
                        Err.Description = Err.Description : Err.Raise(1)
                    Finally
                        dtView1.Dispose()
                    End Try

                    ' In range mode the bar moves one step per finished order.
                    If ComboprnType.SelectedValue = "2" Then
                        ProgressBar1.Value = ProgressBar1.Value + 1
                    End If
                    ' Per-order state is reset, so the next order starts with zero totals and
                    ' writes a fresh header before its first line.
                    dblTolQty(4) = 0
                    dblTolQty(7) = 0
                    intPage = 1
                    blnPrnHead = True

                Next
                '---- 設置列印區域

                oSheet.PrintSetup.PaperSize = 9
                ' Portrait layout, centred across the page. With FitToPage off, the fixed 100%
                ' scale applies and the row breaks set above decide where pages end.
                oSheet.PrintSetup.Landscape = False
                oSheet.VerticallyCenter = False
                oSheet.HorizontallyCenter = True 'margin=0.5 剛好無邊 0.7會印超出
                oSheet.PrintSetup.FitWidth = 1
                oSheet.PrintSetup.FitHeight = 1
                oSheet.FitToPage = False
                oSheet.PrintSetup.Scale = 100

                ' Gridlines show on screen but are not printed; all four margins are set to 0.3,
                ' in Excel's inch units.
                oSheet.DisplayGridlines = True
                oSheet.IsPrintGridlines = False    '列印格線
                oSheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, (0.3))              '上下左右邊界
                oSheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, (0.3))              '上下左右邊界
                oSheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, (0.3))              '上下左右邊界
                oSheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, (0.3))              '上下左右邊界
                '設定欄寬
                If PuC56 = "A" Then
                    ' Widths are in 1/256 of a character. With PuC56 set to A, column 1 is widened
                    ' to 27 characters to hold the picture and the padded item code; otherwise
                    ' column 2 gets more room for names.
                    oSheet.SetColumnWidth(0, 256 * 5)
                    oSheet.SetColumnWidth(1, 256 * 27)
                    oSheet.SetColumnWidth(2, 256 * 28)
                    oSheet.SetColumnWidth(3, 256 * 6)
                    oSheet.SetColumnWidth(4, 256 * 6)
                    oSheet.SetColumnWidth(5, 256 * 6)
                    oSheet.SetColumnWidth(6, 256 * 13)
                Else
                    oSheet.SetColumnWidth(0, 256 * 5)
                    oSheet.SetColumnWidth(1, 256 * 16)
                    oSheet.SetColumnWidth(2, 256 * 33)
                    oSheet.SetColumnWidth(3, 256 * 7)
                    oSheet.SetColumnWidth(4, 256 * 7)
                    oSheet.SetColumnWidth(5, 256 * 7)
                    oSheet.SetColumnWidth(6, 256 * 18)
                End If
                ' Writes the whole workbook into ms; the byte array taken from it is what reaches
                ' the disk.
                oWB.Write(ms)
                ms.Flush()
                ms.Position = 0
                Dim myByData As Byte() = ms.ToArray()

                ' An interactive run gets a file name built from the current time down to
                ' milliseconds, so earlier reports in TEMP are kept. A silent run writes to the
                ' same Excel\Purchase_Temp.xls every time.
                If bolShow = True Then
                    strFile = Apppath & String.Format("\TEMP\{0}.xls", Format(Now(), "yyyyMMddHHmmssfff"))
                Else
                    strFile = Apppath & "\Excel\" & "Purchase_Temp.xls"
                End If
                ' FileMode.Create replaces an existing file of the same name.
                Dim FS As New FileStream(strFile, FileMode.Create)
                FS.Write(myByData, 0, myByData.Length)
                FS.Flush()
                FS.Close()

            Catch ex As Exception
                ' Passes the failure on to the outer Catch, after the Finally below has run.
                Err.Description = Err.Description : Err.Raise(1)
            Finally
                ' Runs even when building the workbook failed. When showing, pub_open_prnExcel
                ' gets X1 and the file path, and a False result raises its error text; otherwise
                ' X1 is hidden and Quit is called on it.
                If bolShow = True Then
                    Dim strError As String = ""
                    If pub_open_prnExcel(X1, strFile, strError) = False Then
                        Err.Description = strError : Err.Raise(1)
                    End If
                Else
                    X1.Visible = False
                    X1.Quit()

                End If
            End Try

        Catch ex As Exception
            ' Every raised error ends here and is shown through ShowMsg with the form, the
            ' exception and Err.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Restores the buttons and hides the bar however the run ended.
            Button1.Visible = True : Button2.Visible = True : btnSendMail.Visible = True
            ProgressBar1.Visible = False

            DtView.Dispose()
        End Try
    End Sub
#End Region
End Class
