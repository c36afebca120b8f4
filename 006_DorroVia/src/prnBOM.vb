' Builds a processing-detail report as an .xls workbook. It reads order lines from TBB163/TBB164,
' filtered by the date range, warehouse and status chosen on the form. Each product is expanded
' through TBA167 into the materials it consumes, and each material's stock is flagged when it
' falls short of the required usage. Load fills the filters and default dates. Button1_Click
' queries the lines, rejects the run if any product has no TBA167 entry, and calls the recursive
' AddFiles to collect material rows into one table. It then sorts and groups those rows into a
' sheet built with NPOI, saves the file under the TEMP folder and hands it to pub_open_prnExcel.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Public Class prnBOM
    Private cPrnNum As String
    Private Const nMaxLine As Integer = 46 '一頁最大行數
    ''' <summary>
    ''' Disposes the form as soon as it closes; Button2 reaches this handler through Me.Close.
    ''' </summary>
    Private Sub prnSaleDetial_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking either date box opens ShowHelp.SelectDate, seeded with the box's current
    ''' text, and puts the returned text back into the box.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub
    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Prefixes the caption with the form name in brackets only when Fun_Days.titletype is True,
    ''' and sets the default range to run from the first day of the Fun_Days.Cdays month up to Cdays
    ''' itself.
    ''' </summary>
    Private Sub prnSaleDetial_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon
        Me.Text = IIf(Fun_Days.titletype = True, "[" & Me.Name & "]", "") & Me.Text

        Fun_frmAuto.SetFontSize(Me)
        ' The extra entry has value "" and is shown as pub_全據點; Button1_Click adds no C09 filter
        ' when that entry is selected.
        Call Fun_Days.ComboLists(Me.ComboWarehouse, fun_ComboTSQL.fun_ComboWarehouseTSQL(""), "", New String() {""}, New String() {pub_全據點}, Me.LabWarehouse, Nothing, Nothing, Nothing) '據點
        ' The three values drive the status filter: "" adds no condition, "Y" matches C06='Y', and
        ' "N" matches an empty C06 rather than the letter N.
        Call Fun_Days.ComboListsNotDB(Me.ComboC06, New String() {"", "Y", "N"}, New String() {"不區分", "已加工", "尚未加工"}) '狀態
        Me.TxtDay1.Text = Fun_Days.FormatDay(Fun_Days.Cdays, "yyyy/MM/01")
        Me.TxtDay2.Text = Fun_Days.Cdays

        Me.TxtDay1.BackColor = Fun_Days.SelectColor
        Me.TxtDay2.BackColor = Fun_Days.SelectColor
        Fun_Days.ms_ttf(Me, "微軟正黑體")

    End Sub
    ''' <summary>
    ''' Runs the whole report. It queries the order lines, checks each order for products without
    ''' TBA167 entries, and expands every line into material rows via AddFiles. It then writes a
    ''' sorted, grouped sheet and opens the saved file. Any Err.Raise inside jumps to the outer
    ''' Catch, so one failing order stops the entire report.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim strSQL As String = ""
        Dim tTitle, tTitle2 As String
        Dim MData As New DataTable
        Dim oData As New DataTable
        Dim strFileName As String = ""
        Try
            ' With both buttons hidden, neither can be clicked during the run; the Finally block
            ' shows them again whether the report succeeds or fails.
            Me.Button1.Visible = False : Me.Button2.Visible = False
            Me.ProgressBar1.Visible = True
            Me.ProgressBar1.Value = 0

            cPrnNum = Fun_Days.FormatData
            tTitle = IIf(Fun_Days.PuStoreName.Trim = "", Fun_frmAuto.fw("請至[設定]輸入公司名稱"), Fun_Days.PuStoreName.Trim)
            Dim tit As String = ""
            ' Whatever text tit holds after Fun_Print.TIT_AD is called with the warehouse combo is
            ' appended to the subtitle.
            Call Fun_Print.TIT_AD(ComboWarehouse, tit)

            tTitle2 = Fun_frmAuto.fw("《 加 工 明 細 表 》") & tit
            ' The company name is wrapped in 【】; when PuStoreName is blank, a prompt to set it up
            ' is printed in its place.
            tTitle = "【" & IIf(Fun_Days.PuStoreName.Trim = "", Fun_frmAuto.fw("請至[設定]輸入公司名稱"), Fun_Days.PuStoreName.Trim) & "】"

            ' Returns one row per TBB164 line joined to its TBB163 header on A01. The inner join
            ' to TBA011 drops lines whose product code has no TBA011 row, while the left join to
            ' TBA105 keeps lines whose unit is missing.
            strSQL = " select a.A01 as 單號,a.C01 as 日期,b.C01 as 產品代號,c.C01 as 產品名稱,"
            strSQL &= " b.C03 as 數量,e.C01 as 單位,"
            ' Ft_IIF builds the conditional SQL text, so 狀態 arrives as a readable label instead of
            ' the raw C06 flag.
            strSQL &= Ft_IIF("a.C06='Y'", "'已加工'", "'尚未加工'") & " as 狀態,a.C09 as 材料據點"
            strSQL &= " from ((((TBB163 as a"
            strSQL &= " inner join TBB164 as b on a.A01=b.A01)"
            strSQL &= " inner join TBA011 as c on b.C01=c.A01)"
            strSQL &= " left join TBA007 as d on a.C08=d.A01)"
            strSQL &= " left join TBA105 as e on b.C02=e.A01)"
            ' "where 1=1" lets every optional filter below start with " and", whichever of them
            ' apply.
            strSQL &= " where 1=1"
            ' The date filter is added only when both boxes are filled; leaving either one blank
            ' drops the date condition entirely. String.Format is applied to the whole query so
            ' far, which works because the earlier text contains no braces.
            If TxtDay1.Text.Trim <> "" And TxtDay2.Text.Trim <> "" Then
                strSQL &= " and a.c01 between {0} and {1}"
                strSQL = String.Format(strSQL, Fun_Days.SqlInsert(TxtDay1.Text, False), Fun_Days.SqlInsert(TxtDay2.Text, False))
            End If
            If ComboWarehouse.SelectedValue <> "" Then
                ' Single quotes are doubled so a warehouse code containing ' stays inside the SQL
                ' literal.
                strSQL &= " and a.C09='" & Replace(CStr(ComboWarehouse.SelectedValue), "'", "''") & "' "
            End If
            If ComboC06.SelectedValue = "Y" Then
                strSQL &= " and a.C06='Y' "
            ElseIf ComboC06.SelectedValue = "N" Then
                strSQL &= " and a.C06='' "
            End If
            ' Uses the shared AdoConn1 command and adapter; Fill loads the rows into MData, which
            ' starts out empty.
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(MData)
            If MData.Rows.Count > 0 Then
                '組出要列印的DataTable
                oData.Columns.Add("單號", GetType(String))
                oData.Columns.Add("日期", GetType(String))
                oData.Columns.Add("產品代號", GetType(String))
                oData.Columns.Add("產品名稱", GetType(String))
                oData.Columns.Add("數量", GetType(Decimal))
                oData.Columns.Add("狀態", GetType(String))
                oData.Columns.Add("材料代號", GetType(String))
                oData.Columns.Add("材料名稱", GetType(String))
                oData.Columns.Add("用量", GetType(Decimal))
                oData.Columns.Add("單位", GetType(String))
                oData.Columns.Add("材料單位", GetType(String))
                oData.Columns.Add("庫存", GetType(String))
                oData.Columns.Add("採購量", GetType(String))

                '將符合條件資料塞到oData
                For Each MRow In MData.Rows
                    Dim oData2 As New DataTable
                    Dim errMsg As String = ""
                    ' Finds products on this order that have no TBA167 row with A01 equal to the
                    ' product code (the left join yields a null b.C01). The group by reports each
                    ' such product once.
                    strSQL = " select a.C01 as 產品代號,c.C01 as 產品名稱 from ((TBB164 a "
                    strSQL &= " left join TBA167 b on a.C01=b.A01)"
                    strSQL &= " left join TBA011 c on a.C01=c.A01)"
                    strSQL &= String.Format(" where a.A01={0}", Fun_Days.SqlInsert(MRow("單號"), False))
                    strSQL &= " and b.C01 is null"
                    strSQL &= " group by a.C01,c.C01"
                    ' GetDataTable reports failure through errMsg instead of throwing, so a
                    ' non-empty errMsg is turned into an error here.
                    oData2 = AdoConn1.GetDataTable(AdoConn1, strSQL, errMsg)
                    If errMsg <> "" Then
                        Err.Description = errMsg : Err.Raise(1)
                    End If
                    ' errMsg is reused to collect one line per offending product; two products
                    ' without settings give a two-line message.
                    errMsg = ""
                    For Each oRow In oData2.Rows
                        errMsg &= "加工單號:" & Fun_App10.Trim(MRow("單號"))
                        errMsg &= "【" & Fun_App10.Trim(oRow("產品名稱")) & "】無設定相關子料設定,無法加工列印" & vbCrLf
                    Next

                    If errMsg.Trim <> "" Then
                        ' Err.Raise throws, so the outer Catch shows the collected message and no
                        ' workbook is produced.
                        Err.Description = errMsg : Err.Raise(1)
                        Continue For
                    End If

                    ' Expands this line's product using the line's material warehouse (C09). The
                    ' empty third argument marks a top-level call, and the line quantity is the
                    ' starting multiplier.
                    Call AddFiles(MRow("材料據點"), MRow("產品代號"), "", MRow, oData, MRow("數量"), AdoConn1)
                Next

                ' Any failure while building, saving or opening the workbook is raised again
                ' through Err, so the outer Catch reports it.
                Try
                    Dim celdate, cAllNum As Integer
                    celdate = 0
                    ' HSSFWorkbook writes the binary .xls format, matching the .xls extension
                    ' given to the saved file.
                    Dim book As New NPOI.HSSF.UserModel.HSSFWorkbook
                    Dim ms As New System.IO.MemoryStream
                    Dim sheet As NPOI.HSSF.UserModel.HSSFSheet = book.CreateSheet
                    Dim format As NPOI.HSSF.UserModel.HSSFDataFormat = book.CreateDataFormat
                    Dim format2 As NPOI.SS.UserModel.IDataFormat = book.CreateDataFormat

                    '字體
                    Dim font As NPOI.SS.UserModel.IFont = book.CreateFont : Call Fun_Excel.fun_excel_font(font, 16, True, 0)
                    Dim fontC As NPOI.SS.UserModel.IFont = book.CreateFont : Call Fun_Excel.fun_excel_font(fontC, 12, True, 0)

                    Dim fontS As NPOI.SS.UserModel.IFont = book.CreateFont : Call Fun_Excel.fun_excel_font(fontS, 12, False, 0)
                    Dim fontBarcod As NPOI.SS.UserModel.IFont = book.CreateFont : Call Fun_Excel.fun_excel_fontBarcod(fontBarcod, 10, False, 0)
                    Dim font2 As NPOI.SS.UserModel.IFont = book.CreateFont : Call Fun_Excel.fun_excel_font(font2, 12, False, 0)
                    ' The red font is used only by Style4 and Style7R, which mark materials whose
                    ' stock minus usage is negative.
                    font2.Color = NPOI.HSSF.Util.HSSFColor.RED.index

                    '儲存格內容樣式
                    Dim cellstyle As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    cellstyle.VerticalAlignment = VerticalAlignment.CENTER
                    cellstyle.Alignment = 2 : cellstyle.SetFont(font)

                    Dim Style01 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    Style01.VerticalAlignment = VerticalAlignment.CENTER
                    Style01.Alignment = 1 : Style01.SetFont(fontC)

                    Dim Style01_1 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    Style01_1.VerticalAlignment = VerticalAlignment.CENTER
                    Style01_1.Alignment = 1 : Style01_1.DataFormat = format.GetFormat(Fun_Days.FormatData) : Style01_1.SetFont(fontC)

                    Dim Style01R As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    Style01R.VerticalAlignment = VerticalAlignment.CENTER
                    Style01R.Alignment = 3 '靠右
                    Style01R.SetFont(fontC)

                    Dim Style01R_1 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    Style01R_1.VerticalAlignment = VerticalAlignment.CENTER
                    Style01R_1.Alignment = 3 '靠右
                    Style01R_1.DataFormat = format.GetFormat(Fun_Days.FormatData)
                    Style01R_1.SetFont(fontC)

                    Dim Style01C As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    Style01C.VerticalAlignment = VerticalAlignment.CENTER
                    Style01C.Alignment = 2 '靠中
                    Style01C.SetFont(fontC)

                    ' Style1 through Style2_2 give header cells a thin border on all four sides.
                    Dim Style1 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    Style1.BorderTop = BorderStyle.THIN : Style1.BorderBottom = BorderStyle.THIN
                    Style1.BorderLeft = BorderStyle.THIN : Style1.BorderRight = BorderStyle.THIN
                    Style1.VerticalAlignment = VerticalAlignment.CENTER
                    Style1.Alignment = 2 : Style1.SetFont(font)

                    Dim Style2 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()
                    Style2.BorderTop = BorderStyle.THIN : Style2.BorderBottom = BorderStyle.THIN
                    Style2.BorderLeft = BorderStyle.THIN : Style2.BorderRight = BorderStyle.THIN
                    Style2.VerticalAlignment = VerticalAlignment.CENTER : Style2.Alignment = 3
                    Style2.SetFont(fontC)

                    Dim Style2_1 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()
                    Style2_1.BorderTop = BorderStyle.THIN : Style2_1.BorderBottom = BorderStyle.THIN
                    Style2_1.BorderLeft = BorderStyle.THIN : Style2_1.BorderRight = BorderStyle.THIN
                    Style2_1.VerticalAlignment = VerticalAlignment.CENTER : Style2_1.Alignment = 1
                    Style2_1.SetFont(fontC)

                    Dim Style2_2 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()
                    Style2_2.BorderTop = BorderStyle.THIN : Style2_2.BorderBottom = BorderStyle.THIN
                    Style2_2.BorderLeft = BorderStyle.THIN : Style2_2.BorderRight = BorderStyle.THIN
                    Style2_2.VerticalAlignment = VerticalAlignment.CENTER : Style2_2.Alignment = 2
                    Style2_2.SetFont(fontS)

                    ' Style3 through Style7R give detail cells only a hair-thin bottom border.
                    ' Style4 and Style7R carry the red font for shortage rows, and Style7/Style7R
                    ' add the Fun_Days.FormatData number format on right-aligned numbers.
                    Dim Style3 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    Style3.VerticalAlignment = VerticalAlignment.CENTER
                    Style3.Alignment = 1 : Style3.BorderBottom = BorderStyle.HAIR : Style3.SetFont(fontS)

                    Dim Style4 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    Style4.VerticalAlignment = VerticalAlignment.CENTER
                    Style4.Alignment = 1 : Style4.BorderBottom = BorderStyle.HAIR : Style4.SetFont(font2)

                    Dim Style5 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    Style5.VerticalAlignment = VerticalAlignment.CENTER
                    Style5.Alignment = 3 : Style5.BorderBottom = BorderStyle.HAIR : Style5.SetFont(fontS)

                    Dim Style6 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    Style6.VerticalAlignment = VerticalAlignment.CENTER
                    Style6.Alignment = 1 : Style6.BorderBottom = BorderStyle.HAIR : Style6.WrapText = True
                    Style6.SetFont(fontS)

                    Dim Style7 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    Style7.VerticalAlignment = VerticalAlignment.CENTER
                    Style7.Alignment = 3 : Style7.BorderBottom = BorderStyle.HAIR
                    Style7.DataFormat = format.GetFormat(Fun_Days.FormatData)
                    Style7.SetFont(fontS)

                    Dim Style7R As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    Style7R.VerticalAlignment = VerticalAlignment.CENTER
                    Style7R.Alignment = 3 : Style7R.BorderBottom = BorderStyle.HAIR
                    Style7R.DataFormat = format.GetFormat(Fun_Days.FormatData)
                    Style7R.SetFont(font2)

                    Dim BarcodStyle As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle
                    BarcodStyle.VerticalAlignment = VerticalAlignment.CENTER : BarcodStyle.Alignment = 3
                    BarcodStyle.SetFont(fontBarcod)

                    ' celdate is always the index of the next sheet row to fill, and sheetRow is
                    ' the row object at that index.
                    Dim sheetRow As NPOI.HSSF.UserModel.HSSFRow = sheet.CreateRow(celdate)
                    Dim cell As NPOI.HSSF.UserModel.HSSFCell

                    '設定欄寬
                    cAllNum = 11
                    ' Boo stays True only until the heading block has been written, so the
                    ' headings appear once, above the first data row.
                    Dim Boo As Boolean = True

                    ' The bar advances once per sorted row, so its maximum equals the number of
                    ' material rows.
                    ProgressBar1.Maximum = oData.Rows.Count
                    ProgressBar1.Value = 0

                    '將資料排序成相同單號的資料
                    Dim oCopy As New DataTable
                    Dim NomalList As New List(Of Integer)
                    ' Sorting by order, then product, then material keeps each order's rows
                    ' together and each product's materials together. The blank-out logic below
                    ' depends on this, because it compares each row only with the row just before
                    ' it.
                    oCopy = oData.AsEnumerable.OrderBy(Function(x) x("單號")).ThenBy(Function(x) x("產品代號")).ThenBy(Function(x) x("材料代號")).CopyToDataTable
                    '上一筆資料的單號
                    Dim beforCode As String = ""
                    Dim unitStr As String = ""
                    Dim beforpItem As String = ""
                    For Each oRow As DataRow In oCopy.Rows
                        If Boo = True Then
                            cell = sheetRow.CreateCell(0)
                            cell.CellStyle = cellstyle : cell.SetCellValue(tTitle)
                            Fun_Excel.setCellDataType(sheet, celdate, 0, celdate, cAllNum)
                            celdate += 1

                            sheetRow = sheet.CreateRow(celdate)
                            cell = sheetRow.CreateCell(0)
                            cell.CellStyle = cellstyle : cell.SetCellValue(tTitle2)
                            Fun_Excel.setCellDataType(sheet, celdate, 0, celdate, cAllNum)
                            celdate += 1

                            sheetRow = sheet.CreateRow(celdate)
                            ' The print date comes from Fun_Days.Cdays, and the range line below
                            ' repeats the two date boxes as typed.
                            Dim tTitleCo As String = Fun_frmAuto.fw("列印日期：") & Fun_Days.Cdays
                            cell = sheetRow.CreateCell(0)
                            cell.CellStyle = Style01 : cell.SetCellValue(tTitleCo)
                            Fun_Excel.setCellDataType(sheet, celdate, 0, celdate, cAllNum)
                            celdate += 1


                            sheetRow = sheet.CreateRow(celdate)
                            tTitleCo = Fun_frmAuto.fw("日期區間：") & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim
                            cell = sheetRow.CreateCell(0)
                            cell.CellStyle = Style01 : cell.SetCellValue(tTitleCo)
                            Fun_Excel.setCellDataType(sheet, celdate, 0, celdate, cAllNum)
                            celdate += 1

                            '標題列
                            sheetRow = sheet.CreateRow(celdate)

                            cell = sheetRow.CreateCell(0)
                            cell.CellStyle = Style2_1 : cell.SetCellValue(Fun_frmAuto.fw("單號"))
                            cell = sheetRow.CreateCell(1)
                            cell.CellStyle = Style2_1 : cell.SetCellValue(Fun_frmAuto.fw("日期"))
                            cell = sheetRow.CreateCell(2)
                            cell.CellStyle = Style2_1 : cell.SetCellValue(Fun_frmAuto.fw("產品代號"))
                            cell = sheetRow.CreateCell(3)
                            cell.CellStyle = Style2_1 : cell.SetCellValue(Fun_frmAuto.fw("商品名稱"))
                            cell = sheetRow.CreateCell(4)
                            cell.CellStyle = Style2_1 : cell.SetCellValue(Fun_frmAuto.fw("數量"))
                            cell = sheetRow.CreateCell(5)
                            cell.CellStyle = Style2_1 : cell.SetCellValue(Fun_frmAuto.fw("單位"))
                            cell = sheetRow.CreateCell(6)
                            cell.CellStyle = Style2_1 : cell.SetCellValue(Fun_frmAuto.fw("狀態"))
                            cell = sheetRow.CreateCell(7)
                            cell.CellStyle = Style2_1 : cell.SetCellValue(Fun_frmAuto.fw("材料代號"))
                            cell = sheetRow.CreateCell(8)
                            cell.CellStyle = Style2_1 : cell.SetCellValue(Fun_frmAuto.fw("材料名稱"))
                            cell = sheetRow.CreateCell(9)
                            cell.CellStyle = Style2 : cell.SetCellValue(Fun_frmAuto.fw("用量"))
                            cell = sheetRow.CreateCell(10)
                            cell.CellStyle = Style2 : cell.SetCellValue(Fun_frmAuto.fw("庫存"))
                            cell = sheetRow.CreateCell(11)
                            cell.CellStyle = Style2 : cell.SetCellValue(Fun_frmAuto.fw("單位"))
                            celdate += 1

                            sheetRow = sheet.CreateRow(celdate)
                            Boo = False
                        End If
                        ' Only the first row of an order writes the order number, date and status.
                        ' Later rows of the same order leave columns 0, 1 and 6 blank, and they
                        ' repeat columns 2 to 5 only when the product changes. Example: order X
                        ' has product P with materials M1 and M2, and product Q with M3. The rows
                        ' come out as X/P/M1, then blank/blank/M2, then blank/Q/M3.
                        If beforCode <> oRow("單號").ToString.Trim Then
                            ' beforpItem is reset at each new order, so a product is compared only
                            ' with the previous product inside the same order.
                            beforpItem = oRow("產品代號").ToString.Trim
                            cell = sheetRow.CreateCell(0)
                            cell.CellStyle = Style3 : cell.SetCellValue(Fun_App10.Trim(oRow("單號")) & "")
                            cell = sheetRow.CreateCell(1)
                            cell.CellStyle = Style3 : cell.SetCellValue(Fun_App10.Trim(oRow("日期")) & "")
                            cell = sheetRow.CreateCell(2)
                            cell.CellStyle = Style3 : cell.SetCellValue(Fun_App10.Trim(oRow("產品代號")) & "")
                            cell = sheetRow.CreateCell(3)
                            cell.SetCellValue(oRow("產品名稱") & "") : cell.CellStyle = Style3
                            cell = sheetRow.CreateCell(4)
                            cell.CellStyle = Style7 : cell.SetCellValue(Fun_Days.FormatRound(oRow("數量"), False, False))
                            ' The product unit is printed only when Fun_Days.PuC101 is "A".
                            ' Otherwise unitStr is empty, which also blanks column 11 further
                            ' down.
                            If Fun_Days.PuC101 = "A" Then
                                unitStr = " " & oRow("單位")
                            Else
                                unitStr = ""
                            End If
                            cell = sheetRow.CreateCell(5)
                            cell.CellStyle = Style3 : cell.SetCellValue(unitStr)
                            cell = sheetRow.CreateCell(6)
                            cell.SetCellValue(oRow("狀態") & "") : cell.CellStyle = Style3
                        Else
                            cell = sheetRow.CreateCell(0)
                            cell.CellStyle = Style3
                            cell = sheetRow.CreateCell(1)
                            cell.CellStyle = Style3
                            ' Because unitStr is updated only here and in the new-order branch, a
                            ' row that repeats the previous product keeps that product's unit for
                            ' column 11.
                            If beforpItem <> oRow("產品代號").ToString.Trim Then
                                cell = sheetRow.CreateCell(2)
                                cell.CellStyle = Style3 : cell.SetCellValue(Fun_App10.Trim(oRow("產品代號")) & "")
                                cell = sheetRow.CreateCell(3)
                                cell.SetCellValue(oRow("產品名稱") & "") : cell.CellStyle = Style3
                                cell = sheetRow.CreateCell(4)
                                cell.CellStyle = Style7 : cell.SetCellValue(Fun_Days.FormatRound(oRow("數量"), False, False))
                                If Fun_Days.PuC101 = "A" Then
                                    unitStr = " " & oRow("單位")
                                Else
                                    unitStr = ""
                                End If
                                cell = sheetRow.CreateCell(5)
                                cell.CellStyle = Style3 : cell.SetCellValue(unitStr)
                                beforpItem = oRow("產品代號").ToString.Trim
                            Else
                                cell = sheetRow.CreateCell(2)
                                cell.CellStyle = Style3
                                cell = sheetRow.CreateCell(3)
                                cell.CellStyle = Style3
                                cell = sheetRow.CreateCell(4)
                                cell.CellStyle = Style7
                                cell = sheetRow.CreateCell(5)
                                cell.CellStyle = Style3
                            End If
                            cell = sheetRow.CreateCell(6)
                            cell.CellStyle = Style3

                        End If

                        ' A row is flagged only when both the usage and the material code are
                        ' present and stock minus usage is below zero. For example, stock 5 with
                        ' usage 8 gives -3, so columns 7 to 11 of that row turn red.
                        Dim DtoStyle3 As Boolean = False
                        If Fun_App10.Trim(oRow("用量") & "") <> "" And Fun_App10.Trim(oRow("材料代號") & "") <> "" Then
                            '庫存-加工數量，有負數時處理
                            If Fun_App.CDBL_X(oRow("庫存")) - Fun_App.CDBL_X(oRow("用量")) < 0 Then
                                DtoStyle3 = True
                            End If
                        End If
                        cell = sheetRow.CreateCell(7)
                        cell.SetCellValue(oRow("材料代號") & "")
                        If DtoStyle3 = True Then
                            cell.CellStyle = Style4
                        Else
                            cell.CellStyle = Style3
                        End If

                        cell = sheetRow.CreateCell(8)
                        cell.SetCellValue(oRow("材料名稱") & "")
                        If DtoStyle3 = True Then
                            cell.CellStyle = Style4
                        Else
                            cell.CellStyle = Style3
                        End If

                        cell = sheetRow.CreateCell(9)
                        If DtoStyle3 = True Then
                            cell.CellStyle = Style7R
                        Else
                            cell.CellStyle = Style7
                        End If
                        ' Usage is printed only when both the usage and the material code are
                        ' present, while stock below is printed on every row.
                        If Fun_App10.Trim(oRow("用量") & "") <> "" And oRow("材料代號") & "" <> "" Then
                            cell.SetCellValue(Fun_Days.FormatRound(Fun_App.CDBL_X(oRow("用量")) & "", False, False))
                        End If

                        cell = sheetRow.CreateCell(10)
                        If DtoStyle3 = True Then
                            cell.CellStyle = Style7R
                        Else
                            cell.CellStyle = Style7
                        End If
                        cell.SetCellValue(Fun_Days.FormatRound(Fun_App.CDBL_X(oRow("庫存")) & "", False, False))
                        cell = sheetRow.CreateCell(11)
                        If DtoStyle3 = True Then
                            cell.CellStyle = Style4
                        Else
                            cell.CellStyle = Style3
                        End If
                        ' Column 11 receives unitStr, the product unit last chosen for columns 5,
                        ' not the 材料單位 value.
                        cell.SetCellValue(unitStr)
                        celdate += 1
                        ' A fresh row is created after every data row, so the sheet ends with one
                        ' empty row.
                        sheetRow = sheet.CreateRow(celdate)
                        Me.ProgressBar1.Value += 1
                        '記錄上一筆資料
                        beforCode = oRow("單號").ToString.Trim
                    Next

                    '設定列印方向
                    sheet.PrintSetup.PaperSize = 9 'A4 = 9
                    ' Landscape A4 at a fixed 100% scale. FitToPage is False, so the FitWidth and
                    ' FitHeight values do not shrink the output.
                    sheet.PrintSetup.Landscape = True '設定橫印，翻轉=True
                    sheet.VerticallyCenter = False '設定垂直置中
                    sheet.HorizontallyCenter = True '設定水平置中
                    sheet.PrintSetup.FitWidth = 1
                    sheet.PrintSetup.FitHeight = 1
                    sheet.FitToPage = False
                    sheet.PrintSetup.Scale = 100
                    '是否顯示格線
                    sheet.DisplayGridlines = True
                    ' Gridlines show on screen but are not printed; the detail rows rely on their
                    ' hair-thin bottom borders instead.
                    sheet.IsPrintGridlines = False
                    sheet.SetMargin(MarginType.TopMargin, 0.3)
                    sheet.SetMargin(MarginType.LeftMargin, 0.3)
                    sheet.SetMargin(MarginType.RightMargin, 0.3)
                    sheet.SetMargin(MarginType.BottomMargin, 0.3)
                    Dim i As Integer = 0
                    ' Columns are autosized first. Columns 0 and 1 are then set to fixed widths,
                    ' given in 1/256 of a character, so 16 * 256 is sixteen characters.
                    For i = 0 To cAllNum
                        sheet.AutoSizeColumn(i)
                    Next
                    sheet.SetColumnWidth(0, 16 * 256)
                    sheet.SetColumnWidth(1, 12 * 256)
                    ' The workbook is written to memory and its bytes are then copied into the
                    ' file.
                    book.Write(ms) : ms.Flush() : ms.Position = 0 : Dim bytes() As Byte = ms.ToArray
                    ' The timestamp runs to milliseconds (17 digits), so repeated runs normally
                    ' get distinct names. The TEMP folder under Fun_Days.Apppath must already
                    ' exist, or the FileStream below throws.
                    strFileName = Fun_Days.Apppath & String.Format("\TEMP\{0}.xls", Strings.Format(Now, "yyyyMMddHHmmssfff"))
                    ' FileMode.Create overwrites any existing file of the same name.
                    Dim fs As New FileStream(strFileName, FileMode.Create)
                    fs.Write(bytes, 0, bytes.Length) : fs.Flush() : fs.Close()
                    Dim errorMsg As String = ""
                    ' pub_open_prnExcel reports failure by returning False with the reason in
                    ' errorMsg, which is then raised.
                    If pub_open_prnExcel(X1, strFileName, errorMsg) = False Then Err.Description = errorMsg : Err.Raise(1)
                Catch ex As Exception
                    Err.Description = Err.Description : Err.Raise(1)
                End Try
            Else
                ' An empty query result is reported as a message rather than producing an empty
                ' workbook.
                Err.Description = "無符合資料 !!" : Err.Raise(1)
            End If
        Catch ex As Exception
            ' Every error raised above ends here, together with the current Err state, and is
            ' shown to the user.
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
        Finally
            Me.Button1.Visible = True : Me.Button2.Visible = True
            Me.ProgressBar1.Visible = False
            MData.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Walks the TBA167 entries below sItem and adds one TData row per final material. Intermediate
    ''' items are not listed; they only multiply the quantity passed down. Example: P at quantity 10
    ''' uses M at C01 2, M uses N at C01 3, and N has no entries of its own. That yields a single
    ''' row for N with usage 3 × (2 × 10) = 60. oItem is empty on the top-level call and holds the
    ''' parent item when recursing.
    ''' </summary>
    Private Sub AddFiles(by材料據點 As String, sItem As String, oItem As String, ByRef MRow As DataRow, ByRef TData As DataTable, by數量 As String, ByRef DB As EZTSlogic.ClassDB)
        Dim Data As New DataTable, rData As New DataTable
        Dim NRow As DataRow
        Dim sbSql As New System.Text.StringBuilder
        sbSql.Clear()
        ' A02 is the child item and C01 the amount per unit of sItem. The child's name comes from
        ' TBA011, its unit from TBA105 via b.C07, and 庫存 and 採購量 from C01 and C03 of the warehouse
        ' source d.
        sbSql.AppendLine("select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位,d.C01 as 庫存,d.C03 as 採購量")
        sbSql.AppendLine(" from (((TBA167 a left join TBA011 b on a.A02=b.A01)")
        sbSql.AppendLine(" left join TBA105 as c on b.C07=c.A01)")
        ' Ft_TBB5_A01C01 supplies the text for source d for the given material warehouse, matched
        ' to the child item on A01.
        sbSql.AppendLine(" left join " & Ft_TBB5_A01C01(by材料據點, False) & " d on a.A02=d.A01)")
        sbSql.AppendLine(String.Format(" where a.A01={0}", Fun_Days.SqlInsert(sItem, False)))
        DB.objCmd.CommandText = sbSql.ToString
        DB.objAdapt.SelectCommand = DB.objCmd
        ' Uses the command and adapter of the DB passed in; the caller passes AdoConn1, so these
        ' queries share that connection's objects.
        DB.objAdapt.Fill(Data)
        ' When sItem has no entries and no parent is given, nothing is added. With a parent, the
        ' single parent/child row is fetched and added as a material line.
        If Data.Rows.Count = 0 Then
            If oItem <> "" Then
                rData.Reset()
                sbSql.Clear()
                sbSql.AppendLine("select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位,d.C01 as 庫存,d.C03 as 採購量")
                sbSql.AppendLine(" from (((TBA167 a left join TBA011 b on a.A02=b.A01)")
                sbSql.AppendLine(" left join TBA105 as c on b.C07=c.A01)")
                sbSql.AppendLine(" left join " & Ft_TBB5_A01C01(by材料據點, False) & " d on a.A02=d.A01)")
                sbSql.AppendLine(String.Format("where a.A01={0}", Fun_Days.SqlInsert(oItem, False)))
                sbSql.AppendLine(String.Format("and a.A02={0}", Fun_Days.SqlInsert(sItem, False)))
                DB.objCmd.CommandText = sbSql.ToString
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(rData)

                NRow = TData.NewRow
                NRow("單號") = MRow("單號")
                NRow("日期") = MRow("日期")
                NRow("產品代號") = MRow("產品代號")
                NRow("產品名稱") = MRow("產品名稱")
                NRow("數量") = MRow("數量")
                NRow("狀態") = MRow("狀態")


                NRow("材料代號") = rData.Rows(0)("A02")
                NRow("材料名稱") = rData.Rows(0)("A02N")
                ' by數量 arrives as text, so CDBL_X converts it before it is multiplied by the
                ' per-unit amount.
                NRow("用量") = rData.Rows(0)("C01") * Fun_App.CDBL_X(by數量)
                NRow("單位") = MRow("單位")
                NRow("材料單位") = rData.Rows(0)("材料單位")
                NRow("庫存") = rData.Rows(0)("庫存")
                NRow("採購量") = rData.Rows(0)("採購量")
                TData.Rows.Add(NRow)
            End If
        Else
            ' Each child is checked for entries of its own; a child with none is a final material,
            ' and a child with some is expanded further.
            For Each DRow As DataRow In Data.Rows
                ' Reset clears both rows and schema, so each Fill starts from an empty table
                ' instead of appending to the previous child's result.
                rData.Reset()
                sbSql.Clear()
                sbSql.AppendLine("select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位,d.C01 as 庫存,d.C03 as 採購量")
                sbSql.AppendLine(" from (((TBA167 a left join TBA011 b on a.A02=b.A01)")
                sbSql.AppendLine(" left join TBA105 as c on b.C07=c.A01)")
                sbSql.AppendLine(" left join " & Ft_TBB5_A01C01(by材料據點, False) & " d on a.A02=d.A01)")
                sbSql.AppendLine(String.Format("where a.A01={0}", Fun_Days.SqlInsert(DRow("A02"), False)))
                DB.objCmd.CommandText = sbSql.ToString
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(rData)
                If rData.Rows.Count = 0 Then
                    NRow = TData.NewRow
                    NRow("單號") = MRow("單號")
                    NRow("日期") = MRow("日期")
                    NRow("產品代號") = MRow("產品代號")
                    NRow("產品名稱") = MRow("產品名稱")
                    NRow("數量") = MRow("數量")
                    NRow("狀態") = MRow("狀態")

                    NRow("材料代號") = DRow("A02")
                    NRow("材料名稱") = DRow("A02N")
                    ' Leaf usage is the child's per-unit amount times the multiplier received; for
                    ' the P→M→N example, N gets 3 × 20.
                    NRow("用量") = DRow("C01") * Fun_App.CDBL_X(by數量)
                    NRow("單位") = MRow("單位")
                    NRow("材料單位") = DRow("材料單位")
                    NRow("庫存") = DRow("庫存")
                    NRow("採購量") = DRow("採購量")
                    TData.Rows.Add(NRow)
                Else
                    ' Recurses with the child as the new item and the current item as its parent.
                    ' The multiplier passes on as this row's amount times the incoming quantity,
                    ' converted to text; in the example, M is expanded with 2 × 10 = 20.
                    Call AddFiles(by材料據點, DRow("A02"), DRow("A01"), MRow, TData, (Fun_App.CDBL_X(DRow("C01")) * Fun_App.CDBL_X(by數量)).ToString, DB)
                End If

            Next
        End If
        ' Only the local query tables are disposed; rows already added to TData stay with the
        ' caller's table.
        Data.Clone() : Data.Dispose() : rData.Dispose()

    End Sub


End Class
