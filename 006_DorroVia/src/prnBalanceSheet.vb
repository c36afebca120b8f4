' Exports a balance-sheet style report for a date range, and optionally one warehouse, to an Excel
' .xls file, then opens it. On load the form fills the warehouse list and defaults the dates to
' the first of the current month through today. Button1 runs subPrn2, which calls SQLDATA to fill
' two DataTables. SQLDATA builds two work tables in the database, reads two grouped result sets
' from them, and drops the work tables again. subPrn2 then lays the first set out in columns 0-2
' and the second in columns 3-5, side by side from the same starting row, with NPOI, and writes
' the workbook to a timestamped file under the TEMP folder.
Imports System.IO
Imports System.Text
Public Class prnBalanceSheet

    Private Sub prnBalanceSheet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        Call SetFontSize(Me)

        ' A single extra entry with an empty ID is handed to ComboLists alongside the warehouse
        ' query. SQLDATA treats an empty selected value as "all warehouses" and drops the
        ' warehouse filter.
        Dim PuID(0) As String, PuName(0) As String
        PuID(0) = "" : PuName(0) = pub_全據點

        Call ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", PuID, PuName, LabWarehouse, Nothing, Nothing, Nothing)

        ' The default range starts on day 01 of the month in Cdays(), taking its first seven
        ' characters as the year/month part, and ends on Cdays() itself.
        TxtDay1.Text = Strings.Left(Cdays(), 7) & "/01"
        TxtDay2.Text = Cdays()

        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub prnBalanceSheet_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TxtDay1_Click(sender As Object, e As EventArgs) Handles TxtDay1.Click
        ' Clicking a date box opens the date picker seeded with the current text, and the picked
        ' date replaces the text.
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_Click(sender As Object, e As EventArgs) Handles TxtDay2.Click
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' subPrn2 catches and reports its own errors, so this handler only sees what escapes that
        ' handler.
        Try
            Call subPrn2()
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Hides both buttons while the report runs so it cannot be started twice or the form closed
    ''' mid-export; the Finally block always shows them again and hides the progress bar. The
    ''' empty-result case and the file-open failure both surface through Err.Raise, which the outer
    ''' Catch reports.
    ''' </summary>
    Private Sub subPrn2()


        Dim Stitle As String, idx As Integer
        Dim dtR1 As New DataTable, dtR2 As New DataTable
        Dim sTSQL As New System.Text.StringBuilder

        Dim Acc(8) As Double

        Try
            Me.Button1.Visible = False
            Me.Button2.Visible = False
            Me.ProgressBar1.Visible = True
            Me.ProgressBar1.Value = 0
            Call SqlInsert("A", False)
            ' Lets the form repaint the hidden buttons and the visible progress bar before the
            ' database work blocks the UI thread.
            Application.DoEvents()

            Dim sr As String, ses As String

            Dim TIT_AD1 As Boolean = TIT_AD(ComboWarehouse, "")

            Stitle = fw("《 資產負債表 》")
            ses = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
            ' Both tables are filled ByRef; if SQLDATA fails it shows its own message and returns,
            ' leaving them empty so the no-data branch below reports it.
            Call SQLDATA(TxtDay1.Text.Trim, TxtDay2.Text.Trim, dtR1, dtR2)

            ' Proceeds when either side has rows, so a report can have an empty left or right
            ' block.
            If dtR1.Rows.Count > 0 Or dtR2.Rows.Count > 0 Then
                Try
                    ' iRowIndex tracks the next row for the left block and ends on the left total
                    ' row; nextIdx (5) is the last column index of the six-column report and is
                    ' used as the right edge for the heading rows.
                    Dim iRowIndex As Integer = 0
                    '目前列
                    Dim nextIdx As Integer = 5
                    '每次多5欄

                    '建立EXCEL物件
                    Dim workbook As New NPOI.HSSF.UserModel.HSSFWorkbook

                    Dim mstream As New MemoryStream()
                    '設定第一個工作表
                    Dim sheet1 As NPOI.HSSF.UserModel.HSSFSheet = workbook.CreateSheet()

                    Dim format As NPOI.HSSF.UserModel.HSSFDataFormat = workbook.CreateDataFormat()
                    Dim formatCell_2d As NPOI.HSSF.UserModel.HSSFDataFormat = workbook.CreateDataFormat() '數量
                    '欄寬

                    sheet1.SetColumnWidth(0, 256 * 35)
                    sheet1.SetColumnWidth(1, 256 * 12)
                    sheet1.SetColumnWidth(2, 256 * 10)
                    sheet1.SetColumnWidth(3, 256 * 35)
                    sheet1.SetColumnWidth(4, 256 * 12)
                    sheet1.SetColumnWidth(5, 256 * 10)
                    '設定儲存格的內容
                    Dim iRow1 As NPOI.HSSF.UserModel.HSSFRow
                    Dim font1 As NPOI.SS.UserModel.IFont = workbook.CreateFont()
                    fun_excel_font(font1, 14, True, 0)
                    Dim font2 As NPOI.SS.UserModel.IFont = workbook.CreateFont()
                    fun_excel_font(font2, 11, True, 0)
                    Dim font3 As NPOI.SS.UserModel.IFont = workbook.CreateFont()
                    fun_excel_font(font3, 10, True, 0)
                    Dim font4 As NPOI.SS.UserModel.IFont = workbook.CreateFont()
                    fun_excel_font(font4, 10, False, 0)

                    '第一列 Excel物件
                    Dim style1 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    style1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    style1.SetFont(font1)

                    Dim style_L As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    style_L.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style_L.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_L.SetFont(font2)

                    Dim style_R As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    style_R.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style_R.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_R.SetFont(font2)

                    Dim styleX1 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    styleX1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styleX1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    styleX1.SetFont(font2)

                    Dim styleX2 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    styleX2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styleX2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    styleX2.SetFont(font3)

                    Dim styleX3 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    styleX3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styleX3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    styleX3.SetFont(font3)

                    Dim styleX4 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    styleX4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styleX4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    styleX4.SetFont(font4)

                    Dim styleX5 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    styleX5.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styleX5.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    styleX5.SetFont(font4)

                    Dim style4 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    style4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    style4.DataFormat = format.GetFormat("0.00%")
                    style4.SetFont(font4)

                    Dim style_R2 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    style_R2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style_R2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_R2.SetFont(font3)

                    Dim style_R2b As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    style_R2b.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style_R2b.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_R2b.DataFormat = format.GetFormat("0.00%")
                    style_R2b.SetFont(font3)


                    Dim sum_1 As Decimal = 0
                    Dim sum_2 As Decimal = 0

                    ' sum_1 is the total of the left table's 餘額 and is the denominator for every
                    ' percentage, on both the left and the right side.
                    sum_1 = Aggregate x As DataRow In dtR1 Into Sum(Convert.ToDecimal(x.Item("餘額")))

                    iRow1 = sheet1.CreateRow(iRowIndex)

                    ' One step per data row of both tables; each loop below adds one, so the bar
                    ' reaches Maximum exactly when both blocks are written.
                    Me.ProgressBar1.Maximum = dtR1.Rows.Count + dtR2.Rows.Count
                    Me.ProgressBar1.Minimum = 0
                    Me.ProgressBar1.Value = 0

                    iRow1 = sheet1.CreateRow(iRowIndex)

                    Dim R1C1 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(0)
                    R1C1.CellStyle = style1
                    R1C1.SetCellValue(Stitle)
                    ' Called with row 0 and columns 0 to nextIdx, so the title spans all six
                    ' report columns; the store and heading rows below use the same range.
                    setCellDataType(sheet1, iRowIndex, 0, iRowIndex, nextIdx)

                    iRowIndex += 1
                    iRow1 = sheet1.CreateRow(iRowIndex)
                    Dim R2C1 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(0)
                    R2C1.CellStyle = style_L
                    R2C1.SetCellValue(fw("分店別:") + fw(PuStoreName))
                    setCellDataType(sheet1, iRowIndex, 0, iRowIndex, nextIdx)

                    iRowIndex += 1
                    iRow1 = sheet1.CreateRow(iRowIndex)
                    Dim R3C1 As NPOI.HSSF.UserModel.HSSFCell
                    ' Row 2 holds the date range over columns 0-1 and the print date from column 2
                    ' to column 5.
                    sr = fw("日期:") & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim
                    R3C1 = iRow1.CreateCell(0)
                    R3C1.CellStyle = style_L
                    R3C1.SetCellValue(sr)
                    setCellDataType(sheet1, iRowIndex, 0, iRowIndex, 1)

                    sr = fw("列印日期:") & Cdays()
                    Dim R3C2 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(2)
                    R3C2.CellStyle = style_R
                    R3C2.SetCellValue(sr)
                    setCellDataType(sheet1, iRowIndex, 2, iRowIndex, nextIdx)

                    iRowIndex += 1
                    iRow1 = sheet1.CreateRow(iRowIndex)

                    ' Row 3 is the column header, repeated for the left block (0-2) and the right
                    ' block (3-5).
                    Dim R4C1 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(0)
                    R4C1.CellStyle = styleX2
                    R4C1.SetCellValue(fw("科目名稱"))
                    Dim R4C2 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(1)
                    R4C2.CellStyle = styleX3
                    R4C2.SetCellValue(fw("小計"))
                    Dim R4C3 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(2)
                    R4C3.CellStyle = styleX3
                    R4C3.SetCellValue(fw("比例"))

                    Dim R4C4 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(3)
                    R4C4.CellStyle = styleX2
                    R4C4.SetCellValue(fw("科目名稱"))
                    Dim R4C5 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(4)
                    R4C5.CellStyle = styleX3
                    R4C5.SetCellValue(fw("小計"))
                    Dim R4C6 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(5)
                    R4C6.CellStyle = styleX3
                    R4C6.SetCellValue(fw("比例"))

                    iRowIndex += 1
                    iRow1 = sheet1.CreateRow(iRowIndex)
                    ' idx remembers the first data row (4) so the right block can start writing on
                    ' the same row as the left block.
                    idx = iRowIndex

                    ' Each left row writes code plus name, amount and percentage into the current
                    ' row, then creates the next row. With three rows they land in rows 4-6, and
                    ' iRowIndex ends at 7, which receives the left total.
                    For Each r1 In dtR1.Rows
                        Dim R1D1 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(0)
                        R1D1.CellStyle = styleX4
                        R1D1.SetCellValue(Trim(r1("科目碼")) & " " & Trim(r1("科目名稱")))

                        Dim R1D2 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(1)
                        R1D2.CellStyle = styleX5
                        R1D2.SetCellValue(FormatRound(r1("餘額").ToString, False, False))

                        ' Guards the division: when the left total is zero every percentage is
                        ' written as the literal text 0%.
                        If sum_1 = 0 Then
                            Dim R1D3 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(2)
                            R1D3.CellStyle = styleX5
                            R1D3.SetCellValue("0%")
                        Else
                            Dim R1D3 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(2)
                            R1D3.CellStyle = styleX5
                            ' Share of the left total, for example 餘額 300 against sum_1 1200 gives
                            ' 300 / 1200 * 100 = 25, which FormatRound formats before "%" is
                            ' appended.
                            R1D3.SetCellValue(FormatRound(Convert.ToDecimal(r1("餘額")) / sum_1 * 100, False, False) & "%")
                        End If

                        iRowIndex += 1
                        iRow1 = sheet1.CreateRow(iRowIndex)
                        Me.ProgressBar1.Value += 1
                    Next

                    Dim R1T As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(0)
                    R1T.CellStyle = style_L
                    R1T.SetCellValue("總計")

                    ' Recomputes the same left-table sum as sum_1 for the total cell.
                    sum_2 = Aggregate x As DataRow In dtR1 Into Sum(Convert.ToDecimal(x.Item("餘額")))
                    Dim R1S As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(1)
                    R1S.CellStyle = styleX1
                    R1S.SetCellValue(FormatRound(sum_2, False, False))

                    ' Rewinds to the first data row, which the left loop already created, so
                    ' right-hand cells share rows with the left block instead of starting below
                    ' it.
                    iRow1 = sheet1.GetRow(idx)
                    For Each r1 In dtR2.Rows
                        Dim R1D1 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(3)
                        R1D1.CellStyle = styleX4
                        R1D1.SetCellValue(Trim(r1("科目碼")) & " " & Trim(r1("科目名稱")))

                        Dim R1D2 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(4)
                        R1D2.CellStyle = styleX5
                        R1D2.SetCellValue(FormatRound(r1("餘額").ToString, False, False))

                        ' Right-side percentages also divide by sum_1, the left-table total, so
                        ' both blocks are expressed against the same base.
                        If sum_1 = 0 Then
                            Dim R1D3 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(5)
                            R1D3.CellStyle = styleX5
                            R1D3.SetCellValue("0%")
                        Else
                            Dim R1D3 As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(5)
                            R1D3.CellStyle = styleX5
                            R1D3.SetCellValue(FormatRound(Convert.ToDecimal(r1("餘額")) / sum_1 * 100, False, False) & "%")
                        End If

                        ' Rows up to iRowIndex already exist from the left block and are fetched;
                        ' beyond it they are created. Example: left rows 4-6 (total in 7) and five
                        ' right rows go to 4-8, where row 7 is reused and row 8 is new, and the
                        ' right total lands in row 9.
                        idx += 1
                        If idx > iRowIndex Then
                            iRow1 = sheet1.CreateRow(idx)
                        Else
                            iRow1 = sheet1.GetRow(idx)
                        End If
                        Me.ProgressBar1.Value += 1
                    Next

                    ' iRow1 is now the row after the last right-hand entry; if dtR2 is empty that
                    ' is row 4 itself.
                    Dim R2T As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(3)
                    R2T.CellStyle = style_L
                    R2T.SetCellValue("總計")

                    ' sum_2 is reused for the right-table total, overwriting the left total
                    ' already written to its cell.
                    sum_2 = Aggregate x As DataRow In dtR2 Into Sum(Convert.ToDecimal(x.Item("餘額")))
                    Dim R2S As NPOI.HSSF.UserModel.HSSFCell = iRow1.CreateCell(4)
                    R2S.CellStyle = styleX1
                    R2S.SetCellValue(FormatRound(sum_2, False, False))

                    sheet1.PrintSetup.PaperSize = 9

                    '橫印
                    sheet1.PrintSetup.Landscape = True

                    '打印時是否靠中對齊
                    sheet1.VerticallyCenter = False
                    sheet1.HorizontallyCenter = True

                    ' FitWidth and FitHeight apply only when FitToPage is true; with it false the
                    ' sheet prints at the fixed 100 percent scale below.
                    sheet1.PrintSetup.FitWidth = 1
                    sheet1.PrintSetup.FitHeight = 1
                    sheet1.FitToPage = False

                    sheet1.PrintSetup.Scale = 100
                    sheet1.DisplayGridlines = True
                    sheet1.IsPrintGridlines = True

                    sheet1.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                    sheet1.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                    sheet1.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                    sheet1.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)

                    ' The workbook is serialized to memory first and the bytes are then written to
                    ' disk in one call.
                    workbook.Write(mstream)
                    mstream.Flush()
                    mstream.Position = 0

                    Dim s As String = ""
                    Dim result As Byte() = mstream.ToArray()

                    ' The file name is the current time to the millisecond, so repeated exports do
                    ' not overwrite each other in the TEMP folder under Apppath.
                    s = Apppath & String.Format("\TEMP\{0}.xls", Strings.Format(Now, "yyyyMMddHHmmssfff"))
                    Dim fs As New System.IO.FileStream(s, System.IO.FileMode.Create)

                    fs.Write(result, 0, result.Length)
                    fs.Flush()
                    fs.Close()

                    Dim pubFn_Excel As String = ""

                    ' On failure pubFn_Excel carries the reason, and it is raised as the error
                    ' text so the outer Catch reports it.
                    If pub_open_prnExcel(X1, s, pubFn_Excel) = False Then

                        Err.Description = pubFn_Excel
                        Err.Raise(1)

                    End If

                Catch err2 As Exception

                    ' Re-raises so the outer Catch shows the message and the Finally restores the
                    ' buttons.
                    Err.Description = Err.Description
                    Err.Raise(1)

                End Try
            Else
                ' Neither table returned rows, so no file is produced and the user is told nothing
                ' matched.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", True)
        Finally
            Me.Button1.Visible = True
            Me.Button2.Visible = True
            Me.ProgressBar1.Visible = False
        End Try
    End Sub


    ''' <summary>
    ''' Fills dt with accounts whose 大項 is '1' and dt1 with accounts whose 大項 is '2' or '3', each as
    ''' one signed balance per account code, optionally limited to the selected warehouse. The SQL
    ''' runs in a fixed order. The two work tables are created by SELECT INTO, then the second is
    ''' extended, then its rows are folded into the first, and only then is the first read.
    ''' </summary>
    Private Sub SQLDATA(ByVal sDayL As String, ByVal sDayR As String, ByRef dt As DataTable, ByRef dt1 As DataTable)
        Dim sTk1 As String = ""
        Dim sTSQL As New System.Text.StringBuilder

        Dim sD1 As String = sDayL
        Dim sD2 As String = sDayR
        ' sD is one month before the start date, formatted by FormatDay. It is the upper bound for
        ' the TBB158 rows copied into the first work table.
        Dim sD As String = FormatDay(DateAdd(DateInterval.Month, -1, CDate(sD1)), "yyyy/MM)")

        Try
            ' Both work tables are dropped first so the SELECT INTO statements below can create
            ' them fresh even if a previous run left them behind.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prn損益表_519002"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("Up截止月資料_61902"), 0, False, "")

            ' First work table: TBB158 amounts summed per warehouse, account code, side (C01) and
            ' the account's 大項 from TBA140. The left join keeps rows whose account has no TBA140
            ' entry, with a null 大項.
            sTk1 = " Select a.A04 as 倉庫,a.A05 as 科目碼,a.C01 as 借貸,sum(a.C02) as 餘額,b.C02 as 大項"
            sTk1 &= String.Format(" into {0} from TBB158 a", Ft_Tb("prn損益表_519002"))

            sTk1 &= " left join TBA140 b on a.A05=b.A01 "
            sTk1 &= String.Format(" where a.A01<={0}", SqlInsert(sD, False))
            sTk1 &= " group by a.A04,a.A05,a.C01,b.C02"

            sTSQL.AppendLine(sTk1)
            sTSQL.AppendLine("")
            AdoConn1.objCmd.CommandText = sTk1
            AdoConn1.objCmd.ExecuteNonQuery()

            ' Second work table: net movement per warehouse and account within the date range,
            ' counting C03 as positive when C02 is 'a' and negative otherwise, restricted to 大項 1,
            ' 2 and 3.
            sTk1 = " Select c.C04 as 倉庫,a.C01 as 科目碼,"
            sTk1 &= "sum(" & Ft_IIF("a.C02='a'", "a.C03", "-a.C03") & ") as 餘額"
            sTk1 &= ",b.C02 as 大項  "
            sTk1 &= String.Format(" into {0} from ((TBB155 a ", Ft_Tb("Up截止月資料_61902"))
            sTk1 &= " inner join TBA140 b on a.C01=b.A01)"
            sTk1 &= " inner join TBB154 c on a.A01=c.A01)"
            sTk1 &= " where b.C02 in('1','2','3') "
            sTk1 &= String.Format(" and c.C01 between {0} and {1}", SqlInsert(sD1, False), SqlInsert(sD2, False))
            sTk1 &= " group by c.C04,a.C01,b.C02"

            sTSQL.AppendLine(sTk1)
            sTSQL.AppendLine("")
            AdoConn1.objCmd.CommandText = sTk1
            AdoConn1.objCmd.ExecuteNonQuery()

            ' Every account outside 大項 1-3 is collapsed into one row per warehouse under the
            ' account code puAC_Ce_本期損益 and filed as 大項 '3', so those movements appear in the
            ' right-hand block as a single line.
            sTk1 = " insert into " & Ft_Tb("Up截止月資料_61902")
            sTk1 &= " Select c.C04 as 倉庫,'" & AdoConn1.puAC_Ce_本期損益 & "' as 科目碼,"
            sTk1 &= "sum(" & Ft_IIF("a.C02='a'", "a.C03", "-a.C03") & ") as 餘額"
            sTk1 &= ",'3' as 大項 "
            sTk1 &= " from ((TBB155 a "
            sTk1 &= " inner join TBA140 b on a.C01=b.A01)"
            sTk1 &= " inner join TBB154 c on a.A01=c.A01)"
            sTk1 &= " where b.C02 not in('1','2','3')"

            sTk1 &= String.Format(" and c.C01 between {0} and {1}", SqlInsert(sD1, False), SqlInsert(sD2, False))
            sTk1 &= " group by c.C04"

            sTSQL.AppendLine(sTk1)
            sTSQL.AppendLine("")
            AdoConn1.objCmd.CommandText = sTk1
            AdoConn1.objCmd.ExecuteNonQuery()

            ' Converts the signed period figures back to side/amount form before merging. For
            ' example a net of 80 becomes side 'a' 80, and a net of -50 becomes side 'b' 50, so
            ' the appended rows match the first work table's layout.
            sTk1 = " insert into " & Ft_Tb("prn損益表_519002") & " (倉庫,科目碼,借貸,餘額,大項)"
            sTk1 &= " Select a.倉庫,a.科目碼,a.借貸,sum(餘額) as 餘額,a.大項"
            sTk1 &= " from ("
            sTk1 &= " select 倉庫,'a' as 借貸,科目碼,餘額,大項 from " & Ft_Tb("Up截止月資料_61902") & " where 餘額>=0"
            sTk1 &= " union all"
            sTk1 &= " select 倉庫,'b' as 借貸,科目碼,(-1*餘額) as 餘額,大項 from " & Ft_Tb("Up截止月資料_61902") & " where 餘額<0"
            sTk1 &= " ) a"
            sTk1 &= " group by a.倉庫,a.科目碼,a.借貸,a.大項"

            sTSQL.AppendLine(sTk1)
            sTSQL.AppendLine("")
            AdoConn1.objCmd.CommandText = sTk1
            AdoConn1.objCmd.ExecuteNonQuery()

            ' An empty selection (the all-warehouses entry added on load) groups across warehouses
            ' and reports a blank 倉庫; otherwise rows are limited to the chosen warehouse.
            If Trim(ComboWarehouse.SelectedValue) = "" Then
                sTk1 = " Select '' as 倉庫,a.科目碼"
                ' For 大項 '1', side 'a' adds and side 'b' subtracts. For example, a = 100 and b =
                ' 30 for one account gives 70.
                sTk1 &= ",sum(" & Ft_IIF("a.借貸='a'", "a.餘額", "-a.餘額") & ") as 餘額"
                sTk1 &= ",max(b.C01) as 科目名稱 from " & Ft_Tb("prn損益表_519002") & " as a "
                sTk1 &= " inner join TBA140 as b on a.科目碼=b.A01 "
                sTk1 &= " where a.大項='1' "
                sTk1 &= " group by a.科目碼 "
                sTk1 &= " order by a.科目碼 "
            Else
                sTk1 = " Select a.倉庫,a.科目碼"
                sTk1 &= ",sum(" & Ft_IIF("a.借貸='a'", "a.餘額", "-a.餘額") & ") as 餘額"
                sTk1 &= ",max(b.C01) as 科目名稱 from " & Ft_Tb("prn損益表_519002") & " as a "
                sTk1 &= " inner join TBA140 as b on a.科目碼=b.A01 "
                sTk1 &= " where a.大項='1' "
                sTk1 &= String.Format(" and a.倉庫={0}", SqlInsert(ComboWarehouse.SelectedValue, False))
                sTk1 &= " group by a.倉庫,a.科目碼 "
                sTk1 &= " order by a.科目碼 "
            End If
            AdoConn1.objCmd.CommandText = sTk1
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            ' Fill appends to the DataTable passed in, which is new and empty for each call from
            ' subPrn2.
            AdoConn1.objAdapt.Fill(dt)

            If Trim(ComboWarehouse.SelectedValue) = "" Then
                sTk1 = " Select '' as 倉庫,a.科目碼"
                ' The right-hand classes use the opposite sign, so 'b' adds and 'a' subtracts. For
                ' example, b = 200 and a = 50 gives 150.
                sTk1 &= ",sum(" & Ft_IIF("a.借貸='b'", "a.餘額", "-a.餘額") & ") as 餘額"
                sTk1 &= ",max(b.C01) as 科目名稱 from " & Ft_Tb("prn損益表_519002") & " as a "
                sTk1 &= " inner join TBA140 as b on a.科目碼=b.A01 "
                sTk1 &= " where a.大項 in('2','3') "
                sTk1 &= " group by a.科目碼 "
                sTk1 &= " order by a.科目碼 "

                AdoConn1.objCmd.CommandText = sTk1
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt1)
            Else
                sTk1 = " Select a.倉庫,a.科目碼"
                sTk1 &= ",sum(" & Ft_IIF("a.借貸='b'", "a.餘額", "-a.餘額") & ") as 餘額"
                sTk1 &= ",max(b.C01) as 科目名稱 from " & Ft_Tb("prn損益表_519002") & " as a "
                sTk1 &= " inner join TBA140 as b on a.科目碼=b.A01 "
                sTk1 &= " where a.大項 in('2','3') "
                sTk1 &= String.Format(" and a.倉庫={0}", SqlInsert(ComboWarehouse.SelectedValue, False))
                sTk1 &= " group by a.倉庫,a.科目碼 "
                sTk1 &= " order by a.科目碼 "

                AdoConn1.objCmd.CommandText = sTk1
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt1)
            End If
            ' The work tables are removed once both results are in memory; the DataTables no
            ' longer depend on them.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prn損益表_519002"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("Up截止月資料_61902"), 0, False, "")

        Catch EX As Exception
            ' Errors are shown here and swallowed, so the caller continues with whatever rows were
            ' filled before the failure.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End Try

    End Sub

End Class
