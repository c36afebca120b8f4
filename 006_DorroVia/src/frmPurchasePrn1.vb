' Builds a printable Excel (.xls) purchase-request form with NPOI from order headers and their
' item lines, picked either by one order number or by a date range. The Load handler and the mode
' combo decide which filter inputs are visible. Button1_Click runs the query, groups the returned
' rows by order number and lays each order out as one or more pages on a single worksheet. Each
' page gets a repeated header block and item rows, and each order ends with a total and a
' signature line. Layout is driven by a running row index kept in step with a current row object,
' plus a per-page line count checked against nMaxLine. The finished workbook is written to a
' timestamped file under the TEMP folder and handed to pub_open_prnExcel to open.
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.HPSF
Imports NPOI.POIFS.FileSystem

Public Class frmPurchasePrn1
    Private cPrnNum As String   '列印編號
    ''' <summary>
    ''' Line budget for one printed page. It is reset to 33 at every page header and used both in
    ''' the page-break test (pageRows + 4 &gt;= nMaxLine) and in the blank-row padding written after
    ''' an order's total.
    ''' </summary>
    Private nMaxLine As Integer = 33  '一張表之列數

    ''' <summary>
    ''' Entry point for callers: it preloads the order-number box and shows the form modally. It
    ''' returns True in every case, even when ShowDialog throws, because the exception is swallowed
    ''' here.
    ''' </summary>
    Public Function gHelp(ByVal frmPrnNo As String, Optional ByVal C02 As String = "", Optional ByVal bolSendMail As Boolean = False) As Boolean
        Try
            TxtNo.Text = frmPrnNo
            Me.ShowDialog()
        Catch ex As Exception
        End Try
        Return True
    End Function
    ''' <summary>
    ''' The form disposes itself once closed, so each gHelp call needs a fresh instance of the form.
    ''' </summary>
    Private Sub prnSaleDetial_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prepares the filter UI: the two-entry mode combo, a default date range and the visibility of
    ''' the order-number inputs versus the date inputs.
    ''' </summary>
    Private Sub prnSaleDetial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Icon = AppFromIcon()
        Me.Text = IIf(titletype = True, "[" + Me.Name + "]", "") & Me.Text

        fun_frmAuto.SetFontSize(Me)

        Dim arrComboLists(1) As String
        Dim arrComboDescs(1) As String
        arrComboLists(0) = "1" : arrComboDescs(0) = "依單號"
        arrComboLists(1) = "2" : arrComboDescs(1) = "依日期區間"
        Fun_Days.ComboListsNotDB(ComboprnType, arrComboLists, arrComboDescs)

        showLable(True)
        ' The format string keeps the year and month of today's date and forces the day to 01, so
        ' the default range runs from the first of the current month to today.
        txtD1.Text = Fun_Days.FormatDay(Cdays(), "yyyy/MM/01")
        txtD2.text = Fun_Days.Cdays()


        TxtNo.BackColor = Fun_Days.LockColor : TxtNo.ReadOnly = False : txtD1.BackColor = Fun_Days.SelectColor : txtD2.BackColor = Fun_Days.SelectColor
        ComboprnType.BackColor = UnLockColor

        ' Without a preset order number the form is locked into date-range mode. With one, the
        ' user may switch modes, and the order-number inputs stay visible from the earlier
        ' showLable(True).
        If TxtNo.Text.Trim = "" Then
            ComboprnType.SelectedValue = "2" : ComboprnType.Enabled = False
            showLable(False)
        Else
            ComboprnType.Enabled = True
        End If

        ms_ttf(Me, "微軟正黑體")
    End Sub

    ''' <summary>
    ''' Builds and opens the report. Any failure, including the no-data case, is raised as an Err
    ''' and reported once by the outer Catch.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cSql As String = ""
        Dim dt As New DataTable
        Try
            ' Both buttons are hidden while the report is built so it cannot be started twice. The
            ' Finally block shows them again whatever happens.
            Button1.Visible = False : Button2.Visible = False : ProgressBar1.Visible = True : ProgressBar1.Value = 0

            cPrnNum = FormatData() '列印編號

            Dim cTitle1 As String = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
            Dim cTitle2 As String = ""
            Dim cTitle3 As String = fw("《 申 購 單 》") & cTitle2

            ' Title printed in the first row of every page: the company name in brackets, or a
            ' prompt to set it when PuStoreName is blank.
            cTitle1 = "【" & IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】" & "申購單"

            Dim tPath As String

            '抓資料
            cSql = " select a.A01 as 單號,a.C01 as 日期,a.C02 as 廠商代號,c.C01 as 廠商名稱"
            cSql += ",a.C08 as 申購人代號,d.C02 as 申購人名稱"
            cSql += ",b.A02 as 序號,b.C01 as 品名,b.C02 as 規格,b.C03 as 數量,b.C04 as 單價,b.C05 as 金額,a.C04 as 據點代號,a.C03 as 備註 "
            ' Item lines are inner-joined, so an order without items yields no rows and is not
            ' printed. Vendor and requester are left-joined, so a missing master record still
            ' yields rows, only with blank names.
            cSql += " from (((TBB165 as a"
            cSql += " inner join TBB166 as b on a.A01=b.A01)"
            cSql += " left join TBA006 as c on a.C02=c.A01)"
            cSql += " left join TBA007 as d on a.C08=d.A01)"
            cSql += " where 1=1"
            ' Mode 1 filters on the exact order number and mode 2 on header dates between both
            ' bounds. If the box that mode needs is blank, no filter is added and every order is
            ' returned.
            If ComboprnType.SelectedValue = "1" Then
                If TxtNo.Text.Trim <> "" Then
                    cSql += " and a.A01 = {0} "
                    cSql = String.Format(cSql, SqlInsert(TxtNo.Text, False))
                End If
            Else
                If txtD1.Text.Trim <> "" And txtD2.Text.Trim <> "" Then
                    cSql += " and a.C01 between {0} and {1}"
                    cSql = String.Format(cSql, SqlInsert(txtD1.Text, False), SqlInsert(txtD2.Text, False))
                End If
            End If
            ' Ordering by order number and then line number keeps each order's rows together. The
            ' grouping loop relies on this when it spots a new order by comparing against sno.
            cSql += " order by a.A01,b.A02 "

            AdoConn1.objCmd.CommandText = cSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)

            ' An empty result raises an error with a no-data message, which the outer Catch shows.
            If dt.Rows.Count > 0 Then
                '//------------------------------------------Lines_Start
                Try
                    ' The whole report goes on one sheet, with the orders and their pages
                    ' following one another down the rows.
                    Dim xlsHssfworkbook As New NPOI.HSSF.UserModel.HSSFWorkbook()
                    Dim ms As New System.IO.MemoryStream()
                    Dim sheet As NPOI.HSSF.UserModel.HSSFSheet = xlsHssfworkbook.CreateSheet()
                    Dim xlsHssfdataformat As NPOI.HSSF.UserModel.HSSFDataFormat = xlsHssfworkbook.CreateDataFormat()
                    Dim hfk As NPOI.SS.UserModel.IDataFormat = xlsHssfworkbook.CreateDataFormat()

                    '設定查詢相關樣式----開始
                    '設定字型
                    Dim titleFont = xlsHssfworkbook.CreateFont()
                    fun_excel_font(titleFont, 16, True, 0)
                    Dim itemFont = xlsHssfworkbook.CreateFont()
                    fun_excel_font(itemFont, 12, True, 0)
                    Dim contFont = xlsHssfworkbook.CreateFont()
                    fun_excel_font(contFont, 12, False, 0)
                    Dim barFont = xlsHssfworkbook.CreateFont()
                    fun_excel_fontBarcod(barFont, 10, False, 0)

                    ' The Hstyle* styles are unbordered header styles. The body* styles serve the
                    ' item table, and their "o" variants use the regular content font with a
                    ' hairline bottom border.
                    Dim Hstyletitle As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    Hstyletitle.VerticalAlignment = VerticalAlignment.Center : Hstyletitle.Alignment = HorizontalAlignment.Center : Hstyletitle.SetFont(titleFont)
                    Dim Hstyleh As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    Hstyleh.VerticalAlignment = VerticalAlignment.Center : Hstyleh.Alignment = HorizontalAlignment.Left : Hstyleh.SetFont(itemFont)
                    Dim Hstylehd As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    Hstylehd.VerticalAlignment = VerticalAlignment.Center : Hstylehd.Alignment = HorizontalAlignment.Left : Hstylehd.DataFormat = xlsHssfdataformat.GetFormat(FormatData()) : Hstylehd.SetFont(itemFont)
                    Dim Hstyle As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    Hstyle.VerticalAlignment = VerticalAlignment.Center : Hstyle.Alignment = HorizontalAlignment.Right : Hstyle.SetFont(itemFont)
                    Dim Hstyled As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    Hstyled.VerticalAlignment = VerticalAlignment.Center : Hstyled.Alignment = HorizontalAlignment.Right : Hstyled.DataFormat = xlsHssfdataformat.GetFormat(FormatData()) : Hstyled.SetFont(itemFont)
                    Dim Hstylel As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    Hstylel.VerticalAlignment = VerticalAlignment.Center : Hstylel.Alignment = HorizontalAlignment.Center : Hstylel.SetFont(itemFont)
                    Dim bodyHstyleh As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    bodyHstyleh.BorderTop = BorderStyle.Thin : bodyHstyleh.BorderBottom = BorderStyle.Thin : bodyHstyleh.BorderLeft = BorderStyle.Thin : bodyHstyleh.BorderRight = BorderStyle.Thin
                    bodyHstyleh.VerticalAlignment = VerticalAlignment.Center : bodyHstyleh.Alignment = HorizontalAlignment.Center : bodyHstyleh.SetFont(titleFont)
                    Dim bodyHstyled As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    bodyHstyled.BorderTop = BorderStyle.Thin : bodyHstyled.BorderBottom = BorderStyle.Thin : bodyHstyled.BorderLeft = BorderStyle.Thin : bodyHstyled.BorderRight = BorderStyle.Thin
                    bodyHstyled.VerticalAlignment = VerticalAlignment.Center : bodyHstyled.Alignment = HorizontalAlignment.Right : bodyHstyled.SetFont(itemFont)
                    Dim bodyHstylet As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    bodyHstylet.BorderTop = BorderStyle.Thin : bodyHstylet.BorderBottom = BorderStyle.Thin : bodyHstylet.VerticalAlignment = VerticalAlignment.Center : bodyHstylet.Alignment = HorizontalAlignment.Left : bodyHstylet.SetFont(itemFont)

                    Dim bodyHstyleo As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    bodyHstyleo.BorderTop = BorderStyle.Thin : bodyHstyleo.BorderBottom = BorderStyle.Thin : bodyHstyleo.BorderLeft = BorderStyle.Thin : bodyHstyleo.BorderRight = BorderStyle.Thin
                    bodyHstyleo.VerticalAlignment = VerticalAlignment.Center : bodyHstyleo.Alignment = HorizontalAlignment.Center : bodyHstyleo.SetFont(contFont)
                    Dim bodyHstyleod As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    bodyHstyleod.VerticalAlignment = VerticalAlignment.Center : bodyHstyleod.Alignment = HorizontalAlignment.Left : bodyHstyleod.BorderBottom = BorderStyle.Hair : bodyHstyleod.SetFont(contFont)
                    Dim bodyHstyleor As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    bodyHstyleor.VerticalAlignment = VerticalAlignment.Center : bodyHstyleor.Alignment = HorizontalAlignment.Right : bodyHstyleor.BorderBottom = BorderStyle.Hair : bodyHstyleor.SetFont(contFont)
                    Dim bodyHstyleoz As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    bodyHstyleoz.VerticalAlignment = VerticalAlignment.Center : bodyHstyleoz.Alignment = HorizontalAlignment.Left : bodyHstyleoz.BorderBottom = BorderStyle.Hair : bodyHstyleoz.WrapText = True : bodyHstyleoz.SetFont(contFont)

                    Dim bodyHstyleoi As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    bodyHstyleoi.VerticalAlignment = VerticalAlignment.Center : bodyHstyleoi.Alignment = HorizontalAlignment.Right : bodyHstyleoi.BorderBottom = BorderStyle.Hair : bodyHstyleoi.DataFormat = xlsHssfdataformat.GetFormat(FormatData()) : bodyHstyleoi.SetFont(contFont)

                    Dim bodyHstyleDep As NPOI.HSSF.UserModel.HSSFCellStyle = xlsHssfworkbook.CreateCellStyle()
                    bodyHstyleDep.VerticalAlignment = VerticalAlignment.Center : bodyHstyleDep.Alignment = HorizontalAlignment.Right : bodyHstyleDep.SetFont(barFont)
                    '設定查詢相關樣式----結束

                    '設定第一列樣式及值
                    Dim row6 As HSSFRow = sheet.CreateRow(0)
                    ' iColx is the last of the six table columns (0 to 5) and is used as the right
                    ' edge of header spans. beNew means a page header must be written before the
                    ' next item.
                    Dim iColx As Integer = 5 : Dim beNew As Boolean = True
                    Dim iAmt As Decimal = 0


                    ' iRow and row6 move together: row6 is always the already created, still empty
                    ' row at index iRow. Each block writes into row6 and then advances both.
                    ' pageRows counts the lines used on the current page, and PageNo is the next
                    ' page number within the current order.
                    Dim iRow As Integer = 0 : Dim pageRows As Integer : Dim pageRowend As Integer : Dim PageNo As Integer = 1

                    ' Arr_iRow(p) holds the sheet row of page p's requester line. Column 3 of that
                    ' row receives the "page p/total" text once the order's page count is known.
                    Dim Arr_iRow() As String

                    Dim [cStr] As String

                    Dim cLot As String
                    Dim lbNewRow As Boolean
                    Dim sno As String = ""
                    ' Walks every result row but acts only on the first row of each order. The
                    ' whole order is then printed from dtApp1, and its remaining rows in dt are
                    ' passed over by the sno check.
                    For xj = 0 To dt.Rows.Count - 1
                        If sno <> dt.Rows(xj)("單號").ToString.Trim Then
                            iAmt = 0 : sno = dt.Rows(xj)("單號").ToString.Trim
                            Dim dtApp1 As New DataTable
                            Try
                                ' Copies the current order's rows into dtApp1. CopyToDataTable
                                ' needs at least one row, which holds because the current row
                                ' itself matches.
                                Dim query610 = From row In dt _
                                               Where row("單號").ToString().Trim() = sno
                                dtApp1 = query610.CopyToDataTable
                                ' The progress bar is restarted for each order and steps once per
                                ' item.
                                ProgressBar1.Maximum = dtApp1.Rows.Count + 1 : ProgressBar1.Value = 0


                                ' Sizes the page-row array as the ceiling of items / 20 plus spare
                                ' slots. For example, 45 items give cLot 3, so ReDim allows
                                ' indices 0 to 8. The array is rebuilt empty for every order.
                                cLot = Int(dtApp1.Rows.Count / 20)
                                If (dtApp1.Rows.Count Mod 20) <> 0 Then cLot = Int(cLot) + 1
                                ReDim Arr_iRow(cLot + 5)

                                For ix = 0 To dtApp1.Rows.Count - 1
                                    ' Page header block. It is written before the first item of an
                                    ' order and again after every page break.
                                    If beNew = True Then
                                        nMaxLine = 33 : lbNewRow = False
                                        '設定列印相關表頭----開始
                                        subLogoSet((dtApp1.Rows(ix)("據點代號") & "").ToString.Trim, True, True) '抓LOGO
                                        ' When the logo file exists, it is embedded as a JPEG and
                                        ' lbNewRow is set. This makes the title row taller and
                                        ' counts one extra header line on the page.
                                        If My.Computer.FileSystem.FileExists(Apppath + "\Image\" + PuIMGLOG_001) Then
                                            lbNewRow = True

                                            Dim bin As Byte() = System.IO.File.ReadAllBytes(Apppath + "\Image\" + PuIMGLOG_001)
                                            Dim pictureIdx As Integer
                                            pictureIdx = xlsHssfworkbook.AddPicture(bin, PictureType.JPEG)
                                            Dim patriarch As HSSFPatriarch = sheet.CreateDrawingPatriarch()
                                            ' Anchors the picture from column 0 to column 1 on the
                                            ' title row. The four leading numbers are offsets
                                            ' inside the start and end cells.
                                            Dim anchor As New HSSFClientAnchor(20, 10, 350, 245, 0, iRow, 1, iRow)
                                            Dim pict As HSSFPicture = patriarch.CreatePicture(anchor, pictureIdx)
                                        End If

                                        ' A title row of 72 points leaves room for the logo.
                                        ' Without a logo the row is 48 points.
                                        If lbNewRow Then
                                            row6.HeightInPoints = 72
                                        Else
                                            row6.HeightInPoints = 48
                                        End If
                                        Dim cell6 As HSSFCell = row6.CreateCell(1)
                                        cell6.CellStyle = Hstyletitle
                                        cell6.SetCellValue(cTitle1)
                                        ' Applied to columns 1 to iColx of the title row, leaving
                                        ' column 0 to the logo.
                                        fun_excel.setCellDataType(sheet, iRow, 1, iRow, iColx)
                                        iRow += 1
                                        '---------------------------------------------------------------------
                                        row6 = sheet.CreateRow(iRow) : row6.HeightInPoints = 24
                                        ' The vendor line is empty when the order has no vendor
                                        ' code. Header text is taken from dt.Rows(xj), the order's
                                        ' first row, so it repeats unchanged on every page of that
                                        ' order.
                                        If (dtApp1.Rows(ix)("廠商代號") & "").ToString.Trim <> "" Then
                                            [cStr] = fw("廠商：") + dt.Rows(xj)("廠商代號") & "  " & dt.Rows(xj)("廠商名稱")
                                        Else
                                            [cStr] = ""
                                        End If
                                        Dim cell6a As HSSFCell = row6.CreateCell(0) : cell6a.CellStyle = Hstyleh : cell6a.SetCellValue([cStr])
                                        fun_excel.setCellDataType(sheet, iRow, 0, iRow, 2)
                                        ' The print date comes from Cdays(), not from the order.
                                        [cStr] = fw("列印日期：") + Cdays()
                                        Dim cell6b As HSSFCell = row6.CreateCell(3) : cell6b.CellStyle = Hstyle : cell6b.SetCellValue([cStr])
                                        fun_excel.setCellDataType(sheet, iRow, 3, iRow, iColx)
                                        '---------------------------------------------------------------------
                                        iRow += 1
                                        row6 = sheet.CreateRow(iRow) : row6.HeightInPoints = 24
                                        [cStr] = fw("單號：") + dt.Rows(xj)("單號") & "  " & fw("申購日期：") + dt.Rows(xj)("日期")
                                        Dim cell6d As HSSFCell = row6.CreateCell(0) : cell6d.CellStyle = Hstyleh : cell6d.SetCellValue([cStr])
                                        fun_excel.setCellDataType(sheet, iRow, 0, iRow, 2)
                                        ' The order number is wrapped in asterisks and set in the
                                        ' font prepared by fun_excel_fontBarcod, in the
                                        ' right-aligned bodyHstyleDep style.
                                        [cStr] = "*" + dt.Rows(xj)("單號") & "*"
                                        Dim cell6c As HSSFCell = row6.CreateCell(3) : cell6c.CellStyle = bodyHstyleDep : cell6c.SetCellValue([cStr])
                                        fun_excel.setCellDataType(sheet, iRow, 3, iRow, iColx)
                                        '---------------------------------------------------------------------
                                        iRow += 1
                                        row6 = sheet.CreateRow(iRow) : row6.HeightInPoints = 24
                                        ' When PuC18 is "B", the requester's code is printed in
                                        ' front of the name.
                                        [cStr] = fw("申購人員：") + IIf(PuC18 = "B", Fun_App10.Trim(dt.Rows(xj)("申購人代號") & "") & " ", "") + dt.Rows(xj)("申購人名稱")
                                        Dim cell6e As HSSFCell = row6.CreateCell(0) : cell6e.CellStyle = Hstyleh : cell6e.SetCellValue([cStr])
                                        fun_excel.setCellDataType(sheet, iRow, 0, iRow, 2)
                                        ' Column 3 is given a style but left empty here. The page
                                        ' label is written into it after the whole order has been
                                        ' laid out.
                                        row6.CreateCell(3).CellStyle = Hstyle
                                        fun_excel.setCellDataType(sheet, iRow, 3, iRow, iColx)
                                        ' Records this page's label row before PageNo is
                                        ' incremented, so pages are numbered from 1.
                                        Arr_iRow(PageNo) = iRow 'Sheet頁號列
                                        '---------------------------------------------------------------------
                                        iRow += 1
                                        row6 = sheet.CreateRow(iRow) : row6.HeightInPoints = 24 : [cStr] = fw("備註：") + Fun_App10.Trim(dt.Rows(xj)("備註") & "")
                                        Dim cell6f As HSSFCell = row6.CreateCell(0) : cell6f.CellStyle = Hstyleh : cell6f.SetCellValue([cStr])
                                        fun_excel.setCellDataType(sheet, iRow, 0, iRow, iColx)
                                        '--------------------------------------------------------------------------------------------------------------------------------------------------
                                        iRow += 1
                                        row6 = sheet.CreateRow(iRow) : row6.HeightInPoints = 24
                                        ' Column headings. Columns 0 to 5 match the item cells
                                        ' written below.
                                        Dim cell6g As HSSFCell = row6.CreateCell(0) : cell6g.CellStyle = bodyHstylet : cell6g.SetCellValue(fw("序"))
                                        Dim cell6h As HSSFCell = row6.CreateCell(1) : cell6h.CellStyle = bodyHstylet : cell6h.SetCellValue(fw("品名"))
                                        Dim cell6i As HSSFCell = row6.CreateCell(2) : cell6i.CellStyle = bodyHstylet : cell6i.SetCellValue(fw("規格"))
                                        Dim cell6j As HSSFCell = row6.CreateCell(3) : cell6j.CellStyle = bodyHstylet : cell6j.SetCellValue(fw("數量"))
                                        Dim cell6k As HSSFCell = row6.CreateCell(4) : cell6k.CellStyle = bodyHstylet : cell6k.SetCellValue(fw("單價"))
                                        Dim cell6l As HSSFCell = row6.CreateCell(5) : cell6l.CellStyle = bodyHstylet : cell6l.SetCellValue(fw("金額"))
                                        iRow += 1
                                        ' PageNo is now one ahead of the pages written so far,
                                        ' which is why the label uses PageNo - 1 as the total.
                                        row6 = sheet.CreateRow(iRow) : row6.HeightInPoints = 24 : PageNo += 1
                                        '設定列印相關表頭----結束
                                        If lbNewRow Then pageRows = 7 Else pageRows = 6 '(1 : 頁次列 + 1 : 品名列 + 1 : 金額)
                                        beNew = False
                                    End If

                                    ' The sequence number is ix + 1, so it keeps running across
                                    ' the pages of an order rather than restarting on each page.
                                    Dim cell6m As HSSFCell = row6.CreateCell(0) : cell6m.CellStyle = bodyHstyleod : cell6m.SetCellValue(CStr(ix + 1))
                                    Dim cell6n As HSSFCell = row6.CreateCell(1) : cell6n.CellStyle = bodyHstyleod : cell6n.SetCellValue(Fun_App10.Trim(dtApp1.Rows(ix)("品名")) & "")
                                    Dim cell6o As HSSFCell = row6.CreateCell(2) : cell6o.CellStyle = bodyHstyleod : cell6o.SetCellValue(dtApp1.Rows(ix)("規格") & "")
                                    ' Quantity, price and amount are written as numbers so the
                                    ' cells keep a numeric type in Excel.
                                    Dim cell6p As HSSFCell = row6.CreateCell(3) : cell6p.CellStyle = bodyHstyleoi : cell6p.SetCellValue(Convert.ToDouble(dtApp1.Rows(ix)("數量")))
                                    Dim cell6q As HSSFCell = row6.CreateCell(4) : cell6q.CellStyle = bodyHstyleoi : cell6q.SetCellValue(Convert.ToDouble(dtApp1.Rows(ix)("單價")))
                                    Dim cell6r As HSSFCell = row6.CreateCell(5) : cell6r.CellStyle = bodyHstyleoi : cell6r.SetCellValue(Convert.ToDouble(dtApp1.Rows(ix)("金額")))

                                    ' Running total for the current order. It is reset to 0
                                    ' whenever a new order number starts.
                                    iAmt += dtApp1.Rows(ix)("金額")

                                    pageRows += 1
                                    iRow += 1 : row6 = sheet.CreateRow(iRow) : row6.HeightInPoints = 24
                                    ProgressBar1.Value += 1

                                    ' Break test, worked through: without a logo pageRows starts
                                    ' at 6, so the 23rd item brings it to 29, and 29 + 4 >= 33
                                    ' forces a new page. With a logo the break comes after 22
                                    ' items.
                                    If (pageRows + 4) >= nMaxLine Then
                                        beNew = True  '換頁Tag
                                        ' When more items follow, the page is padded with blank
                                        ' rows. With pageRows 29, rows iRow to iRow + 4 are
                                        ' created and iRow ends on the last of them, which becomes
                                        ' the next page's title row.
                                        If ix <> (dtApp1.Rows.Count - 1) Then
                                            pageRowend = iRow + (nMaxLine - pageRows)
                                            For jAmt = iRow To pageRowend
                                                row6 = sheet.CreateRow(jAmt) : row6.HeightInPoints = 24
                                            Next : iRow = pageRowend
                                        Else
                                            ' When the break falls on the last item, only the
                                            ' total row is written and no padding follows.
                                            [cStr] = fw("申購金額：")
                                            Dim cellx1 As HSSFCell = row6.CreateCell(3) : cellx1.CellStyle = Hstyle : cellx1.SetCellValue([cStr])
                                            fun_excel.setCellDataType(sheet, iRow, 3, iRow, 4)

                                            Dim cell6x4 As HSSFCell = row6.CreateCell(5) : cell6x4.CellStyle = Hstyled : cell6x4.SetCellValue(Convert.ToDouble(CStr(iAmt)))
                                            iRow += 1 : row6 = sheet.CreateRow(iRow) : row6.HeightInPoints = 24
                                        End If
                                    ElseIf ix = (dtApp1.Rows.Count - 1) Then
                                        [cStr] = fw("申購金額：")
                                        Dim cellx1 As HSSFCell = row6.CreateCell(3) : cellx1.CellStyle = Hstyle : cellx1.SetCellValue([cStr])
                                        fun_excel.setCellDataType(sheet, iRow, 3, iRow, 4)

                                        Dim cell6x4 As HSSFCell = row6.CreateCell(5) : cell6x4.CellStyle = Hstyled : cell6x4.SetCellValue(Convert.ToDouble(CStr(iAmt)))
                                        iRow += 1 : row6 = sheet.CreateRow(iRow) : row6.HeightInPoints = 24
                                        If (nMaxLine - pageRows) > 0 Then
                                            pageRowend = iRow + (nMaxLine - (pageRows + 3))
                                            For jAmt = iRow To pageRowend
                                                row6 = sheet.CreateRow(jAmt) : row6.HeightInPoints = 24
                                            Next : iRow = pageRowend
                                        End If
                                    End If
                                Next

                                ' The signature line goes on the current empty row and is spanned
                                ' over two rows and all columns. Two more rows follow, so the next
                                ' order starts on a fresh row.
                                [cStr] = ""
                                [cStr] += fw("主    管 ______________") + Space(4)
                                [cStr] += fw("會    計 ______________") + Space(4)
                                [cStr] += fw("經    辦 ______________")
                                Dim cell6lv As HSSFCell = row6.CreateCell(0) : cell6lv.CellStyle = Hstylel : cell6lv.SetCellValue([cStr])
                                fun_excel.setCellDataType(sheet, iRow, 0, iRow + 1, iColx)
                                iRow += 1 : row6 = sheet.CreateRow(iRow) : row6.HeightInPoints = 24
                                iRow += 1 : row6 = sheet.CreateRow(iRow) : row6.HeightInPoints = 24


                                ' Fills each page label once the total is known. Slots never
                                ' assigned stay empty and are skipped. For example, an order of
                                ' two pages leaves PageNo at 3 and writes 1/2 and 2/2.
                                For xi As Integer = 1 To Arr_iRow.Count - 1
                                    If Fun_App10.Trim(Arr_iRow(xi)) <> "" Then
                                        [cStr] = fw("頁： ") & xi & "/" & PageNo - 1 : CType(sheet.GetRow(Arr_iRow(xi)), HSSFRow).GetCell(3).SetCellValue([cStr])
                                    End If
                                Next
                            Catch ex As Exception
                                ' Rethrows with the current description, so the outer handler
                                ' reports the failure and stops the whole run.
                                Err.Description = Err.Description : Err.Raise(1)
                            Finally
                                dtApp1.Dispose()
                            End Try
                            ' Resets the page counter and forces a header for the next order. iRow
                            ' is not reset, so the next order continues further down the same
                            ' sheet.
                            PageNo = 1 : beNew = True
                        End If
                    Next

                    sheet.PrintSetup.PaperSize = 9  'A4
                    ' False keeps the page in portrait orientation.
                    sheet.PrintSetup.Landscape = False '橫印
                    sheet.VerticallyCenter = False : sheet.HorizontallyCenter = True ' 水平和垂直置中
                    sheet.PrintSetup.FitWidth = 1 : sheet.PrintSetup.FitHeight = 1 '// 寬與長
                    ' With FitToPage off, printing uses the 100 percent scale, and the FitWidth
                    ' and FitHeight values have no effect.
                    sheet.FitToPage = False : sheet.PrintSetup.Scale = 100
                    sheet.DisplayGridlines = True : sheet.IsPrintGridlines = False
                    sheet.SetMargin(MarginType.TopMargin, 0.3) : sheet.SetMargin(MarginType.LeftMargin, 0.3) : sheet.SetMargin(MarginType.RightMargin, 0.3) : sheet.SetMargin(MarginType.BottomMargin, 0.3)

                    ' Widths are in 1/256 of a character. For example, 10 * 128 = 1280 is 5
                    ' characters, and 66 * 128 gives the spec column 33 characters.
                    sheet.SetColumnWidth(0, 10 * 128) : sheet.SetColumnWidth(1, 40 * 128) : sheet.SetColumnWidth(2, 66 * 128) : sheet.SetColumnWidth(3, 18 * 128) : sheet.SetColumnWidth(4, 18 * 128) : sheet.SetColumnWidth(5, 18 * 128)

                    ' ToArray copies the whole stream content regardless of Position, and that
                    ' copy is what gets written to disk.
                    xlsHssfworkbook.Write(ms) : ms.Flush() : ms.Position = 0
                    Dim bbuffer As Byte() = ms.ToArray()
                    ' The file name is the current time down to milliseconds, so repeated runs
                    ' write separate files under Apppath\TEMP.
                    tPath = Apppath + String.Format("\TEMP\{0}.xls", Format(Now(), "yyyyMMddHHmmssfff"))
                    '存下excel檔案(暫存)
                    Dim fs As New System.IO.FileStream(tPath, IO.FileMode.Create)
                    fs.Write(bbuffer, 0, bbuffer.Length) : fs.Flush() : fs.Close()
                    '打開由NPOI產生的Excel檔案
                    Dim cExcel As String = ""
                    ' If pub_open_prnExcel returns False, the message it placed in cExcel is
                    ' raised as the error description.
                    If pub_open_prnExcel(X1, tPath, cExcel) = False Then
                        Err.Description = cExcel : Err.Raise(1)
                    End If
                Catch ex As Exception
                    Err.Description = Err.Description : Err.Raise(1)
                End Try
                '//------------------------------------------Lines_End
            Else
                Err.Description = "無符合資料 !!" : Err.Raise(1) : Exit Sub
            End If
        Catch ex As Exception
            ' All errors raised above, including the no-data case, end here and are shown by
            ' ShowMsg.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            Button1.Visible = True : Button2.Visible = True : ProgressBar1.Visible = False
            dt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Switching to mode 1 shows the order-number box, and any other mode shows the date range.
    ''' </summary>
    Private Sub ComboprnType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboprnType.SelectionChangeCommitted
        If ComboprnType.SelectedValue = "1" Then
            showLable(True)
        Else
            showLable(False)
        End If
    End Sub
    ''' <summary>
    ''' True shows the order-number label and box and hides every date control. False does the
    ''' reverse.
    ''' </summary>
    Private Sub showLable(ByVal bolSNO As Boolean)
        lblno.Visible = bolSNO : TxtNo.Visible = bolSNO
        lblday.Visible = Not (bolSNO) : lblD.Visible = Not (bolSNO) : txtD1.Visible = Not (bolSNO) : txtD2.Visible = Not (bolSNO)
    End Sub

    ''' <summary>
    ''' A double-click opens SelectDate seeded with the current text and writes back its result. The
    ''' same holds for the end date below.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtD1.DoubleClick
        txtD1.Text = SelectDate(txtD1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtD2.DoubleClick
        txtD2.Text = SelectDate(txtD2.Text, "", False, False, False)
    End Sub
End Class
