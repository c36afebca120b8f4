' Builds a receivable-notes listing from the search filters chosen on the form and exports it as a
' legacy .xls workbook that is then opened for printing. The Load handler fills the warehouse,
' collecting-bank and status combos. It also sets both date boxes to the value of Cdays(). The
' checkbox handler switches the date filter between the expected cash date and the receipt date by
' setting its Tag. Button1_Click reads that Tag and every combo value, runs one SQL query, and
' writes the rows into an NPOI HSSF sheet. It then saves the sheet to a timestamped file under the
' TEMP folder and passes the file to pub_open_prnExcel.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports System.IO.Packaging
Imports ThoughtWorks.QRCode.Codec
Imports System.Drawing.Imaging
Imports NPOI.SS.UserModel
Imports System.Text

Public Class prnbillreceivableList
    ''' <summary>
    ''' Prepares the form before first use so that the button handler always finds the combos filled
    ''' and a default date range in both text boxes.
    ''' </summary>
    Private Sub prnbillreceivableList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        ' When titletype is on, the caption is prefixed with the form name in brackets;
        ' Button1_Click strips that same prefix back out before logging the search.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        Call SetFontSize(Me)
        ' The warehouse combo is preselected with PuWarehouse, so by default the report is limited
        ' to the user's own warehouse.
        Call ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "3", Nothing, Nothing, LabWarehouse, Nothing, Nothing, Nothing)
        ComboWarehouse.SelectedValue = PuWarehouse


        TxtDay1.Text = Cdays()
        TxtDay2.Text = Cdays()
        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor
        ' Bank combo values are TBA166.A01 and the shown text is trimmed C01 plus C02; the value
        ' is matched against TBB161.C12 when filtering.
        Call ComboLists(ComboC12, "select A01 as cNO,rtrim(C01)+' '+C02 as cText from TBA166 order by A01", "3", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Three fixed status choices: an empty code means no status filter, "A" means cashed and
        ' "E" means not yet cashed. The query labels only 'A' as cashed and every other code as
        ' not yet cashed.
        Dim cNO() As String = New String(2) {}
        Dim cText() As String = New String(2) {}
        cNO(0) = "" : cText(0) = "不區分"
        cNO(1) = "A" : cText(1) = "兌現"
        cNO(2) = "E" : cText(2) = "尚未兌現"
        Call ComboListsNotDB(ComboC11, cNO, cText)
        ms_ttf(Me, "微軟正黑體")
    End Sub

    ''' <summary>
    ''' Disposes the form's resources when it closes, so a closed form is not reused.
    ''' </summary>
    Private Sub prnAccountschedule_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the date picker seeded with the current text; the chosen date replaces the box's text.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Validates the filters, logs the search, queries TBB161 joined to TBA166 and writes a title
    ''' block, a header row and one row per record into a new sheet. Any raised error, including the
    ''' validation and file-open failures, ends up in the Catch block and is shown as a message box.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim adoTable As New DataTable, adoTable2 As New DataTable
        Dim strSQL As String = "", myWhere As String = ""
        Dim sbSql As New StringBuilder
        Dim iRow As Integer = 0, iEndCol As Integer = 6

        Try

            '1.檢查輸入的資料是否有誤?
            If TxtDay1.Text.Trim = "" And TxtDay2.Text.Trim = "" And ComboWarehouse.SelectedValue = "" And ComboC11.SelectedValue = "" And ComboC12.SelectedValue = "" Then
                ' Err.Raise with only a number keeps the Description set just before it, so the
                ' Catch block shows this text as ex.Message.
                Err.Description = "請至少輸入一個條件"
                Err.Raise(1)
            End If

            ' Hiding both buttons blocks a second export or a close mid-run; the Finally block
            ' shows them again on every exit path, including the Exit Sub for an empty result.
            Button1.Visible = False : Button2.Visible = False : ProgressBar1.Visible = True : ProgressBar1.Value = 0

            '解析2.標題 
            Dim tName As String = ""
            Dim rtn As Boolean = TIT_AD(ComboWarehouse, tName)
            Dim strTitle As String = fw("《 應 收 票 據 明 細 表 》")

            '解析3.查詢條件
            Dim mySearch As String = ""
            ' The search summary joins labelled conditions with "|" for the operation log; the
            ' date label comes from ckDate.Text, so it names whichever date the filter uses.
            If ComboWarehouse.Visible = True Then mySearch &= "據點:" & ComboWarehouse.Text & "|"
            mySearch &= ckDate.Text & ":" & TxtDay1.Text & "~" & TxtDay2.Text & "|"
            mySearch &= "託收銀行:" & ComboC12.Text & "|"
            mySearch &= "目前狀況:" & ComboC11.Text & "|"

            If mySearch.Trim <> "" Then
                mySearch = mySearch.Substring(0, mySearch.Length - 1)
            End If

            '寫入操作紀錄LOG檔
            ReportSearch(Me.Name, Me.Text.Replace("[" & Me.Name & "]", ""), mySearch)

            sbSql.Clear()
            ' Column aliases are the Chinese field names that the row loop below reads back by
            ' name, so renaming an alias here breaks the matching objCells lookup.
            sbSql.AppendLine("Select a.C01 as 收票日期,b.C01 as 託收銀行,a.C03 as 預計兌現日期,a.C02 as 票據到期日,a.C08 as 支票金額,a.C15 as 支票號碼,")
            ' Ft_IIF builds a conditional SQL expression so the status column comes back already
            ' as text: 'A' gives the cashed label and any other C11 value gives the not-yet-cashed
            ' label.
            sbSql.AppendLine(Ft_IIF("a.C11='A'", "'兌現'", "'尚未兌現'") & " as 目前狀況,a.C25 as 備註")
            ' The left join keeps notes whose C12 has no matching bank in TBA166; their bank
            ' column comes back null.
            sbSql.AppendLine(" from (TBB161 a left join TBA166 b on a.C12=b.A01)")
            ' The always-true condition lets every optional filter below start with "and" no
            ' matter which ones are present.
            sbSql.AppendLine(" where 1=1")

            ' The date filter is applied only when both boxes are filled; if only one date is
            ' given, no date condition is added at all.
            If TxtDay1.Text.Trim <> "" And TxtDay2.Text.Trim <> "" Then
                ' Tag "A" filters on C03, the expected cash date. Any other Tag, including "B"
                ' from ckDate_CheckedChanged, filters on C01, the receipt date. The comparison
                ' uses the boxes' text as it stands.
                If ckDate.Tag = "A" Then
                    sbSql.AppendLine("and a.C03 between '" & TxtDay1.Text.Replace("'", "''") & "' and '" & TxtDay2.Text.Replace("'", "''") & "'")
                Else
                    sbSql.AppendLine("and a.C01 between '" & TxtDay1.Text.Replace("'", "''") & "' and '" & TxtDay2.Text.Replace("'", "''") & "'")
                End If
            End If

            ' Each combo adds a condition only when its selected value is non-empty, so the empty
            ' status option adds no status filter.
            If ComboWarehouse.SelectedValue <> "" Then sbSql.AppendLine("and a.C27='" & ComboWarehouse.SelectedValue & "'")
            If ComboC11.SelectedValue <> "" Then sbSql.AppendLine("and a.C11='" & ComboC11.SelectedValue & "'")
            If ComboC12.SelectedValue <> "" Then sbSql.AppendLine("and a.C12='" & ComboC12.SelectedValue & "'")
            ' Sorting by C01 lists the rows in receipt-date order whichever date was filtered on.
            sbSql.AppendLine("order by a.C01")
            adoTable = AdoConn1.GetDataTable(AdoConn1, sbSql.ToString, strSQL)

            ' An empty result shows a message and leaves through Exit Sub; the Finally block still
            ' runs and restores the buttons.
            If adoTable.Rows.Count = 0 Then
                MsgBox_fw("無相關資料", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

            '建立空白的Excel工作表格
            Dim book1 As New HSSFWorkbook()
            Dim stream1 As New MemoryStream

            ' HSSFWorkbook writes the binary .xls format, which is why the output file below gets
            ' the .xls extension.
            Dim sheet1 As HSSFSheet = book1.CreateSheet()
            Dim objFormat As HSSFDataFormat = book1.CreateDataFormat()

            Dim DataFormat10 As HSSFDataFormat = book1.CreateDataFormat()
            '字型Size=16
            Dim HSSFFontT As IFont = book1.CreateFont()
            Call fun_excel_font(HSSFFontT, 16, True, 0)
            Dim HSSFFont5 As IFont = book1.CreateFont()
            Call fun_excel_font(HSSFFont5, 10, True, 0)
            Dim Font12Left As IFont = book1.CreateFont()
            Call fun_excel_font(Font12Left, 12, False, 0)
            Dim Font10Left As IFont = book1.CreateFont()
            Call fun_excel_font(Font10Left, 10, False, 0)
            Dim Font12 As IFont = book1.CreateFont()
            Call fun_excel_font(Font12, 12, False, 0)

            Dim HSSFFont6_Bar As IFont = book1.CreateFont()
            Call fun_excel_fontBarcod(HSSFFont6_Bar, 10, False, 0)
            Dim HSSFFont11 As IFont = book1.CreateFont()
            Call fun_excel_font(HSSFFont11, 10, True, 0)

            Dim HSSFFont12 As IFont = book1.CreateFont()
            Call fun_excel_font(HSSFFont12, 12, False, 0)
            HSSFFont12.Color = HSSFColor.RED.index


            Dim iExcFontT As HSSFCellStyle = book1.CreateCellStyle()
            '設定該格儲存格的對齊格式
            iExcFontT.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFontT.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
            iExcFontT.SetFont(HSSFFontT)

            Dim iExcFont10L As HSSFCellStyle = book1.CreateCellStyle()
            '設定該格儲存格的對齊格式
            iExcFont10L.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont10L.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
            iExcFont10L.SetFont(HSSFFont5)

            Dim iExcFont12TL As HSSFCellStyle = book1.CreateCellStyle()
            iExcFont12TL.BorderTop = BorderStyle.THIN
            iExcFont12TL.BorderBottom = BorderStyle.THIN
            iExcFont12TL.BorderLeft = BorderStyle.THIN
            iExcFont12TL.BorderRight = BorderStyle.THIN
            '設定該格儲存格的對齊格式
            iExcFont12TL.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont12TL.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
            iExcFont12TL.SetFont(HSSFFont5)

            '設定函數顯示儲存格樣式   HSSFCellStyle 

            Dim iExcFM1D As HSSFCellStyle = book1.CreateCellStyle()
            '設定該格儲存格的對齊格式
            iExcFM1D.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFM1D.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
            ' Every style that uses FormatData() shares the same number format, taken from the
            ' workbook's one data-format table.
            iExcFM1D.DataFormat = objFormat.GetFormat(FormatData())
            iExcFM1D.SetFont(HSSFFont5)

            Dim iExcFont10R As HSSFCellStyle = book1.CreateCellStyle()
            '設定該格儲存格的對齊格式
            iExcFont10R.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont10R.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            iExcFont10R.SetFont(HSSFFont5)

            Dim iExcFont12TR As HSSFCellStyle = book1.CreateCellStyle()
            iExcFont12TR.BorderTop = BorderStyle.THIN
            iExcFont12TR.BorderBottom = BorderStyle.THIN
            iExcFont12TR.BorderLeft = BorderStyle.THIN
            iExcFont12TR.BorderRight = BorderStyle.THIN
            '設定該格儲存格的對齊格式
            iExcFont12TR.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont12TR.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            iExcFont12TR.SetFont(HSSFFont5)

            Dim iExcFM1R As HSSFCellStyle = book1.CreateCellStyle()
            '設定該格儲存格的對齊格式
            iExcFM1R.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFM1R.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            iExcFM1R.DataFormat = objFormat.GetFormat(FormatData())
            iExcFM1R.SetFont(HSSFFont5)

            Dim iExcFont10C As HSSFCellStyle = book1.CreateCellStyle()
            '設定該格儲存格的對齊格式
            iExcFont10C.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont10C.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
            iExcFont10C.SetFont(HSSFFont5)

            Dim iExcFont12CTC As HSSFCellStyle = book1.CreateCellStyle()
            iExcFont12CTC.BorderTop = BorderStyle.THIN
            iExcFont12CTC.BorderBottom = BorderStyle.THIN
            iExcFont12CTC.BorderLeft = BorderStyle.THIN
            iExcFont12CTC.BorderRight = BorderStyle.THIN
            '設定該格儲存格的對齊格式
            iExcFont12CTC.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont12CTC.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
            iExcFont12CTC.SetFont(HSSFFont11)

            Dim iExcFont12CTR As HSSFCellStyle = book1.CreateCellStyle()
            iExcFont12CTR.BorderTop = BorderStyle.THIN
            iExcFont12CTR.BorderBottom = BorderStyle.THIN
            iExcFont12CTR.BorderLeft = BorderStyle.THIN
            iExcFont12CTR.BorderRight = BorderStyle.THIN
            '設定該格儲存格的對齊格式
            iExcFont12CTR.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont12CTR.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            iExcFont12CTR.SetFont(HSSFFont11)

            Dim iExcFont12CTL As HSSFCellStyle = book1.CreateCellStyle()
            iExcFont12CTL.BorderTop = BorderStyle.THIN
            iExcFont12CTL.BorderBottom = BorderStyle.THIN
            iExcFont12CTL.BorderLeft = BorderStyle.THIN
            iExcFont12CTL.BorderRight = BorderStyle.THIN
            '設定該格儲存格的對齊格式
            iExcFont12CTL.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont12CTL.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
            iExcFont12CTL.SetFont(HSSFFont11)
            '
            Dim iExcFont12CTC2 As HSSFCellStyle = book1.CreateCellStyle()
            iExcFont12CTC2.BorderTop = BorderStyle.THIN
            iExcFont12CTC2.BorderBottom = BorderStyle.THIN
            iExcFont12CTC2.BorderLeft = BorderStyle.THIN
            iExcFont12CTC2.BorderRight = BorderStyle.THIN
            '設定該格儲存格的對齊格式
            iExcFont12CTC2.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont12CTC2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
            iExcFont12CTC2.SetFont(HSSFFont11)

            Dim iExcFont10TL As HSSFCellStyle = book1.CreateCellStyle()
            iExcFont10TL.BorderTop = BorderStyle.THIN
            iExcFont10TL.BorderBottom = BorderStyle.THIN
            iExcFont10TL.BorderLeft = BorderStyle.THIN
            iExcFont10TL.BorderRight = BorderStyle.THIN
            '設定該格儲存格的對齊格式
            iExcFont10TL.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont10TL.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
            iExcFont10TL.SetFont(Font10Left)

            Dim iExcFont12TBL As HSSFCellStyle = book1.CreateCellStyle()
            iExcFont12TBL.BorderTop = BorderStyle.THIN
            iExcFont12TBL.BorderBottom = BorderStyle.THIN
            '設定該格儲存格的對齊格式
            iExcFont12TBL.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont12TBL.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
            iExcFont12TBL.SetFont(Font12)

            Dim iExcFM1DLTn As HSSFCellStyle = book1.CreateCellStyle()
            iExcFM1DLTn.BorderTop = BorderStyle.THIN
            '設定該格儲存格的對齊格式
            iExcFM1DLTn.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFM1DLTn.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
            iExcFM1DLTn.DataFormat = objFormat.GetFormat(FormatData())
            iExcFM1DLTn.SetFont(HSSFFont5)

            Dim iExcFont12LB As HSSFCellStyle = book1.CreateCellStyle()
            '設定該格儲存格的對齊格式
            iExcFont12LB.VerticalAlignment = VerticalAlignment.BOTTOM
            '水平對齊
            iExcFont12LB.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
            iExcFont12LB.SetFont(Font12Left)

            Dim iExcFont10TR As HSSFCellStyle = book1.CreateCellStyle()
            iExcFont10TR.BorderTop = BorderStyle.THIN
            iExcFont10TR.BorderBottom = BorderStyle.THIN
            iExcFont10TR.BorderLeft = BorderStyle.THIN
            iExcFont10TR.BorderRight = BorderStyle.THIN
            '設定該格儲存格的對齊格式
            iExcFont10TR.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont10TR.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            iExcFont10TR.SetFont(Font10Left)
            '
            Dim iExcFont12CTRu As HSSFCellStyle = book1.CreateCellStyle()
            iExcFont12CTRu.BorderBottom = BorderStyle.DOTTED
            '設定該格儲存格的對齊格式
            iExcFont12CTRu.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont12CTRu.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            iExcFont12CTRu.SetFont(Font10Left)
            '
            Dim iExcFM1DRTn As HSSFCellStyle = book1.CreateCellStyle()
            iExcFM1DRTn.BorderTop = BorderStyle.THIN
            '設定該格儲存格的對齊格式
            iExcFM1DRTn.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFM1DRTn.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            iExcFM1DRTn.DataFormat = objFormat.GetFormat(FormatData())
            iExcFM1DRTn.SetFont(HSSFFont5)

            Dim iExcFM1DRTn2 As HSSFCellStyle = book1.CreateCellStyle()
            iExcFM1DRTn2.BorderBottom = BorderStyle.DOTTED
            '設定該格儲存格的對齊格式
            iExcFM1DRTn2.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFM1DRTn2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            iExcFM1DRTn2.DataFormat = objFormat.GetFormat(FormatData())
            iExcFM1DRTn2.SetFont(HSSFFont5)

            Dim iExcFM1DRTn3 As HSSFCellStyle = book1.CreateCellStyle()
            iExcFM1DRTn3.BorderBottom = BorderStyle.DOTTED
            '設定該格儲存格的對齊格式
            iExcFM1DRTn3.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFM1DRTn3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            iExcFM1DRTn3.DataFormat = objFormat.GetFormat(FormatData())
            iExcFM1DRTn3.SetFont(HSSFFont11)

            Dim iExcFont12R As HSSFCellStyle = book1.CreateCellStyle()
            iExcFont12R.BorderBottom = BorderStyle.DOTTED
            '設定該格儲存格的對齊格式
            iExcFont12R.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont12R.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            iExcFont12R.DataFormat = objFormat.GetFormat(FormatData())
            iExcFont12R.SetFont(HSSFFont12)
            '
            Dim iExcFont6BarCod As HSSFCellStyle = book1.CreateCellStyle()
            '設定該格儲存格的對齊格式
            iExcFont6BarCod.VerticalAlignment = VerticalAlignment.CENTER
            '水平對齊
            iExcFont6BarCod.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            iExcFont6BarCod.SetFont(HSSFFont6_Bar)
            '
            Dim row1 As HSSFRow = sheet1.CreateRow(iRow)

            ' The bar's range is the row count, but it starts at 0.
            ProgressBar1.Maximum = adoTable.Rows.Count : ProgressBar1.Minimum = 0 : ProgressBar1.Value = 0

            Dim Cells As HSSFCell
            row1 = sheet1.CreateRow(iRow)
            ' Layout trace: row 0 is the title, row 1 the warehouse, row 2 the date condition and
            ' print date, and row 3 the column headers. Data starts at row 4. Each of the first
            ' three rows passes columns 0 to iEndCol (6) to setCellDataType.
            Cells = row1.CreateCell(0) : Cells.CellStyle = iExcFontT : Cells.SetCellValue(strTitle) : setCellDataType(sheet1, iRow, 0, iRow, iEndCol) : iRow += 1
            '解析
            row1 = sheet1.CreateRow(iRow)


            Cells = row1.CreateCell(0) : Cells.CellStyle = iExcFont10L : Cells.SetCellValue(fw("據點:") & fw(ComboWarehouse.Text)) : setCellDataType(sheet1, iRow, 0, iRow, iEndCol) : iRow += 1

            '設定欄頭-查詢條件
            row1 = sheet1.CreateRow(iRow)
            ' Row 2 is split in two: columns 0 to 2 get the date-range text and columns 3 to 6 get
            ' the right-aligned print date.
            myWhere = ckDate.Text & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim
            Cells = row1.CreateCell(0) : Cells.CellStyle = iExcFont10L : Cells.SetCellValue(myWhere) : setCellDataType(sheet1, iRow, 0, iRow, 2)
            myWhere = fw("列印日期:") & Cdays()
            Cells = row1.CreateCell(3) : Cells.CellStyle = iExcFont10R : Cells.SetCellValue(myWhere) : setCellDataType(sheet1, iRow, 3, iRow, iEndCol) : iRow += 1


            '設定欄頭
            row1 = sheet1.CreateRow(iRow)
            ' The header cells are written without advancing iRow, so iRow is still 3 when the
            ' data loop starts.
            Cells = row1.CreateCell(0) : Cells.CellStyle = iExcFont12CTL : Cells.SetCellValue(fw("收票日期"))
            Cells = row1.CreateCell(1) : Cells.CellStyle = iExcFont12CTL : Cells.SetCellValue(fw("託收銀行"))

            Cells = row1.CreateCell(2) : Cells.CellStyle = iExcFont12CTL : Cells.SetCellValue(fw("兌現日期"))
            ' Column 3 gets an empty header and empty data cells, and its width is set to 0 below,
            ' so it does not show.
            Cells = row1.CreateCell(3) : Cells.CellStyle = iExcFont12CTL : Cells.SetCellValue(fw(""))
            Cells = row1.CreateCell(4) : Cells.CellStyle = iExcFont12CTL : Cells.SetCellValue(fw("支票金額"))

            Cells = row1.CreateCell(5) : Cells.CellStyle = iExcFont12CTL : Cells.SetCellValue(fw("支票號碼"))
            Cells = row1.CreateCell(6) : Cells.CellStyle = iExcFont12CTL : Cells.SetCellValue(fw("目前狀況"))


            ' iRow is increased before each CreateRow, so the first record lands on row 4, just
            ' under the header row at row 3.
            For Each objCells In adoTable.Rows
                iRow += 1
                row1 = sheet1.CreateRow(iRow)
                Cells = row1.CreateCell(0) : Cells.CellStyle = iExcFont10TL : Cells.SetCellValue(objCells("收票日期"))
                Cells = row1.CreateCell(1) : Cells.CellStyle = iExcFont10TR : Cells.SetCellValue(objCells("託收銀行"))
                Cells = row1.CreateCell(2) : Cells.CellStyle = iExcFont10TL : Cells.SetCellValue(objCells("預計兌現日期"))
                Cells = row1.CreateCell(3) : Cells.CellStyle = iExcFont10TL : Cells.SetCellValue("")
                ' The amount is passed through FormatRound before it is written, instead of the
                ' raw value from the row.
                Cells = row1.CreateCell(4) : Cells.CellStyle = iExcFont10TR : Cells.SetCellValue(FormatRound(objCells("支票金額"), False, False))
                Cells = row1.CreateCell(5) : Cells.CellStyle = iExcFont10TL : Cells.SetCellValue(objCells("支票號碼"))
                Cells = row1.CreateCell(6) : Cells.CellStyle = iExcFont10TL
                ' The status column shows the status alone when the remark is blank. Otherwise the
                ' remark is added after a full-width semicolon, so status 兌現 with remark X gives
                ' "兌現；X".
                If Trim(objCells("備註")) = "" Then
                    Cells.SetCellValue(objCells("目前狀況"))
                Else
                    Cells.SetCellValue(objCells("目前狀況") + "；" + objCells("備註"))
                End If
            Next

            '設定A4格式
            sheet1.PrintSetup.PaperSize = 9

            '是否橫印
            sheet1.PrintSetup.Landscape = True

            '垂直置中
            sheet1.VerticallyCenter = False
            '水平置中
            sheet1.HorizontallyCenter = True
            '強制
            sheet1.PrintSetup.FitWidth = 1
            sheet1.PrintSetup.FitHeight = 1
            ' With FitToPage False the one-page fit counts above are not applied, and printing
            ' uses the 100 percent scale.
            sheet1.FitToPage = False
            sheet1.PrintSetup.Scale = 100
            ' Gridlines show on screen but are not printed.
            sheet1.DisplayGridlines = True
            sheet1.IsPrintGridlines = False

            '設定邊界值
            sheet1.SetMargin(MarginType.TopMargin, 0.3)
            sheet1.SetMargin(MarginType.LeftMargin, 0.3)
            sheet1.SetMargin(MarginType.RightMargin, 0.3)
            sheet1.SetMargin(MarginType.BottomMargin, 0.3)

            '欄寬
            sheet1.SetColumnWidth(0, 3584)
            ' NPOI column widths are in 1/256 of a character, so 3584 is 14 characters wide;
            ' column 0 on the line above uses the same width.
            sheet1.SetColumnWidth(1, 3584)
            sheet1.SetColumnWidth(2, 3584)
            ' Width 0 hides the empty column 3.
            sheet1.SetColumnWidth(3, 0)
            sheet1.SetColumnWidth(4, 3584)
            sheet1.SetColumnWidth(5, 3584)
            sheet1.SetColumnWidth(6, 3584)

            '製作檔案
            book1.Write(stream1) : stream1.Flush() : stream1.Position = 0

            ' ToArray copies the whole buffer no matter where Position is, so the bytes written to
            ' disk are the full workbook.
            Dim outFilePath As String = "" : Dim bys As Byte() = stream1.ToArray
            ' The file name is the current time down to milliseconds, so repeated exports get
            ' separate files unless two fall in the same millisecond.
            outFilePath = Apppath & String.Format("\TEMP\{0}.xls", Format([Now], "yyyyMMddHHmmssfff"))
            ' FileMode.Create replaces a file of the same name if one exists.
            Dim fstream As New FileStream(outFilePath, FileMode.Create)
            fstream.Write(bys, 0, bys.Length) : fstream.Flush() : fstream.Close()

            '開檔案
            Dim rtnErr As String = ""
            ' A False return from pub_open_prnExcel is turned into an error carrying rtnErr, which
            ' the Catch block then shows.
            If pub_open_prnExcel(X1, outFilePath, rtnErr) = False Then Err.Description = rtnErr : Err.Raise(1)


        Catch ex As Exception
            ' Every failure, whether validation, query, file write or open, ends here as a message
            ' box and is not raised further.
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            '關閉Write Excel
            Button1.Visible = True : Button2.Visible = True : ProgressBar1.Visible = False
            ' Restores the buttons and hides the progress bar on every path out of the Try, then
            ' asks for a garbage collection.
            GC.Collect()
        End Try


    End Sub

    ''' <summary>
    ''' Keeps the checkbox label and Tag in step: checked means the expected-cash-date filter (Tag
    ''' "A") and unchecked means the receipt-date filter (Tag "B"). Button1_Click reads both the Tag
    ''' and the label.
    ''' </summary>
    Private Sub ckDate_CheckedChanged(sender As Object, e As EventArgs) Handles ckDate.CheckedChanged
        If ckDate.Checked = True Then
            ckDate.Text = fw("兌現日期") : ckDate.Tag = "A" : ckDate.ForeColor = Color.Black
        Else
            ckDate.Text = fw("收票日期") : ckDate.Tag = "B" : ckDate.ForeColor = Color.Black
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Opens the help page for this report under the key "ACC3-1-2".
        frmHelp.gHelp("ACC3-1-2", "", "") '列印說明
    End Sub

End Class
