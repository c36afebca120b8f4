' Prints an assembly detail report (組裝明細表) as an .xls workbook built with NPOI, either for one
' assembly order number or for every order whose c01 date falls in a range. gHelp puts the order
' number into TxtNo and shows the form modally; the Load handler uses that value to choose between
' by-number and date-range mode. Printing runs subPrint4, which queries order headers and lines.
' AddFiles then recursively expands each product through the TBA167 component table into a flat
' DataTable of material rows, multiplying usage down the levels. subPrint4 sorts those rows and
' lays them out page by page, counting used lines in iCol4 against nMaxLine, then saves the file
' and either opens it through pub_open_prnExcel or quits X1.
Imports System.IO
Imports System.Data.OleDb 'Oledb語法
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.Util
Public Class frmBOMPrn
    Dim cPrnNum As String
    ''' <summary>
    ''' Line budget for one printed page. subPrint4 resets it to 32 every time it writes a page
    ''' header, and the first detail row always writes a header, so the initial 33 is replaced
    ''' before any page-fill comparison reads it.
    ''' </summary>
    Dim nMaxLine As Integer = 33
    ''' <summary>
    ''' Lines kept free at the bottom of a page for the totals and signature rows. It is set to 4
    ''' with each page header and added to the used-line count in the page-break test.
    ''' </summary>
    Dim nManLine As Integer = 3
    Dim strC02 As String = ""
    '傳入值：母單號(m),子單號(s)
    Public Function gHelp(ByVal frmPrnNo As String, Optional ByVal C02 As String = "") As Boolean

        ' The number goes into TxtNo before ShowDialog so that the Load handler can read it when
        ' picking the print mode. Any exception from showing the form is swallowed, and the
        ' function returns True in every case.
        Try

            TxtNo.Text = frmPrnNo   '傳入的值
            Me.ShowDialog()
        Catch ex As Exception
        End Try

        Return True
    End Function
    Private Sub frmMaterialOutPrn_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A form shown with ShowDialog is only hidden when it closes, so it is disposed here
        ' explicitly; the same instance cannot be shown again after that.
        Me.Dispose()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub frmMaterialOutPrn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When the shared titletype flag is on, the caption is prefixed with the form's own Name
        ' in brackets.
        Me.Text = IIf(titletype, "[" + Name + "]", "") & Me.Text


        Me.Icon = AppFromIcon()
        SetFontSize(Me)

        ' The keys "1" and "2" are the values that ComboprnType.SelectedValue is later compared
        ' with: "1" filters by order number and "2" filters by the date range.
        Dim kNo() As String = New String(1) {}
        Dim vNo() As String = New String(1) {}

        ReDim kNo(1), vNo(1)
        kNo(0) = "1" : vNo(0) = "依單號"
        kNo(1) = "2" : vNo(1) = "依日期區間"
        ComboListsNotDB(ComboprnType, kNo, vNo)

        ' Starts in the by-number layout; the check below switches to date mode when no number was
        ' passed in.
        showLable(True)

        ' The format string pins the day to 01, so the range defaults to the first of the current
        ' month through the value Cdays returns.
        txtD1.Text = FormatDay(Cdays(), "yyyy/MM/01")
        txtD2.Text = Cdays()

        TxtNo.BackColor = LockColor : TxtNo.ReadOnly = False
        txtD1.BackColor = SelectColor
        txtD2.BackColor = SelectColor
        ComboprnType.BackColor = UnLockColor


        ' Without an order number only a date-range print is possible, so the combo is forced to
        ' "2" and locked. With a number, the user may still switch to dates.
        If TxtNo.Text.Trim = "" Then
            ComboprnType.SelectedValue = "2"
            ComboprnType.Enabled = False
            showLable(False)
        Else
            ComboprnType.Enabled = True

        End If

        ms_ttf(CType(Me, Form), "微軟正黑體")

    End Sub
    '列印
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' bolShow True saves a timestamped file under TEMP and opens it. False would write the
        ' fixed Excel\BOM_Temp.xls and quit X1.
        subPrint4(True)
    End Sub
    Private Sub ComboprnType_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboprnType.SelectionChangeCommitted
        ' Any value other than "1" is treated as date-range mode, which matches the Else branch in
        ' subPrint4.
        If ComboprnType.SelectedValue = "1" Then
            showLable(True)
        Else
            showLable(False)
        End If
    End Sub
    ''' <summary>
    ''' Toggles the two input groups in opposite directions: the order-number label and box are
    ''' shown when bolSNO is True, and the date label, separator and both date boxes are shown when
    ''' it is False.
    ''' </summary>
    Private Sub showLable(bolSNO As Boolean)
        '列印方式：單號或依日期
        lblno.Visible = bolSNO : TxtNo.Visible = bolSNO
        lblday.Visible = Not bolSNO : lblD.Visible = Not bolSNO
        txtD1.Visible = Not bolSNO : txtD2.Visible = Not bolSNO

    End Sub
    Private Sub TxtDay1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtD1.DoubleClick
        ' The picker starts from the current text, and its return value replaces the box contents.
        txtD1.Text = ShowHelp.SelectDate(txtD1.Text, "", False, False, False)
    End Sub
    Private Sub TxtDay2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtD2.DoubleClick
        txtD2.Text = ShowHelp.SelectDate(txtD2.Text, "", False, False, False)
    End Sub
    ''' <summary>
    ''' Builds and outputs the report. It queries order lines, expands them into material rows with
    ''' AddFiles, then writes header, detail, total and signature blocks for each order into one
    ''' sheet. Errors from any step are raised with Err.Raise and end up in ShowMsg in the outer
    ''' Catch.
    ''' </summary>
    Private Sub subPrint4(ByVal bolShow As Boolean)

        Dim DB4 As New DataTable, strSql As String
        Dim Temp4 As New DataTable
        Dim iCol4 As Integer, i As Integer, jCol As Integer, iJ As Integer, jCol2 As Integer
        Dim strStaffs As String
        Dim iArray4() As Double = New Double(7) {}, i用量 As Integer
        Dim strSum As String, sum As String, strFile As String = ""
        Try
            ' The buttons are hidden for the whole run so printing cannot be started twice; the
            ' outer Finally shows them again even after an error.
            Button1.Visible = False : Button2.Visible = False
            If bolShow Then ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            cPrnNum = FormatData()      '----列印日期------
            strStaffs = fw("《 組 裝 明 細 表 》")
            '報表抬頭
            strSum = "【" & IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】" & strNewLine & strStaffs
            '組出SQL
            strSql = " select a.A01 as 單號,b.C01 as 產品代號,c.C01 as 產品名稱,b.C03 as 數量,a.C08 as 人員,a.C05 as 備註,d.C02 as 人員姓名,e.C01 as 單位"
            ' TBB163 (order header) is inner-joined to its lines in TBB164 and to TBA011 for the
            ' product name, so a line whose product has no TBA011 row is dropped. Staff TBA007 and
            ' unit TBA105 are left joins, so a missing staff member or unit only leaves 人員姓名 or 單位
            ' null.
            strSql &= " from ((((TBB163 as a"
            strSql &= " inner join TBB164 as b on a.A01=b.A01)"
            strSql &= " inner join TBA011 as c on b.C01=c.A01)"
            strSql &= " left join TBA007 as d on a.C08=d.A01)"
            strSql &= " left join TBA105 as e on b.C02=e.A01)"

            ' In date mode, BETWEEN includes both txtD1 and txtD2. For example, 2/01 to 2/28
            ' selects orders dated on either end day as well as the days between.
            If ComboprnType.SelectedValue = "1" Then        '依單號
                strSql &= " where a.A01={0}"
                strSql = String.Format(strSql, SqlInsert(TxtNo.Text, False))
            Else                                            '依日期區間
                strSql &= " where a.c01 between {0} and {1}"
                strSql = String.Format(strSql, SqlInsert(txtD1.Text, False), SqlInsert(txtD2.Text, False))
            End If
            strSql = String.Format(strSql, SqlInsert(TxtNo.Text, False))

            ' The query runs through the shared AdoConn1 command and adapter, which AddFiles then
            ' reuses for its component lookups.
            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(DB4)

            ' With no matching order lines, the Else branch raises "無符合資料 !!", which the outer
            ' Catch shows to the user.
            If DB4.Rows.Count > 0 Then
                '建立空的DataTable方法--------------------------------
                Temp4.Columns.Add("單號", GetType(String))          '單號
                Temp4.Columns.Add("產品代號", GetType(String))      '產品代號
                Temp4.Columns.Add("產品名稱", GetType(String))      '產品名稱
                Temp4.Columns.Add("數量", GetType(Decimal))         '數量
                Temp4.Columns.Add("材料代號", GetType(String))      '材料代號
                Temp4.Columns.Add("材料名稱", GetType(String))      '材料名稱
                Temp4.Columns.Add("用量", GetType(Decimal))         '用量
                Temp4.Columns.Add("人員", GetType(String))          '人員
                Temp4.Columns.Add("人員姓名", GetType(String))      '人員姓名
                Temp4.Columns.Add("備註", GetType(String))          '備註
                Temp4.Columns.Add("單位", GetType(String))          '單位
                Temp4.Columns.Add("材料單位", GetType(String))      '材料單位

                ' Each order line is expanded into one Temp4 row per leaf material. A product with
                ' no rows in TBA167 adds nothing, so it does not appear in the report.
                For Each dr As DataRow In DB4.Rows
                    AddFiles(dr("產品代號"), "", dr, Temp4, dr("數量"), AdoConn1)
                Next

                Try
                    Dim iRow4 As Integer = 0
                    Dim iPage4 As Integer = 1, iColMax As Integer
                    ' The whole workbook is built in memory and only reaches disk after all rows
                    ' are laid out.
                    Dim workbook4 As New NPOI.HSSF.UserModel.HSSFWorkbook() '建立空白的工作薄
                    Dim fileStream As New MemoryStream() '使用串流

                    Dim sheet4 As NPOI.HSSF.UserModel.HSSFSheet = workbook4.CreateSheet()
                    Dim format4 As HSSFDataFormat = workbook4.CreateDataFormat()
                    Dim format5 As HSSFDataFormat = workbook4.CreateDataFormat()

                    Dim font1 As IFont = workbook4.CreateFont() '標題
                    Dim font2 As IFont = workbook4.CreateFont() '
                    Dim font3 As IFont = workbook4.CreateFont() '表頭
                    Dim font4 As IFont = workbook4.CreateFont() 'Barcod   

                    ' Title text is 16 pt bold, header and total fields are 12 pt bold, detail
                    ' text is 12 pt regular, and the barcode font is set up separately at size 10.
                    fun_excel_font(font1, 16, True, 0)  '標題
                    fun_excel_font(font2, 12, True, 0)
                    fun_excel_font(font3, 12, False, 0)
                    fun_excel_fontBarcod(font4, 10, False, 0)

                    ' Cells reuse these shared styles: styleTitle for the heading, styleNo and
                    ' styleNo2 for the left and right header fields, styleNo1 for total figures,
                    ' styleNo3 for the signature line, style4_5 and style4_1 for column captions,
                    ' style4_3 and style4_6 for detail text and numbers, and style2_7 for the
                    ' barcode text.
                    Dim styleTitle As HSSFCellStyle = workbook4.CreateCellStyle()   '標題
                    styleTitle.VerticalAlignment = VerticalAlignment.Center
                    styleTitle.Alignment = HorizontalAlignment.Center
                    styleTitle.SetFont(font1)

                    Dim styleNo As HSSFCellStyle = workbook4.CreateCellStyle()      '類別.日期....
                    styleNo.VerticalAlignment = VerticalAlignment.Center
                    styleNo.Alignment = HorizontalAlignment.Left
                    styleNo.SetFont(font2)

                    Dim styleNo1 As HSSFCellStyle = workbook4.CreateCellStyle()     '序號  單身一般欄 Decimal
                    styleNo1.VerticalAlignment = VerticalAlignment.Center
                    styleNo1.Alignment = HorizontalAlignment.Left
                    ' The numeric display format comes from FormatData(), the same call whose
                    ' result is kept in cPrnNum.
                    styleNo1.DataFormat = format4.GetFormat(FormatData())
                    styleNo1.SetFont(font2)

                    Dim styleNo2 As HSSFCellStyle = workbook4.CreateCellStyle()     '序號  單身一般欄
                    styleNo2.VerticalAlignment = VerticalAlignment.Center
                    styleNo2.Alignment = HorizontalAlignment.Right
                    styleNo2.SetFont(font2)

                    Dim styleNo22 As HSSFCellStyle = workbook4.CreateCellStyle()     '序號  單身一般欄
                    styleNo22.VerticalAlignment = VerticalAlignment.Center
                    styleNo22.Alignment = HorizontalAlignment.Right
                    styleNo22.DataFormat = format4.GetFormat(FormatData())
                    styleNo22.SetFont(font2)

                    Dim styleNo3 As HSSFCellStyle = workbook4.CreateCellStyle()     '簽核欄
                    styleNo3.VerticalAlignment = VerticalAlignment.Center
                    styleNo3.Alignment = HorizontalAlignment.Center
                    styleNo3.SetFont(font2)

                    Dim style4 As HSSFCellStyle = workbook4.CreateCellStyle()       '序號
                    style4.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style4.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style4.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    style4.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    style4.VerticalAlignment = VerticalAlignment.Center
                    style4.Alignment = HorizontalAlignment.Center
                    style4.SetFont(font1)

                    Dim style4_1 As HSSFCellStyle = workbook4.CreateCellStyle()     '單頭
                    style4_1.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style4_1.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style4_1.VerticalAlignment = VerticalAlignment.Center
                    style4_1.Alignment = HorizontalAlignment.Right
                    style4_1.SetFont(font2)

                    Dim style4_5 As HSSFCellStyle = workbook4.CreateCellStyle()     '單頭
                    style4_5.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style4_5.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style4_5.VerticalAlignment = VerticalAlignment.Center
                    style4_5.Alignment = HorizontalAlignment.Left
                    style4_5.SetFont(font2)

                    Dim style4_2 As HSSFCellStyle = workbook4.CreateCellStyle()     '單頭
                    style4_2.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style4_2.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style4_2.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    style4_2.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    style4_2.VerticalAlignment = VerticalAlignment.Center
                    style4_2.Alignment = HorizontalAlignment.Center
                    style4_2.SetFont(font3)

                    Dim style4_3 As HSSFCellStyle = workbook4.CreateCellStyle()     '單頭
                    style4_3.VerticalAlignment = VerticalAlignment.Center
                    style4_3.Alignment = HorizontalAlignment.Left
                    style4_3.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    style4_3.SetFont(font3)

                    Dim style4_10 As HSSFCellStyle = workbook4.CreateCellStyle()     '單頭
                    style4_10.VerticalAlignment = VerticalAlignment.Center
                    style4_10.Alignment = HorizontalAlignment.Right
                    style4_10.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    style4_10.SetFont(font3)

                    Dim style4_4 As HSSFCellStyle = workbook4.CreateCellStyle()     '單頭
                    style4_4.VerticalAlignment = VerticalAlignment.Center
                    style4_4.Alignment = HorizontalAlignment.Left
                    style4_4.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    style4_4.WrapText = True
                    style4_4.SetFont(font3)

                    Dim style4_6 As HSSFCellStyle = workbook4.CreateCellStyle()     '單頭
                    style4_6.VerticalAlignment = VerticalAlignment.Center
                    style4_6.Alignment = HorizontalAlignment.Right
                    style4_6.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    style4_6.DataFormat = format4.GetFormat(FormatData())
                    style4_6.SetFont(font3)

                    Dim style2_7 As HSSFCellStyle = workbook4.CreateCellStyle()      '序號  單身一般欄 Barcod
                    style2_7.VerticalAlignment = VerticalAlignment.Center
                    style2_7.Alignment = HorizontalAlignment.Right
                    style2_7.SetFont(font4)

                    Dim iRow As NPOI.HSSF.UserModel.HSSFRow
                    Dim iCell As NPOI.HSSF.UserModel.HSSFCell

                    Dim bolFit As Boolean
                    ' Row 0 is created before the loop so the first page header has a row to write
                    ' into.
                    iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                    ' Column indexes 0 through 7 make up the eight report columns; merged header
                    ' and signature ranges run up to this index.
                    iColMax = 7
                    ' bolFit True means a page header must be written before the next detail row.
                    ' It is set again after every page break and after every change of order.
                    bolFit = True
                    ProgressBar1.Maximum = Temp4.Rows.Count
                    ProgressBar1.Value = 0
                    Dim dt As New DataTable
                    ' Sorting by order, product and material keeps each order's lines together and
                    ' each product's materials together. The loop depends on this, because it
                    ' detects a new order or product only by comparing against the previous row.
                    dt = Temp4

                    '排序
                    Dim orderRow = From x In dt Order By x("單號"), x("產品代號"), x("材料代號")

                    '排序後的結果輸出成新的dt
                    dt = orderRow.CopyToDataTable

                    ' Row indexes of the staff row on each page header. Page numbers go into
                    ' column 4 of those rows after the loop, once the total page count is known.
                    Dim dg = New List(Of Integer)   '單頭的列
                    Dim old單號 As String = ""      '紀錄上筆的單號
                    Dim old產品代號 As String = "", s材料單位 As String = ""
                    For Each dr4 As DataRow In dt.Rows
                        ' The order number changed, and this is not the first row, so the previous
                        ' order is closed: totals row, padding to the page bottom, signature line,
                        ' and two spacer rows.
                        If old單號 <> dr4("單號").ToString.Trim And old單號 <> "" Then

                            sum = fw("數量合計：")
                            iCell = CType(iRow.CreateCell(1), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = styleNo2
                            iCell.SetCellValue(sum)

                            iCell = CType(iRow.CreateCell(2), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = styleNo1
                            ' iArray4(4) holds the product-quantity total and iArray4(7) holds the
                            ' material-usage total for the current order. Both are reset when the
                            ' order closes.
                            iCell.SetCellValue(FormatRound(CStr(iArray4(4)), False, False))

                            sum = fw("用量合計：")
                            iCell = CType(iRow.CreateCell(4), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = styleNo2
                            iCell.SetCellValue(sum)
                            setCellDataType(sheet4, iRow4, 4, iRow4, 5)

                            iCell = CType(iRow.CreateCell(6), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = styleNo1
                            iCell.SetCellValue(FormatRound(CStr(iArray4(7)), False, False))

                            iRow.HeightInPoints = 24
                            iRow4 += 1
                            iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                            iRow.HeightInPoints = 24

                            ' Padding fills the rest of the page with empty 24 pt rows. For
                            ' example, with nMaxLine 32, nManLine 4 and iCol4 20, iJ = iRow4 + (32
                            ' - 23) = iRow4 + 9, so ten rows are created and iRow4 moves to iJ.
                            If nMaxLine - iCol4 > 0 Then
                                iJ = iRow4 + (nMaxLine - (iCol4 + (nManLine - 1)))
                                For jCol2 = iRow4 To iJ
                                    iRow = CType(sheet4.CreateRow(jCol2), NPOI.HSSF.UserModel.HSSFRow)
                                    iRow.HeightInPoints = 24
                                Next

                                iRow4 = iJ
                            End If
                            ' Three signature blanks go on one line, each separated by four
                            ' spaces, and setCellDataType spans the text over two rows and all
                            ' report columns.
                            sum = ""
                            sum &= fw("審    核 ______________") & Space(4)
                            sum &= fw("製    表 ______________") & Space(4)
                            sum &= fw("簽    收 ______________")
                            iCell = CType(iRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = styleNo3
                            iCell.SetCellValue(sum)
                            setCellDataType(sheet4, iRow4, 0, iRow4 + 1, iColMax)

                            ' The next order's header starts two rows below the signature line.
                            iRow4 = iJ
                            iRow4 += 1
                            iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                            iRow.HeightInPoints = 24
                            iRow4 += 1
                            iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                            iRow.HeightInPoints = 24

                            ' Clearing the totals and setting bolFit makes the next row start a
                            ' fresh header for the new order.
                            iArray4(4) = 0
                            iArray4(7) = 0
                            iPage4 = 1
                            bolFit = True
                        End If
                        old單號 = dr4("單號").ToString.Trim
                        ' Page header block: logo and title, print date, order number with
                        ' barcode, staff, remarks, and column captions, in that order.
                        If bolFit Then
                            Dim i狀態 As Integer
                            ' Both page limits are set here, so every page uses the 32-line budget
                            ' with 4 lines reserved at the bottom.
                            nMaxLine = 32
                            nManLine = 4

                            ' The logo is optional. When its file is missing, the title row is 48
                            ' pt instead of 72 pt, and the header counts one line fewer.
                            If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
                                i狀態 = 1

                                Dim logoBytes As Byte() = File.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)
                                Dim logoImage As Integer = workbook4.AddPicture(logoBytes, PictureType.JPEG)
                                Dim Prow As HSSFPatriarch = CType(sheet4.CreateDrawingPatriarch(), HSSFPatriarch)
                                ' The picture is anchored from offset (20,10) in column 0 to
                                ' (350,245) in column 1 of the same row. In HSSF, dx is measured
                                ' in 1/1024 of a column width and dy in 1/256 of a row height.
                                Dim firstPicture As HSSFClientAnchor = New HSSFClientAnchor(20, 10, 350, 245, 0, iRow4, 1, iRow4)
                                Dim pic0 As HSSFPicture = CType(Prow.CreatePicture(firstPicture, logoImage), HSSFPicture)

                                iRow.HeightInPoints = 72
                            Else
                                i狀態 = 0
                                iRow.HeightInPoints = 48
                            End If

                            iCell = CType(iRow.CreateCell(1), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = styleTitle
                            iCell.SetCellValue(strSum)
                            ' The title spans columns 1 through iColMax, which leaves column 0
                            ' free for the logo.
                            setCellDataType(sheet4, iRow4, 1, iRow4, iColMax)

                            iRow4 += 1
                            iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                            iRow.HeightInPoints = 24

                            sum = ""
                            iCell = CType(iRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = styleNo
                            iCell.SetCellValue(sum)
                            setCellDataType(sheet4, iRow4, 0, iRow4, 3)
                            ' The print date goes on the right half, columns 4 through 7; the
                            ' empty left half is styled and spanned so the row lines up with the
                            ' others.
                            sum = fw("列印日期：") & Cdays()
                            iCell = CType(iRow.CreateCell(4), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = styleNo2
                            iCell.SetCellValue(sum)
                            setCellDataType(sheet4, iRow4, 4, iRow4, iColMax)

                            iRow4 += 1
                            iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                            iRow.HeightInPoints = 24

                            sum = fw("單號：") + dr4("單號")
                            iCell = CType(iRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = styleNo
                            iCell.SetCellValue(sum)
                            setCellDataType(sheet4, iRow4, 0, iRow4, 3)
                            ' The order number is wrapped in asterisks and written with the
                            ' barcode style built from fun_excel_fontBarcod.
                            sum = "*" + dr4("單號") & "*"

                            iCell = CType(iRow.CreateCell(4), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style2_7
                            iCell.SetCellValue(sum)
                            setCellDataType(sheet4, iRow4, 4, iRow4, iColMax)

                            iRow4 += 1
                            iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                            iRow.HeightInPoints = 24

                            ' The staff code is printed before the name only when PuC18 is "B";
                            ' otherwise only the name from TBA007 is shown.
                            sum = fw("人員：") + IIf(PuC18 = "B", Trim(dr4("人員") & "") & " ", "") + dr4("人員姓名")
                            iCell = CType(iRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = styleNo
                            iCell.SetCellValue(sum)
                            setCellDataType(sheet4, iRow4, 0, iRow4, 3)

                            iCell = CType(iRow.CreateCell(4), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = styleNo2
                            setCellDataType(sheet4, iRow4, 4, iRow4, iColMax)
                            ' Column 4 of this row is left empty on purpose; the page-number loop
                            ' after the detail rows fills it through dg.
                            dg.Add(iRow4)

                            iRow4 += 1
                            iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                            iRow.HeightInPoints = 24

                            sum = fw("備註：") & Trim(dr4("備註") & "")
                            iCell = CType(iRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = styleNo
                            iCell.SetCellValue(sum)
                            setCellDataType(sheet4, iRow4, 0, iRow4, iColMax)

                            iRow4 += 1
                            iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                            iRow.HeightInPoints = 24

                            ' Caption row. Text captions are left-aligned with style4_5, while the
                            ' two quantity captions, 用量 and 數量, are right-aligned with style4_1 so
                            ' they sit over their right-aligned figures.
                            iCell = CType(iRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_5
                            iCell.SetCellValue(fw("序"))


                            iCell = CType(iRow.CreateCell(1), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_5
                            iCell.SetCellValue(fw("商品代號"))

                            iCell = CType(iRow.CreateCell(2), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_5
                            iCell.SetCellValue(fw("商品名稱"))

                            iCell = CType(iRow.CreateCell(3), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_5
                            iCell.SetCellValue(fw("材料代號"))

                            iCell = CType(iRow.CreateCell(4), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_5
                            iCell.SetCellValue(fw("材料名稱"))

                            iCell = CType(iRow.CreateCell(5), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_1
                            iCell.SetCellValue(fw("用量"))

                            iCell = CType(iRow.CreateCell(6), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_1
                            iCell.SetCellValue(fw("數量"))

                            iCell = CType(iRow.CreateCell(7), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_5
                            ' The unit caption appears only when PuC101 is "A", the same flag that
                            ' controls whether unit values are printed in column 7.
                            If PuC101 = "A" Then
                                iCell.SetCellValue(Fun_frmAuto.fw(("單位")))
                            End If

                            iRow4 += 1
                            iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                            iRow.HeightInPoints = 24
                            iPage4 += 1
                            ' The header block counts as 7 used lines, or 8 when the 72 pt logo
                            ' row was drawn. The page-break test then adds one line for each
                            ' detail row.
                            If i狀態 Then
                                iCol4 = 8
                            Else
                                iCol4 = 7
                            End If
                            bolFit = False
                        End If

                        ' On the first material of a new product, the product's number, code,
                        ' name, quantity and unit are written. Later materials of the same product
                        ' go to the Else branch and leave those columns blank.
                        If old產品代號 <> dr4("產品代號").ToString.Trim Then
                            If PuC56 = "A" Then
                                ' The product picture is added only when PuC56 is "A" and
                                ' fun_ItemImage reports an image for this code. If reading or
                                ' adding the file fails, the error is swallowed and the row is
                                ' still written.
                                If fun_ItemImage("" & dr4("產品代號")) Then
                                    Try
                                        Dim logoBytes As Byte() = File.ReadAllBytes(Apppath & "\Image\Item" & dr4("產品代號").ToString.Trim)
                                        Dim logoImage As Integer = workbook4.AddPicture(logoBytes, PictureType.JPEG)
                                        Dim Prow As HSSFPatriarch = CType(sheet4.CreateDrawingPatriarch(), HSSFPatriarch)
                                        ' The image is anchored inside column 1 of the current
                                        ' row, the same cell that holds the product code.
                                        Dim firstPicture As HSSFClientAnchor = New HSSFClientAnchor(20, 10, 500, 245, 1, iRow4, 1, iRow4)
                                        Dim pic As HSSFPicture = CType(Prow.CreatePicture(firstPicture, logoImage), HSSFPicture)
                                    Catch ex As Exception
                                    End Try

                                    iCell = CType(iRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                                    iCell.CellStyle = style4_3
                                    iCell.SetCellValue(CStr(i + 1))

                                    iCell = CType(iRow.CreateCell(1), NPOI.HSSF.UserModel.HSSFCell)
                                    iCell.CellStyle = style4_3
                                    ' The 28 leading spaces push the product code to the right of
                                    ' the picture within column 1.
                                    iCell.SetCellValue(Space(28) & Trim(dr4("產品代號")) & "")

                                    iRow.HeightInPoints = 96
                                    iCol4 += 3

                                Else
                                    iCell = CType(iRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                                    iCell.CellStyle = style4_3
                                    iCell.SetCellValue(CStr(i + 1))

                                    iCell = CType(iRow.CreateCell(1), NPOI.HSSF.UserModel.HSSFCell)
                                    iCell.CellStyle = style4_3
                                    iCell.SetCellValue(Trim(dr4("產品代號")) & "")

                                    iRow.HeightInPoints = 24
                                End If
                            Else
                                iCell = CType(iRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                                iCell.CellStyle = style4_3
                                iCell.SetCellValue(CStr(i + 1))

                                iCell = CType(iRow.CreateCell(1), NPOI.HSSF.UserModel.HSSFCell)
                                iCell.CellStyle = style4_3
                                iCell.SetCellValue(Trim(dr4("產品代號")) & "")

                                iRow.HeightInPoints = 24
                            End If

                            iCell = CType(iRow.CreateCell(2), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.SetCellValue(dr4("產品名稱") & "")
                            iCell.CellStyle = style4_3

                            iCell = CType(iRow.CreateCell(3), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_3

                            iCell = CType(iRow.CreateCell(4), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_3

                            iCell = CType(iRow.CreateCell(5), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_6

                            iCell = CType(iRow.CreateCell(6), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_6
                            ' Each row shows the sequence number i + 1, where i counts every Temp4
                            ' row processed so far, not just products.
                            iCell.SetCellValue(FormatRound(dr4("數量"), False, False))

                            If PuC101 = "A" Then
                                ' The product-level unit comes from the order line (TBB164 via
                                ' TBA105). The material rows use 材料單位 from the component's TBA011
                                ' record instead.
                                s材料單位 = " " & dr4("單位")
                            Else
                                s材料單位 = ""
                            End If

                            iCell = CType(iRow.CreateCell(7), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_3
                            iCell.SetCellValue(s材料單位)

                            ' The product quantity is added to the order total once per product
                            ' group, on its first material row, so materials that follow do not
                            ' count it again.
                            iArray4(4) += CDBL_X(dr4("數量"))

                            ' When the row has a material code, the product line keeps its own row
                            ' and the material moves to a new row below it. With an empty code,
                            ' the material columns share the product's row.
                            If dr4("材料代號").ToString.Trim <> "" Then
                                iCol4 += 1
                                iRow4 += 1                  '開始列印第幾列
                                iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                                iRow.HeightInPoints = 24

                                iCell = CType(iRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                                iCell.CellStyle = style4_3

                                iCell = CType(iRow.CreateCell(1), NPOI.HSSF.UserModel.HSSFCell)
                                iCell.CellStyle = style4_3

                                iCell = CType(iRow.CreateCell(2), NPOI.HSSF.UserModel.HSSFCell)
                                iCell.CellStyle = style4_3

                                iCell = CType(iRow.CreateCell(6), NPOI.HSSF.UserModel.HSSFCell)
                                iCell.CellStyle = style4_6

                                iCell = CType(iRow.CreateCell(7), NPOI.HSSF.UserModel.HSSFCell)
                                iCell.CellStyle = style4_3
                            End If
                        Else

                            ' Same product as the previous row: the product columns are styled but
                            ' left empty, and only the material's own unit goes into column 7.
                            iCell = CType(iRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_3

                            iCell = CType(iRow.CreateCell(1), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_3

                            iCell = CType(iRow.CreateCell(2), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_3

                            iCell = CType(iRow.CreateCell(6), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_6

                            If PuC101 = "A" Then
                                s材料單位 = " " & dr4("材料單位")
                            Else
                                s材料單位 = ""
                            End If

                            iCell = CType(iRow.CreateCell(7), NPOI.HSSF.UserModel.HSSFCell)
                            iCell.CellStyle = style4_3
                            iCell.SetCellValue(s材料單位)

                        End If
                        ' Material code and name are written into whichever row is current: the
                        ' product's own row when it had no material code, or the row opened for
                        ' the material otherwise.
                        iCell = CType(iRow.CreateCell(3), NPOI.HSSF.UserModel.HSSFCell)
                        iCell.SetCellValue(dr4("材料代號") & "")
                        iCell.CellStyle = style4_3

                        iCell = CType(iRow.CreateCell(4), NPOI.HSSF.UserModel.HSSFCell)
                        iCell.SetCellValue(dr4("材料名稱") & "")
                        iCell.CellStyle = style4_3

                        iCell = CType(iRow.CreateCell(5), NPOI.HSSF.UserModel.HSSFCell)
                        iCell.CellStyle = style4_6

                        ' Usage is displayed only when both the usage text and the material code
                        ' are non-empty. The usage total at 612 checks only the usage text.
                        If Trim(dr4("用量") & "") <> "" And dr4("材料代號") & "" <> "" Then
                            iCell.SetCellValue(FormatRound(CDBL_X(dr4("用量")) & "", False, False))
                        End If

                        If (dr4("用量") & "") <> "" Then
                            iArray4(7) += CDBL_X(dr4("用量"))
                        End If

                        ' Every Temp4 row moves the sheet down one row and counts one more used
                        ' line, in addition to any extra row opened for a material at 552.
                        iCol4 += 1
                        iRow4 += 1
                        iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                        iRow.HeightInPoints = 24
                        ProgressBar1.Value += 1
                        ' A product with a picture reserves 4 extra lines, so the break is taken
                        ' early enough to leave room for its tall row.
                        i用量 = 0
                        If PuC56 = "A" Then      '商品圖檔
                            If fun_ItemImage("" & dr4("產品代號")) Then i用量 = 4
                        End If

                        ' Page-break test. For example, with iCol4 25, nManLine 4 and i用量 4, the
                        ' sum 33 is at least 32, so iJ = iRow4 + 7, eight empty rows are created,
                        ' and the next row writes a new header.
                        If iCol4 + nManLine + i用量 >= nMaxLine Then
                            bolFit = True
                            iJ = iRow4 + (nMaxLine - iCol4)
                            For jCol = iRow4 To iJ
                                iRow = CType(sheet4.CreateRow(jCol), NPOI.HSSF.UserModel.HSSFRow)
                                iRow.HeightInPoints = 24
                            Next

                            iRow4 = iJ
                            ' The break goes after row iRow4 - 1, so the header written next at
                            ' iRow4 starts on a new printed page.
                            sheet4.SetRowBreak(iRow4 - 1)
                        End If

                        '----------------------
                        i += 1
                        ' The previous product code is saved for the next row's comparison. It is
                        ' not reset at an order change.
                        old產品代號 = dr4("產品代號").ToString.Trim
                    Next

                    ' The last order is never followed by a change of order number, so its totals,
                    ' padding and signature are written here after the loop.
                    sum = fw("數量合計：")
                    iCell = CType(iRow.CreateCell(1), NPOI.HSSF.UserModel.HSSFCell)
                    iCell.CellStyle = styleNo2
                    iCell.SetCellValue(sum)

                    iCell = CType(iRow.CreateCell(2), NPOI.HSSF.UserModel.HSSFCell)
                    iCell.CellStyle = styleNo1
                    iCell.SetCellValue(FormatRound(CStr(iArray4(4)), False, False))

                    sum = fw("用量合計：")
                    iCell = CType(iRow.CreateCell(4), NPOI.HSSF.UserModel.HSSFCell)
                    iCell.CellStyle = styleNo2
                    iCell.SetCellValue(sum)
                    setCellDataType(sheet4, iRow4, 4, iRow4, 5)

                    iCell = CType(iRow.CreateCell(6), NPOI.HSSF.UserModel.HSSFCell)
                    iCell.CellStyle = styleNo1
                    iCell.SetCellValue(FormatRound(CStr(iArray4(7)), False, False))

                    iRow.HeightInPoints = 24
                    iRow4 += 1
                    iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                    iRow.HeightInPoints = 24

                    If nMaxLine - iCol4 > 0 Then
                        iJ = iRow4 + (nMaxLine - (iCol4 + (nManLine - 1)))
                        For jCol2 = iRow4 To iJ
                            iRow = CType(sheet4.CreateRow(jCol2), NPOI.HSSF.UserModel.HSSFRow)
                            iRow.HeightInPoints = 24
                        Next

                        iRow4 = iJ
                    End If

                    ' Page numbers count every page header in the workbook, not per order. For
                    ' example, three headers give "頁： 1/3", "2/3" and "3/3".
                    For jCol2 = 0 To dg.Count - 1
                        sum = fw("頁： ") & jCol2 + 1 & "/" & dg.Count

                        ' Column 4 of each recorded staff row was created during the header, so
                        ' GetRow and GetCell find an existing cell here.
                        iCell = CType(CType(sheet4.GetRow(dg(jCol2)), HSSFRow).GetCell(4), NPOI.HSSF.UserModel.HSSFCell)
                        iCell.SetCellValue(sum)
                    Next

                    sum = ""
                    sum &= fw("審    核 ______________") & Space(4)
                    sum &= fw("製    表 ______________") & Space(4)
                    sum &= fw("簽    收 ______________")
                    iCell = CType(iRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                    iCell.CellStyle = styleNo3
                    iCell.SetCellValue(sum)
                    setCellDataType(sheet4, iRow4, 0, iRow4 + 1, iColMax)

                    iRow4 += 1
                    iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                    iRow.HeightInPoints = 24
                    iRow4 += 1
                    iRow = CType(sheet4.CreateRow(iRow4), NPOI.HSSF.UserModel.HSSFRow)
                    iRow.HeightInPoints = 24

                    iArray4(4) = 0
                    iArray4(7) = 0
                    iPage4 = 1
                    bolFit = True

                    '列印時設定值
                    sheet4.PrintSetup.PaperSize = 9      '9-->A4
                    sheet4.PrintSetup.Landscape = False
                    sheet4.VerticallyCenter = False       '垂直置中
                    sheet4.HorizontallyCenter = True      '水平置中
                    sheet4.PrintSetup.FitWidth = 1        '縮放以一頁寬為單位
                    sheet4.PrintSetup.FitHeight = 1       '縮放以一頁高為單位
                    sheet4.FitToPage = False              '列印設定頁面是否縮放過(True .FitWidth & FitHeight 才生效)
                    sheet4.PrintSetup.Scale = 100         '縮放為100%
                    sheet4.DisplayGridlines = True        '顯示格線
                    sheet4.IsPrintGridlines = False       '將格線隱藏不要列印
                    '設定列印邊界
                    sheet4.SetMargin(MarginType.TopMargin, 0.3)     '上
                    ' Sheet margins are given in inches.
                    sheet4.SetMargin(MarginType.LeftMargin, 0.3)    '左
                    sheet4.SetMargin(MarginType.RightMargin, 0.3)   '右
                    sheet4.SetMargin(MarginType.BottomMargin, 0.3)  '下


                    ' Column widths are in 1/256 of a character, so 1280 is 5 characters and 5376
                    ' is 21. Widths depend only on PuC756: when it is "B", column 7 (unit) gets
                    ' width 0 and is hidden.
                    If PuC56 = "A" Then
                        If PuC756 = "B" Then
                            sheet4.SetColumnWidth(0, 1280)
                            sheet4.SetColumnWidth(1, 3328)
                            sheet4.SetColumnWidth(2, 4608)
                            sheet4.SetColumnWidth(3, 3584)
                            sheet4.SetColumnWidth(4, 5376)
                            sheet4.SetColumnWidth(5, 1792)
                            sheet4.SetColumnWidth(6, 1792)
                            sheet4.SetColumnWidth(7, 0)
                        Else
                            sheet4.SetColumnWidth(0, 1280)
                            sheet4.SetColumnWidth(1, 3328)
                            sheet4.SetColumnWidth(2, 4608)
                            sheet4.SetColumnWidth(3, 3584)
                            sheet4.SetColumnWidth(4, 5376)
                            sheet4.SetColumnWidth(5, 1792)
                            sheet4.SetColumnWidth(6, 1792)
                            sheet4.SetColumnWidth(7, 1792)
                        End If
                    Else
                        If PuC756 = "B" Then
                            sheet4.SetColumnWidth(0, 1280)
                            sheet4.SetColumnWidth(1, 3328)
                            sheet4.SetColumnWidth(2, 4608)
                            sheet4.SetColumnWidth(3, 3584)
                            sheet4.SetColumnWidth(4, 5376)
                            sheet4.SetColumnWidth(5, 1792)
                            sheet4.SetColumnWidth(6, 1792)
                            sheet4.SetColumnWidth(7, 0)
                        Else
                            sheet4.SetColumnWidth(0, 1280)
                            sheet4.SetColumnWidth(1, 3328)
                            sheet4.SetColumnWidth(2, 4608)
                            sheet4.SetColumnWidth(3, 3584)
                            sheet4.SetColumnWidth(4, 5376)
                            sheet4.SetColumnWidth(5, 1792)
                            sheet4.SetColumnWidth(6, 1792)
                            sheet4.SetColumnWidth(7, 1792)
                        End If
                    End If

                    ' The workbook is serialized to the memory stream first, and those bytes are
                    ' then copied to the output file.
                    workbook4.Write(fileStream)
                    fileStream.Flush() : fileStream.Position = 0

                    Dim data4() As Byte = fileStream.ToArray()
                    If bolShow Then
                        ' The millisecond timestamp gives each shown print its own file. The
                        ' non-shown path reuses BOM_Temp.xls, which FileMode.Create overwrites.
                        strFile = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    Else
                        strFile = Apppath & "\Excel\BOM_Temp.xls"
                    End If

                    Dim fs4 As New FileStream(strFile, FileMode.Create)
                    fs4.Write(data4, 0, data4.Length) : fs4.Flush() : fs4.Close()

                Catch ex As Exception
                    ' Any layout or file error is raised again so that the outer Catch reports it.
                    Err.Description = Err.Description : Err.Raise(1)
                Finally
                    ' This runs after an error as well. In show mode, the file is opened through
                    ' pub_open_prnExcel with X1, and a failure there is raised with its message;
                    ' otherwise X1 is hidden and told to quit.
                    If bolShow Then
                        Dim strMsg As String = ""
                        If Not pub_open_prnExcel(X1, strFile, strMsg) Then
                            Err.Description = strMsg : Err.Raise(1)
                        End If
                    Else
                        X1.Visible = False : X1.Quit()
                    End If
                End Try

            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' Every error raised above, including the no-data message, ends here and is shown
            ' through ShowMsg.
            ShowMsg(Me, ex, Err, "", False)


        Finally

            ' Restores the buttons hidden at the start and hides the progress bar, on success and
            ' on error alike.
            Button1.Visible = True : Button2.Visible = True
            ProgressBar1.Visible = False : DB4.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Recursively expands item sItem through TBA167, where A01 is the parent, A02 the component
    ''' and C01 the usage per unit. It appends one TData row per leaf material, with usage
    ''' multiplied by str數量. oItem is the parent of sItem, or empty for a top-level product. MRow
    ''' supplies the order fields copied into each row, and DB supplies the shared command and
    ''' adapter.
    ''' </summary>
    Private Sub AddFiles(ByVal sItem As String, ByVal oItem As String, ByRef MRow As DataRow, ByRef TData As DataTable, ByVal str數量 As String, ByRef DB As EZTSlogic.ClassDB)
        Dim SData As New DataTable
        Dim strSql As String
        Dim nData As New DataTable
        ' Single quotes in the item code are doubled so the code can be embedded in the SQL string
        ' literal.
        strSql = "select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位 from ((TBA167 a left join TBA011 b on a.A02=b.A01) left join TBA105 as c on b.C07=c.A01) where a.A01='" & Replace(sItem & "", "'", "''") & "'"

        ' The shared command text is replaced for each query. Each Fill completes before the next
        ' replacement or recursive call, so reusing one command object across recursion levels
        ' works.
        DB.objCmd.CommandText = strSql
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(SData)
        ' sItem has no components. A top-level product (empty oItem) therefore adds nothing. With
        ' a parent, the link row from oItem to sItem provides the usage.
        If SData.Rows.Count = 0 Then     '表示為最底層，可直接輸出
            If oItem <> "" Then
                Dim newRow As DataRow
                nData.Reset()
                ' This lookup expects the link row from oItem to sItem to exist, since
                ' nData.Rows(0) is read without checking the count.
                strSql = "select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位 from ((TBA167 a left join TBA011 b on a.A02=b.A01) left join TBA105 as c on b.C07=c.A01) where a.A01='" & Replace(oItem & "", "'", "''") & "' and a.A02='" & Replace(sItem & "", "'", "''") & "'"
                DB.objCmd.CommandText = strSql
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(nData)

                newRow = TData.NewRow()
                newRow("單號") = MRow("單號")
                newRow("產品代號") = MRow("產品代號")
                newRow("產品名稱") = MRow("產品名稱")
                newRow("數量") = MRow("數量")
                newRow("材料代號") = nData.Rows(0)("A02")
                newRow("材料名稱") = nData.Rows(0)("A02N")
                newRow("用量") = nData.Rows(0)("C01") * CDBL_X(str數量)
                newRow("人員") = MRow("人員")
                newRow("人員姓名") = MRow("人員姓名")
                newRow("備註") = MRow("備註")
                newRow("單位") = MRow("單位")
                newRow("材料單位") = nData.Rows(0)("材料單位")
                TData.Rows.Add(newRow)
                '-------
            End If
        Else
            ' For each component, a second query checks whether it has components of its own,
            ' which decides between writing a material row now and recursing.
            For Each dr0 As DataRow In SData.Rows
                Dim newRow As DataRow
                nData.Reset()
                strSql = "select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位 from ((TBA167 a left join TBA011 b on a.A02=b.A01) left join TBA105 as c on b.C07=c.A01) where a.A01='" & Replace(dr0("A02") & "", "'", "''") & "'"
                DB.objCmd.CommandText = strSql
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(nData)
                ' The component is a leaf, so its row is written straight from dr0, with usage
                ' equal to the per-unit C01 times the quantity passed in.
                If nData.Rows.Count = 0 Then
                    '----------
                    newRow = TData.NewRow()
                    newRow("單號") = MRow("單號")
                    newRow("產品代號") = MRow("產品代號")
                    newRow("產品名稱") = MRow("產品名稱")
                    newRow("數量") = MRow("數量")
                    newRow("材料代號") = dr0("A02")
                    newRow("材料名稱") = dr0("A02N")
                    newRow("用量") = dr0("C01") * CDBL_X(str數量)
                    newRow("人員") = MRow("人員")
                    newRow("人員姓名") = MRow("人員姓名")
                    newRow("備註") = MRow("備註")
                    newRow("單位") = MRow("單位")
                    newRow("材料單位") = dr0("材料單位")
                    TData.Rows.Add(newRow)
                    '-------
                Else
                    ' Subassembly: the quantity passed down is its C01 times the current quantity.
                    ' For example, 10 products using 2 of subassembly S give 20; if S uses 3 of
                    ' material M, M's row gets usage 3 × 20 = 60.
                    Call AddFiles(dr0("A02"), dr0("A01"), MRow, TData, dr0("C01") * CDBL_X(str數量), DB)
                End If
            Next
        End If

        SData.Clone() : SData.Dispose() : nData.Dispose()

    End Sub

End Class
