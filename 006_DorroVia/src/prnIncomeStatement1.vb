' Builds an income statement as an Excel sheet from a date range and an optional warehouse. Load
' fills the warehouse combo and default dates, and subPrn2 reads both. subPrn2 queries one signed
' balance per account, then uses NPOI to write the accounts into a single sheet in category
' blocks, each with a subtotal and with percentages taken against the total of category code 4. A
' closing line sums all balances, and the workbook is saved as a timestamped .xls under
' Apppath\TEMP and passed to pub_open_prnExcel. The buttons are hidden while the report is built
' and restored in a Finally block.
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports System.IO

Public Class prnIncomeStatement1

    ''' <summary>
    ''' Load has to run before subPrn2, which reads ComboWarehouse.SelectedValue and both date
    ''' boxes.
    ''' </summary>
    Private Sub prnIncomeStatement1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        ' When titletype is True, the form name in square brackets is prepended to the caption so
        ' the screen can be identified.
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)

        ' These one-element arrays add a leading combo entry with an empty value and pub_全據點 as
        ' its text. subPrn2 treats an empty SelectedValue as "no warehouse filter".
        Dim co_wahouse(0) As String, co_wanm(0) As String
        co_wahouse(0) = "" : co_wanm(0) = pub_全據點

        ComboLists(ComboWarehouse, CStr(fun_ComboWarehouseTSQL("Z")), "", co_wahouse, co_wanm, LabWarehouse, Nothing, Nothing, Nothing)

        ' Keeps the first seven characters of Cdays() and appends "/01". For a yyyy/MM/dd value
        ' this gives the first day of that month, so the default range runs from the start of the
        ' month to today.
        TxtDay1.Text = Strings.Left(Cdays(), 7) & "/01"
        TxtDay2.Text = Cdays()

        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor

        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub prnIncomeStatement1_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TxtDay1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TxtDay1.Click
        TxtDay1.Text = SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TxtDay2.Click
        TxtDay2.Text = SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Try
            subPrn2()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the query, lays out the sheet row by row with er as the current row index, saves the
    ''' file and opens it. Any failure, including an empty result, ends up in the outer Catch, which
    ''' shows the message.
    ''' </summary>
    Private Sub subPrn2()
        Dim dt As New DataTable
        Dim sbA As New System.Text.StringBuilder
        Dim Ntotal(8) As Double, klTmp As String
        Try
            ' The buttons are hidden so the report cannot be started twice or the form closed
            ' mid-build. The Finally block brings them back on every path.
            Button1.Visible = False : Button2.Visible = False
            ProgressBar1.Visible = True : ProgressBar1.Value = 0

            klTmp = SqlInsert("A", False)

            Application.DoEvents()

            Dim blnTitAD As Boolean
            blnTitAD = TIT_AD(ComboWarehouse, "")

            Dim tit01 As String = fw("《 損益表 》")
            Dim StoreName As String = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            sbA.Clear()
            sbA.AppendLine("Select a.C01 as 科目碼,d.C01 as 科目名稱,")
            ' Ft_IIF builds the conditional that takes a.C03 when a.C02='b' and -a.C03 otherwise,
            ' so each account's 餘額 is a net signed sum.
            sbA.AppendLine("sum(" & Ft_IIF("a.C02='b'", "a.C03", "-a.C03") & ") as 餘額,")
            sbA.AppendLine("e.C01 as 大類名稱,d.C02 as 大類代號")
            sbA.AppendLine("from ((((TBB155 a")
            sbA.AppendLine("inner join TBA140 b on a.C01=b.A01)")
            sbA.AppendLine("inner join TBB154 c on a.A01=c.A01)")
            sbA.AppendLine("left join TBA140 d on a.C01=d.A01)")
            sbA.AppendLine("left join TBA139 as e on d.C02=e.A01)")
            ' Account types 1, 2 and 3 in TBA140.C02 are left out of the statement.
            sbA.AppendLine("where b.C02 not in('1','2','3')")
            ' The dates go through SqlInsert before being spliced into the SQL. The range is
            ' inclusive at both ends because of BETWEEN.
            sbA.AppendLine(String.Format("and c.C01 between  {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False)))
            ' The empty-valued first combo entry skips this filter, so all warehouses are
            ' included.
            If ComboWarehouse.SelectedValue <> "" Then
                sbA.AppendLine(String.Format("and c.C04={0}", SqlInsert(ComboWarehouse.SelectedValue, False)))
            End If
            sbA.AppendLine("group by a.C01,d.C01,e.C01,d.C02")
            ' The loop below starts a new category block whenever 大類代號 changes, so it depends on
            ' this ordering keeping a category's accounts adjacent. A category whose rows are not
            ' adjacent gets another header block each time it reappears.
            sbA.AppendLine("order by a.C01")

            AdoConn1.objCmd.CommandText = sbA.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)
            ' An empty result skips the workbook entirely and raises "無符合資料 !!" instead.
            If dt.Rows.Count > 0 Then
                Try
                    Dim ecl As Integer, er As Integer, ep As Integer, fn As String

                    Dim pg As Integer = 1
                    ' er is the zero-based row being written and ep is the last column index (3).
                    ' The sheet uses four columns: category label, account, amount and ratio.
                    er = 0 : ep = 3

                    Dim hssfworkbook As New HSSFWorkbook()   '提供建立,載入及修改 Excel 活頁簿中的各種物件,初始化 workbook 
                    Dim ms As New System.IO.MemoryStream()   '建立產生串流的做為輸出的基礎
                    Dim hssfsheet As HSSFSheet = CType(hssfworkbook.CreateSheet(), HSSFSheet)
                    Dim herfs As HSSFDataFormat = CType(hssfworkbook.CreateDataFormat(), HSSFDataFormat)
                    hssfworkbook.CreateDataFormat()

                    Dim fs_CenterFont As IFont = hssfworkbook.CreateFont()
                    fun_excel_font(fs_CenterFont, 14, True, 0)
                    Dim fs_CenterFontB As IFont = hssfworkbook.CreateFont()
                    fun_excel_font(fs_CenterFontB, 11, True, 0)
                    Dim fs_CenterFontB2 As IFont = hssfworkbook.CreateFont()
                    fun_excel_font(fs_CenterFontB2, 10, True, 0)
                    Dim fs_LeftFont As IFont = hssfworkbook.CreateFont()
                    fun_excel_font(fs_LeftFont, 10, False, 0)

                    Dim cs_tit As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    cs_tit.VerticalAlignment = VerticalAlignment.CENTER
                    cs_tit.Alignment = HorizontalAlignment.CENTER
                    cs_tit.SetFont(fs_CenterFont)

                    Dim cs_CenterB As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    cs_CenterB.VerticalAlignment = VerticalAlignment.CENTER
                    cs_CenterB.Alignment = HorizontalAlignment.LEFT
                    cs_CenterB.SetFont(fs_CenterFontB)

                    Dim cs_CenterB1 As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    cs_CenterB1.VerticalAlignment = VerticalAlignment.CENTER
                    cs_CenterB1.Alignment = HorizontalAlignment.RIGHT
                    cs_CenterB1.SetFont(fs_CenterFontB)

                    Dim cs_CenterB2 As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    cs_CenterB2.VerticalAlignment = VerticalAlignment.CENTER
                    cs_CenterB2.Alignment = HorizontalAlignment.CENTER
                    cs_CenterB2.SetFont(fs_CenterFontB)

                    Dim cs_CenterB3 As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    cs_CenterB3.VerticalAlignment = VerticalAlignment.CENTER
                    cs_CenterB3.Alignment = HorizontalAlignment.LEFT
                    cs_CenterB3.SetFont(fs_CenterFontB2)

                    Dim cs_CenterB4 As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    cs_CenterB4.VerticalAlignment = VerticalAlignment.CENTER
                    cs_CenterB4.Alignment = HorizontalAlignment.CENTER
                    cs_CenterB4.SetFont(fs_CenterFontB2)

                    Dim cs_EeftTR1 As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    cs_EeftTR1.VerticalAlignment = VerticalAlignment.CENTER
                    cs_EeftTR1.Alignment = HorizontalAlignment.LEFT
                    cs_EeftTR1.SetFont(fs_LeftFont)

                    Dim cs_CeLeft As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    cs_CeLeft.VerticalAlignment = VerticalAlignment.CENTER
                    cs_CeLeft.Alignment = HorizontalAlignment.CENTER
                    cs_CeLeft.SetFont(fs_LeftFont)

                    ' cs_LeftT1 and cs_LeftT2 carry a 0.00% data format. The ratio cells below,
                    ' however, are written as text with "%" appended.
                    Dim cs_LeftT1 As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    cs_LeftT1.VerticalAlignment = VerticalAlignment.CENTER
                    cs_LeftT1.Alignment = HorizontalAlignment.CENTER
                    cs_LeftT1.DataFormat = herfs.GetFormat("0.00%")
                    cs_LeftT1.SetFont(fs_LeftFont)

                    Dim cs_LeftB3 As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    cs_LeftB3.VerticalAlignment = VerticalAlignment.CENTER
                    cs_LeftB3.Alignment = HorizontalAlignment.LEFT
                    cs_LeftB3.SetFont(fs_CenterFontB2)

                    Dim cs_LeftT2 As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    cs_LeftT2.VerticalAlignment = VerticalAlignment.CENTER
                    cs_LeftT2.Alignment = HorizontalAlignment.LEFT
                    cs_LeftT2.DataFormat = herfs.GetFormat("0.00%")
                    cs_LeftT2.SetFont(fs_CenterFontB2)

                    Dim k4sstr As String = ""
                    Dim k4sName As String = "", k4nTot As New Decimal
                    Dim k4sTot As New Decimal

                    ' Grand total of category code 4. It is the denominator for every percentage
                    ' on the sheet. For example, if it is 200000, an account with a balance of
                    ' 50000 shows 25 formatted by FormatRound plus "%".
                    k4nTot = Aggregate x In dt Where x("大類代號").ToString.Trim = "4" Into Sum(Convert.ToDecimal(x("餘額")))
                    Dim row As HSSFRow = hssfsheet.CreateRow(er)

                    ProgressBar1.Maximum = dt.Rows.Count
                    ProgressBar1.Minimum = 0
                    ProgressBar1.Value = 0

                    ' Rows 0 to 2 form the page header: the title, the store line, and the date
                    ' range with the print date. Each is passed to setCellDataType across columns
                    ' 0 to ep, or a sub-range of them.
                    row = CType(hssfsheet.CreateRow(er), HSSFRow)
                    Dim ocCell As HSSFCell = CType(row.CreateCell(0), HSSFCell)
                    ocCell.CellStyle = cs_tit
                    ocCell.SetCellValue(tit01)
                    setCellDataType(hssfsheet, er, 0, er, ep)

                    er = er + 1
                    row = CType(hssfsheet.CreateRow(er), HSSFRow)
                    ocCell = CType(row.CreateCell(0), HSSFCell)
                    ocCell.CellStyle = cs_CenterB
                    ocCell.SetCellValue(fw("據點:") & fw(PuStoreName))
                    setCellDataType(hssfsheet, er, 0, er, ep)

                    er = er + 1
                    row = CType(hssfsheet.CreateRow(er), HSSFRow)
                    fn = fw("日期:") & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim
                    ocCell = CType(row.CreateCell(0), HSSFCell)
                    ocCell.CellStyle = cs_CenterB
                    ocCell.SetCellValue(fn)
                    setCellDataType(hssfsheet, er, 0, er, 1)  '合併儲存格

                    fn = fw("列印日期:") & Cdays()
                    ' The print date shares row 2 with the date range, starting at column 2,
                    ' because the range only spans columns 0 to 1.
                    ocCell = CType(row.CreateCell(2), HSSFCell)
                    ocCell.CellStyle = cs_CenterB1
                    ocCell.SetCellValue(fn)
                    setCellDataType(hssfsheet, er, 2, er, ep)


                    ' After every account row a fresh empty row is created, so when a category
                    ' ends, row already points at an unused row. The category footer is written
                    ' there.
                    For Each ds In dt.Rows
                        ' Rows whose category code is empty match the initial empty k4sstr. If
                        ' they come first, they are written with no header block.
                        If ds("大類代號").ToString.Trim <> k4sstr Then
                            ' k4sstr is non-empty only after a block has been opened, so the first
                            ' category gets a header but no preceding footer.
                            If k4sstr <> "" Then
                                ocCell = CType(row.CreateCell(0), HSSFCell)
                                ocCell.CellStyle = cs_CenterB
                                ocCell.SetCellValue(k4sName)
                                setCellDataType(hssfsheet, er, 0, er, 1)

                                ' The subtotal is summed again over every row of the finished
                                ' category in dt, not accumulated in the loop.
                                k4sTot = Aggregate x In dt Where x("大類代號").ToString.Trim = k4sstr Into Sum(Convert.ToDecimal(x("餘額")))

                                ocCell = CType(row.CreateCell(2), HSSFCell)
                                ocCell.CellStyle = cs_CenterB2
                                ocCell.SetCellValue(FormatRound(k4sTot, False, False))
                                setCellDataType(hssfsheet, er, 0, er, 1)

                                ocCell = CType(row.CreateCell(3), HSSFCell)
                                ocCell.CellStyle = cs_CenterB2
                                ' Decimal division by zero would throw, so a zero category-4 total
                                ' prints "0%" instead of a ratio.
                                If k4nTot = 0 Then
                                    ocCell.SetCellValue("0%")
                                Else
                                    ocCell.SetCellValue(FormatRound((k4sTot / k4nTot * 100), False, False) & "%")
                                End If
                                setCellDataType(hssfsheet, er, 0, er, 1)

                                ' A blank styled row separates a category's footer from the next
                                ' block.
                                er = er + 1
                                row = CType(hssfsheet.CreateRow(er), HSSFRow)
                                For ic = 0 To ep
                                    ocCell = CType(row.CreateCell(ic), HSSFCell)
                                    ocCell.CellStyle = cs_CenterB
                                Next
                                setCellDataType(hssfsheet, er, 0, er, 3)
                            End If

                            ' Each block is a header row "[code]name", a column-heading row, and
                            ' then one row per account.
                            er = er + 1
                            row = CType(hssfsheet.CreateRow(er), HSSFRow)
                            fn = "[" & ds("大類代號").ToString.Trim & "]" & ds("大類名稱").ToString.Trim & ""
                            ocCell = CType(row.CreateCell(0), HSSFCell)
                            ocCell.CellStyle = cs_CenterB
                            ocCell.SetCellValue(fn)
                            setCellDataType(hssfsheet, er, 0, er, ep)

                            er = er + 1
                            row = CType(hssfsheet.CreateRow(er), HSSFRow)
                            ocCell = CType(row.CreateCell(1), HSSFCell)
                            ocCell.CellStyle = cs_CenterB3
                            ocCell.SetCellValue(fw("科目名稱"))
                            ocCell = CType(row.CreateCell(2), HSSFCell)
                            ocCell.CellStyle = cs_CenterB4
                            ocCell.SetCellValue(fw("小計"))
                            ocCell = CType(row.CreateCell(3), HSSFCell)
                            ocCell.CellStyle = cs_CenterB4
                            ocCell.SetCellValue(fw("比例"))

                            er = er + 1
                            row = CType(hssfsheet.CreateRow(er), HSSFRow)
                            pg = pg + 1 : ecl = 5
                            ' These record the category now open, so the next change of code, or
                            ' the code after the loop, can write its "總計" footer.
                            k4sstr = ds("大類代號").ToString.Trim
                            k4sName = "[" & ds("大類代號").ToString.Trim & "]" & ds("大類名稱").ToString.Trim & " 總計"
                        End If

                        ' Column 1 holds the account code and name, column 2 the balance, and
                        ' column 3 the balance as a percentage of the category-4 total.
                        ocCell = CType(row.CreateCell(1), HSSFCell)
                        ocCell.CellStyle = cs_EeftTR1
                        ocCell.SetCellValue(Trim(ds("科目碼")) & " " & Trim(ds("科目名稱")))

                        ocCell = CType(row.CreateCell(2), HSSFCell)
                        ocCell.CellStyle = cs_CeLeft
                        ocCell.SetCellValue(FormatRound(ds("餘額").ToString, False, False))

                        If k4nTot = 0 Then
                            ocCell = CType(row.CreateCell(3), HSSFCell)
                            ocCell.CellStyle = cs_CeLeft
                            ocCell.SetCellValue("0%")
                        Else
                            ocCell = CType(row.CreateCell(3), HSSFCell)
                            ocCell.CellStyle = cs_CeLeft
                            ocCell.SetCellValue(FormatRound((Convert.ToDecimal(ds("餘額")) / k4nTot * 100), False, False) & "%")
                        End If

                        ecl = ecl + 1
                        er = er + 1
                        row = CType(hssfsheet.CreateRow(er), HSSFRow)

                        ' The bar's Maximum was set to dt.Rows.Count, so one step per account
                        ' fills it exactly.
                        ProgressBar1.Value += 1
                    Next

                    ' The loop only writes a footer when the code changes, so the last category's
                    ' footer is written here after the loop ends.
                    ocCell = CType(row.CreateCell(0), HSSFCell)
                    ocCell.CellStyle = cs_CenterB
                    ocCell.SetCellValue(k4sName)
                    setCellDataType(hssfsheet, er, 0, er, 1)
                    k4sTot = Aggregate x In dt Where x("大類代號").ToString.Trim = k4sstr Into Sum(Convert.ToDecimal(x("餘額")))

                    ocCell = CType(row.CreateCell(2), HSSFCell)
                    ocCell.CellStyle = cs_CenterB2
                    ocCell.SetCellValue(FormatRound(k4sTot, False, False))
                    setCellDataType(hssfsheet, er, 0, er, 1)

                    ocCell = CType(row.CreateCell(3), HSSFCell)
                    ocCell.CellStyle = cs_CenterB2
                    If k4nTot = 0 Then
                        ocCell.SetCellValue("0%")
                    Else
                        ocCell.SetCellValue(FormatRound((k4sTot / k4nTot * 100), False, False) & "%")
                    End If
                    setCellDataType(hssfsheet, er, 0, er, 1)

                    er = er + 1
                    row = CType(hssfsheet.CreateRow(er), HSSFRow)
                    For ic = 0 To ep
                        ocCell = CType(row.CreateCell(ic), HSSFCell)
                        ocCell.CellStyle = cs_CenterB
                    Next
                    setCellDataType(hssfsheet, er, 0, er, 3)

                    '本期損益
                    k4sTot = Aggregate x In dt Where x("大類代號").ToString.Trim <> "4" Into Sum(Convert.ToDecimal(x("餘額")))

                    ' 本期損益 is k4nTot plus the sum of every other category, which is the sum of all
                    ' balances. For example, 300000 in category 4 and -180000 elsewhere gives
                    ' 120000.
                    er = er + 1
                    row = CType(hssfsheet.CreateRow(er), HSSFRow)
                    ocCell = CType(row.CreateCell(0), HSSFCell)
                    ocCell.CellStyle = cs_CenterB
                    ocCell.SetCellValue("【本期損益】")
                    setCellDataType(hssfsheet, er, 0, er, 1)

                    ocCell = CType(row.CreateCell(2), HSSFCell)
                    ocCell.CellStyle = cs_CenterB2
                    ocCell.SetCellValue(FormatRound(k4nTot + k4sTot, False, False))

                    ' A4 portrait, centered horizontally, with 0.3 margins and gridlines both
                    ' shown and printed.
                    With hssfsheet
                        .PrintSetup.PaperSize = PaperSize.A4
                        .PrintSetup.Landscape = False
                        .VerticallyCenter = False
                        .HorizontallyCenter = True
                        .PrintSetup.FitWidth = CType(1, Short)
                        .PrintSetup.FitHeight = CType(1, Short)
                        .FitToPage = False
                        .PrintSetup.Scale = CType(100, Short)
                        .DisplayGridlines = True
                        .IsPrintGridlines = True
                        .SetMargin(MarginType.TopMargin, 0.3)
                        .SetMargin(MarginType.LeftMargin, 0.3)
                        .SetMargin(MarginType.RightMargin, 0.3)
                        .SetMargin(MarginType.BottomMargin, 0.3)
                        ' NPOI column widths are in 1/256 of a character, so 256 * 22 gives column
                        ' 0 a width of about 22 characters.
                        .SetColumnWidth(0, 256 * 22)
                        .SetColumnWidth(1, 256 * 36)
                        .SetColumnWidth(2, 256 * 13)
                        .SetColumnWidth(3, 256 * 10)
                    End With

                    ' The workbook is serialized to memory first, and the bytes are then written
                    ' to disk in one call.
                    hssfworkbook.Write(ms)

                    ms.Flush()
                    ms.Position = 0
                    Dim jobfilename As String = ""

                    Dim data() As Byte = ms.ToArray()
                    ' The millisecond timestamp gives each run its own file name under
                    ' Apppath\TEMP.
                    jobfilename = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    Dim fs As New FileStream(jobfilename, FileMode.Create)

                    fs.Write(data, 0, data.Length) '輸出二進制資料至檔案
                    fs.Flush() '清除緩衝區中任何資料
                    fs.Close()

                    Dim okks As String = ""
                    ' pub_open_prnExcel reports failure by returning False and placing its message
                    ' in okks. That message is raised so the outer Catch displays it.
                    If Not pub_open_prnExcel(X1, jobfilename, okks) Then
                        Err.Description = okks
                        Err.Raise(1)
                    End If
                Catch ex As Exception
                    ' Anything that fails while building or saving the workbook is raised again so
                    ' that the single outer handler reports it and the Finally block still runs.
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' This runs on success, on no data and on error alike, so the form always returns to
            ' an idle, usable state.
            Button1.Visible = True : Button2.Visible = True
            ProgressBar1.Visible = False
            dt.Dispose()
        End Try
    End Sub

End Class
