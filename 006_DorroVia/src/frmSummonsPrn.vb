' Exports accounting vouchers to an .xls workbook, either one voucher chosen by number or every
' voucher dated within a range. gHelp loads the number into the form and opens it modally. The
' Load handler builds the mode combo and, when no number was given, locks the form into date-range
' mode. Button1 joins header and detail rows with maker and account names, groups them by A01, and
' writes each voucher to one sheet as its own page: a title block, two rows per detail line, a
' debit/credit total and a signature line. The workbook is saved as a timestamped file under TEMP
' and passed to Fun_Excel.pub_open_prnExcel.
Imports System.IO
Imports System.Text

Public Class frmSummonsPrn
    ''' <summary>
    ''' The number is placed in TxtNo before ShowDialog so that the Load handler can see it and
    ''' choose number mode; a blank number leads to date-range mode. The catch swallows any
    ''' exception, so the function returns True in every case.
    ''' </summary>
    Public Function gHelp(ByVal frmPrnNo As String, Optional ByVal C02 As String = "", Optional ByVal bolSendMail As Boolean = False) As Boolean
        Try
            Me.TxtNo.Text = frmPrnNo
            Me.ShowDialog()
        Catch ex As Exception

        End Try
        Return True
    End Function
    Private Sub prnSaleDetial_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here; the
        ' Close button and the window's close box both reach this point.
        Me.Dispose() 'MOD BY 動態記憶體

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub prnSaleDetial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = AppFromIcon()
        ' When titletype is set, the form's Name is added in brackets in front of the caption.
        Me.Text = IIf(titletype, "[" & Name & "]", "") & Me.Text
        Call SetFontSize(Me)
        ' Both arrays have indexes 0 to 1, giving two entries: code "1" selects by voucher number
        ' and code "2" by date range. The other handlers compare SelectedValue against these
        ' string codes.
        Dim bcode1(1) As String, bname1(1) As String
        bcode1(0) = "1" : bname1(0) = "依單號"
        bcode1(1) = "2" : bname1(1) = "依日期區間"
        Call ComboListsNotDB(ComboprnType, bcode1, bname1)
        ' The form starts in number view; the blank-number branch below switches it to the date
        ' view.
        Call showLable(True)
        ' The range runs from day 01 of the month of the date returned by Cdays to that date
        ' itself, so day 17 of a month gives day 01 through day 17.
        txtD1.Text = FormatDay(CDate(Cdays()), "yyyy/MM/01") : txtD2.Text = Cdays()
        TxtNo.BackColor = LockColor : TxtNo.ReadOnly = False : txtD1.BackColor = SelectColor : txtD2.BackColor = SelectColor
        ComboprnType.BackColor = UnLockColor
        ' With no number to look up, the form is forced to date range and the combo is disabled,
        ' so the user cannot switch to an empty number mode.
        If TxtNo.Text.Trim = "" Then
            ComboprnType.SelectedValue = "2" : ComboprnType.Enabled = False : Call showLable(False)
        Else
            ComboprnType.Enabled = True
        End If
        Call ms_ttf(Me, "微軟正黑體")
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only for user changes and not for the SelectedValue
    ''' assignment in Load, which is why Load calls showLable itself.
    ''' </summary>
    Private Sub ComboprnType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboprnType.SelectionChangeCommitted
        If ComboprnType.SelectedValue = "1" Then
            Call showLable(True)
        Else
            Call showLable(False)
        End If
    End Sub
    ''' <summary>
    ''' The number controls and the date controls are always shown in opposite states, so exactly
    ''' one group is visible.
    ''' </summary>
    Private Sub showLable(ByVal bolSNO As Boolean)
        lblno.Visible = bolSNO : TxtNo.Visible = bolSNO
        lblday.Visible = Not bolSNO : lblD.Visible = Not bolSNO : txtD1.Visible = Not bolSNO : txtD2.Visible = Not bolSNO
    End Sub

    ''' <summary>
    ''' Double-clicking opens the shared date picker with the current text; whatever it returns
    ''' replaces the field.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtD1.DoubleClick
        txtD1.Text = ShowHelp.SelectDate(txtD1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtD2.DoubleClick
        txtD2.Text = ShowHelp.SelectDate(txtD2.Text, "", False, False, False)
    End Sub


    ''' <summary>
    ''' The export runs only when the query returns rows. An empty result, an export failure, or a
    ''' failure to open the file is raised through Err and reported by ShowMsg in the outer catch.
    ''' Finally restores the buttons in every case.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dTb As New DataTable, strSql As New StringBuilder
        ' dSum is re-dimensioned to 0..5 before use; only indexes 3 and 4 hold the debit and
        ' credit totals.
        Dim dSum(8) As Double
        Dim r_title As Integer
        Try
            Application.DoEvents()
            Dim gTitle As String = fw("《 傳票 》")
            Dim prn_公司 As String = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
            strSql.Clear()
            ' The Chinese column aliases are the keys used later in DataRow lookups, so renaming
            ' an alias breaks the row reads below.
            strSql.AppendLine("select a.A01,a.C01 as 傳票日期,a.C05 as 傳票碼")
            strSql.AppendLine(",b.C02 as 借貸,b.C03 as 金額,b.C04 as 摘要")
            strSql.AppendLine(",a.C21 as 製單人,c.C01 as 製單人名稱")
            strSql.AppendLine(",b.C01 as 科目,d.C01 as 科目名稱")
            ' The inner join leaves out headers that have no detail rows. The two left joins keep
            ' detail rows whose maker or account has no match, and in that case the name columns
            ' come back as DBNull.
            strSql.AppendLine("from (((TBB154 a inner join TBB155 b on a.A01=b.A01)")
            strSql.AppendLine("left join TBA002 c on a.C21=c.A01)")
            strSql.AppendLine("left join TBA140 d on b.C01=d.A01)")
            ' A WHERE clause is added only when the current mode has its inputs filled. A blank
            ' number, or either date left blank, produces no filter, so every voucher is returned.
            If ComboprnType.SelectedValue = "1" Then
                If TxtNo.Text.Trim <> "" Then
                    strSql.AppendLine(String.Format("where a.A01={0}", SqlInsert(TxtNo.Text, False)))
                End If
            Else
                If txtD1.Text.Trim <> "" And txtD2.Text.Trim <> "" Then
                    strSql.AppendLine(String.Format("where a.C01 between {0} and {1}", SqlInsert(txtD1.Text, False), SqlInsert(txtD2.Text, False)))
                End If
            End If
            ' Sorting by A01 first keeps each voucher's rows together, which the grouping loop
            ' relies on to see each A01 only once. Within a voucher, rows are ordered by the
            ' debit/credit code and then by b.A02.
            strSql.AppendLine("order by a.A01,b.C02,b.A02")
            AdoConn1.objCmd.CommandText = strSql.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dTb)
            If dTb.Rows.Count > 0 Then
                Try
                    Dim bjs As String
                    '=======================================================excel
                    Dim i_startLine As Short = 1, i_now_row As Integer = 1
                    Dim i_columns As Integer = 0, c_col_count As Integer = 5
                    ReDim dSum(0 To c_col_count)
                    Dim bolPrnTitle As Boolean = True
                    Dim workbook As New NPOI.HSSF.UserModel.HSSFWorkbook
                    Dim ms As New MemoryStream
                    Dim sheet As NPOI.HSSF.UserModel.HSSFSheet = workbook.CreateSheet '建立Workbook內的Sheet

                    Dim dataFormat As NPOI.HSSF.UserModel.HSSFDataFormat = workbook.CreateDataFormat()
                    workbook.CreateDataFormat()

                    ' Despite their names, font10B and font10 are both 12-point; only the title
                    ' font is 14-point bold.
                    Dim font As NPOI.SS.UserModel.IFont = workbook.CreateFont()
                    Dim font12B As NPOI.SS.UserModel.IFont
                    Dim font10 As NPOI.SS.UserModel.IFont
                    '0:無底線 1:單底線 2:雙底線(整頁灰底) 33:特殊會計標底線
                    Fun_Excel.fun_excel_font(font, 14, True, 0)
                    font12B = workbook.CreateFont()
                    Fun_Excel.fun_excel_font(font12B, 12, True, 0)
                    Dim font10B As NPOI.SS.UserModel.IFont = workbook.CreateFont()
                    Fun_Excel.fun_excel_font(font10B, 12, True, 0)
                    font10 = workbook.CreateFont()
                    Fun_Excel.fun_excel_font(font10, 12, False, 0)
                    Dim cellStyle14B As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle14B.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle14B.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    cellStyle14B.SetFont(font)
                    Dim cellStyle12L As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle12L.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle12L.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    cellStyle12L.SetFont(font12B)
                    Dim cellStyle12LL As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle12LL.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle12LL.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    cellStyle12LL.SetFont(font12B)

                    Dim cellStyle12R As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle12R.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle12R.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    cellStyle12R.SetFont(font12B)

                    Dim cellStyle12BL As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle12BL.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle12BL.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    cellStyle12BL.SetFont(font10B)
                    Dim cellStyle12BC As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle12BC.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle12BC.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    cellStyle12BC.SetFont(font10B)

                    Dim cellStyle10L As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle10L.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle10L.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    cellStyle10L.SetFont(font10)
                    Dim cellStyle10C As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle10C.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle10C.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    cellStyle10C.SetFont(font10)
                    Dim cellStyle10C1 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle10C1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle10C1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    cellStyle10C1.SetFont(font10)
                    ' Detail styles come in two border weights. HAIR top borders separate the
                    ' inner rows, and THIN top borders (10LT/10RT) mark the first detail row and
                    ' the total row.
                    cellStyle10C1.BorderTop = NPOI.SS.UserModel.BorderStyle.HAIR
                    Dim cellStyle10R As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle10R.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle10R.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    cellStyle10R.SetFont(font10)
                    cellStyle10R.BorderTop = NPOI.SS.UserModel.BorderStyle.HAIR
                    Dim cellStyle10LT As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle10LT.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle10LT.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    cellStyle10LT.SetFont(font10)
                    cellStyle10LT.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN '細
                    Dim cellStyle10RT As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle10RT.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle10RT.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    cellStyle10RT.SetFont(font10)
                    cellStyle10RT.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN '細線
                    Dim cellStyle12C As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    cellStyle12C.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    cellStyle12C.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    cellStyle12C.SetFont(font10B)
                    ' Every title block recreates its rows, so this initial row 0 is replaced when
                    ' the first voucher starts.
                    Dim row As NPOI.HSSF.UserModel.HSSFRow = sheet.CreateRow(i_columns)
                    Dim cell As NPOI.HSSF.UserModel.HSSFCell
                    '=======================================================excel
                    Dim prn_製表人 As String, prn_傳票日期 As String, prn_傳票碼 As String
                    bjs = ""
                    ' The loop enumerates this copy because dTb is reassigned to each voucher's
                    ' subset inside the loop.
                    Dim dtPrn As New DataTable : dtPrn = dTb.Copy
                    ' The buttons are hidden while DoEvents runs, so the export cannot be
                    ' restarted or the form closed partway through; Finally shows them again.
                    Button1.Visible = False : Button2.Visible = False : ProgressBar1.Visible = True
                    ' The bar moves one step per source row. With n rows its maximum is n+1, so it
                    ' finishes one step short of full.
                    ProgressBar1.Maximum = dtPrn.Rows.Count + 1 : ProgressBar1.Value = 0 : Application.DoEvents()

                    For Each row1 In dtPrn.Rows
                        ' Only the first row of each A01 group triggers output. The remaining rows
                        ' of that voucher were already printed from the subset, so they only
                        ' advance the progress bar.
                        If bjs <> row1("A01").ToString.Trim Then
                            bjs = row1("A01").ToString.Trim
                            ' CopyToDataTable throws on an empty sequence, but bjs was just taken
                            ' from a row of dtPrn, so at least one row always matches.
                            dTb = dtPrn.AsEnumerable.Where(Function(x) x("A01").ToString.Trim = bjs).CopyToDataTable
                            For i As Integer = 0 To dTb.Rows.Count - 1
                                ' The header values come from row 0 of the subset, which is the
                                ' same for every row of one voucher, so rereading them on each
                                ' pass does not change them.
                                prn_傳票日期 = Trim(dTb.Rows(0)("傳票日期")) : prn_傳票碼 = Trim(dTb.Rows(0)("傳票碼"))
                                prn_製表人 = trim(dTb.Rows(0)("製單人")) : dim prn_製表人2 as string=trim(dTb.Rows(0)("製單人名稱"))
                                ' The title block is written only once per voucher, before its
                                ' first detail line, because the flag is cleared at the end of the
                                ' block and set again after the signature.
                                If bolPrnTitle = True Then
                                    row = sheet.CreateRow(i_columns)
                                    ' Cells 0 to 4 are created with a style first, so the whole
                                    ' row width is styled even where no value is written.
                                    For intCol As Integer = 0 To c_col_count - i_startLine
                                        cell = row.CreateCell(intCol)
                                        cell.CellStyle = cellStyle12L
                                    Next
                                    cell = row.CreateCell(0)
                                    cell.CellStyle = cellStyle14B
                                    cell.SetCellValue(gTitle)
                                    setCellDataType(sheet, i_columns, 1 - i_startLine, i_columns, c_col_count - i_startLine)
                                    i_columns = i_columns + 1
                                    row = sheet.CreateRow(i_columns)
                                    For intCol As Integer = 0 To c_col_count - i_startLine
                                        cell = row.CreateCell(intCol)
                                        cell.CellStyle = cellStyle12L
                                    Next
                                    setCellDataType(sheet, i_columns, 1 - i_startLine, i_columns, c_col_count - i_startLine)
                                    i_columns = i_columns + 1

                                    row = sheet.CreateRow(i_columns)
                                    For intCol As Integer = 0 To c_col_count - i_startLine
                                        cell = row.CreateCell(intCol)
                                        cell.CellStyle = cellStyle10L
                                    Next
                                    ' The company text goes in column 0 with range 0..2 passed to
                                    ' setCellDataType, and the voucher date goes in column 3 with
                                    ' range 3..4.
                                    cell = row.CreateCell(1 - i_startLine)
                                    cell.CellStyle = cellStyle10L
                                    cell.SetCellValue(FW("公司：") & fw(PuStoreName))
                                    setCellDataType(sheet, i_columns, 1 - i_startLine, i_columns, 3 - i_startLine)
                                    cell = row.CreateCell(4 - i_startLine)
                                    cell.CellStyle = cellStyle10L
                                    cell.SetCellValue(FW("傳票日期：") & prn_傳票日期)
                                    setCellDataType(sheet, i_columns, 4 - i_startLine, i_columns, c_col_count - i_startLine)
                                    i_columns = i_columns + 1

                                    row = sheet.CreateRow(i_columns)
                                    For intCol As Integer = 0 To c_col_count - i_startLine
                                        cell = row.CreateCell(intCol)
                                        cell.CellStyle = cellStyle10L
                                    Next
                                    cell = row.CreateCell(1 - i_startLine)
                                    cell.CellStyle = cellStyle10L
                                    cell.SetCellValue(FW("傳票碼：") & prn_傳票碼)
                                    setCellDataType(sheet, i_columns, 1 - i_startLine, i_columns, 3 - i_startLine)
                                    cell = row.CreateCell(4 - i_startLine)
                                    cell.CellStyle = cellStyle10L
                                    ' When the maker's name is blank, the maker code is printed
                                    ' instead.
                                    If Trim(prn_製表人2) = "" Then
                                        cell.SetCellValue(FW("製表人：") & prn_製表人)
                                    Else
                                        cell.SetCellValue(FW("製表人：") & prn_製表人2)
                                    End If

                                    setCellDataType(sheet, i_columns, 4 - i_startLine, i_columns, c_col_count - i_startLine)
                                    i_columns = i_columns + 1

                                    row = sheet.CreateRow(i_columns)
                                    For intCol As Integer = 0 To c_col_count - i_startLine
                                        cell = row.CreateCell(intCol)
                                        cell.CellStyle = cellStyle10L
                                    Next
                                    setCellDataType(sheet, i_columns, 1 - i_startLine, i_columns, c_col_count - i_startLine)
                                    i_columns = i_columns + 1

                                    row = sheet.CreateRow(i_columns)
                                    For intCol As Integer = 0 To c_col_count - i_startLine
                                        cell = row.CreateCell(intCol)
                                        cell.CellStyle = cellStyle10C
                                    Next
                                    ' Column header row: serial, debit/credit, account/summary,
                                    ' debit amount, credit amount.
                                    cell = row.CreateCell(1 - i_startLine)
                                    cell.CellStyle = cellStyle10C
                                    cell.SetCellValue(FW("序號"))
                                    cell = row.CreateCell(2 - i_startLine)
                                    cell.CellStyle = cellStyle10C
                                    cell.SetCellValue(FW("借貸"))
                                    cell = row.CreateCell(3 - i_startLine)
                                    cell.CellStyle = cellStyle10L
                                    cell.SetCellValue(FW("科目/摘要"))
                                    cell = row.CreateCell(4 - i_startLine)
                                    cell.CellStyle = cellStyle10C
                                    cell.SetCellValue(FW("借方金額"))
                                    cell = row.CreateCell(5 - i_startLine)
                                    cell.CellStyle = cellStyle10C
                                    cell.SetCellValue(FW("貸方金額"))

                                    i_now_row = i_now_row + 1 '標題筆數
                                    r_title = 5  '欄位數
                                    bolPrnTitle = False
                                    i_columns = i_columns + 1
                                    ' Both totals are reset before each voucher's first detail
                                    ' line, so each total row covers only its own voucher.
                                    dSum(4 - i_startLine) = 0 : dSum(5 - i_startLine) = 0
                                End If
                                ' Each detail record uses two sheet rows: the account line here
                                ' and the summary line below it.
                                row = sheet.CreateRow(i_columns)
                                For intCol As Integer = 0 To c_col_count - i_startLine
                                    cell = row.CreateCell(intCol)
                                    cell.CellStyle = cellStyle10C
                                Next
                                cell = row.CreateCell(1 - i_startLine)
                                cell.CellStyle = cellStyle10C
                                cell.SetCellValue((i + 1).ToString)
                                cell = row.CreateCell(2 - i_startLine)
                                cell.CellStyle = cellStyle10C
                                ' Only the exact puACC_借 code prints as debit; any other value,
                                ' including blank, is shown and totalled as credit.
                                If Trim(dTb.Rows(i)("借貸")) = AdoConn1.puACC_借 Then : cell.SetCellValue(FW("借"))
                                Else : cell.SetCellValue(FW("貸")) : End If
                                cell = row.CreateCell(3 - i_startLine)
                                cell.CellStyle = cellStyle10L
                                cell.SetCellValue(Trim(dTb.Rows(i)("科目")) & Space(1) & Trim(dTb.Rows(i)("科目名稱")))
                                ' The amount goes into column 3 and dSum(3) for a debit, or into
                                ' column 4 and dSum(4) for a credit, so each line fills exactly
                                ' one amount column.
                                If Trim(dTb.Rows(i)("借貸")) = AdoConn1.puACC_借 Then
                                    cell = row.CreateCell(4 - i_startLine)
                                    cell.CellStyle = cellStyle10C
                                    cell.SetCellValue(FormatRound(dTb.Rows(i)("金額").ToString, False, False))
                                    dSum(4 - i_startLine) += CDBL_X(dTb.Rows(i)("金額").ToString)
                                Else
                                    cell = row.CreateCell(5 - i_startLine)
                                    cell.CellStyle = cellStyle10C
                                    cell.SetCellValue(FormatRound(dTb.Rows(i)("金額").ToString, False, False))
                                    dSum(5 - i_startLine) += CDBL_X(dTb.Rows(i)("金額").ToString)
                                End If

                                ' The first detail line gets THIN top borders, which draw a rule
                                ' under the column header. Later lines get HAIR borders as
                                ' separators.
                                If i = 0 Then
                                    cell = row.GetCell(1 - i_startLine) : cell.CellStyle = cellStyle10RT
                                    cell = row.GetCell(2 - i_startLine) : cell.CellStyle = cellStyle10RT
                                    cell = row.GetCell(3 - i_startLine) : cell.CellStyle = cellStyle10LT
                                    cell = row.GetCell(4 - i_startLine) : cell.CellStyle = cellStyle10RT
                                    cell = row.GetCell(5 - i_startLine) : cell.CellStyle = cellStyle10RT
                                Else
                                    cell = row.GetCell(1 - i_startLine) : cell.CellStyle = cellStyle10R
                                    cell = row.GetCell(2 - i_startLine) : cell.CellStyle = cellStyle10R
                                    cell = row.GetCell(3 - i_startLine) : cell.CellStyle = cellStyle10C1
                                    cell = row.GetCell(4 - i_startLine) : cell.CellStyle = cellStyle10R
                                    cell = row.GetCell(5 - i_startLine) : cell.CellStyle = cellStyle10R
                                End If
                                i_columns = i_columns + 1
                                ' The summary row puts the text in column 2 and passes range 2..4
                                ' to setCellDataType. Columns 0 and 1 stay empty.
                                row = sheet.CreateRow(i_columns)
                                For intCol As Integer = 0 To c_col_count - i_startLine
                                    cell = row.CreateCell(intCol)
                                    cell.CellStyle = cellStyle10C
                                Next
                                cell = row.CreateCell(3 - i_startLine)
                                cell.CellStyle = cellStyle10L
                                cell.SetCellValue(Trim(dTb.Rows(i)("摘要")))
                                setCellDataType(sheet, i_columns, 3 - i_startLine, i_columns, c_col_count - i_startLine)

                                cell = row.GetCell(1 - i_startLine) : cell.CellStyle = cellStyle10R
                                cell = row.GetCell(2 - i_startLine) : cell.CellStyle = cellStyle10R
                                cell = row.GetCell(3 - i_startLine) : cell.CellStyle = cellStyle10C1
                                cell = row.GetCell(4 - i_startLine) : cell.CellStyle = cellStyle10R
                                cell = row.GetCell(5 - i_startLine) : cell.CellStyle = cellStyle10R

                                r_title = r_title + 1 '筆數
                                i_columns = i_columns + 1
                            Next
                            ' The total row prints the two sums accumulated over this voucher's
                            ' detail lines, with THIN top borders above it.
                            row = sheet.CreateRow(i_columns)
                            For intCol As Integer = 0 To c_col_count - i_startLine
                                cell = row.CreateCell(intCol)
                                cell.CellStyle = cellStyle10C
                            Next
                            cell = row.CreateCell(3 - i_startLine)
                            cell.CellStyle = cellStyle10C
                            cell.SetCellValue("合計:")
                            cell = row.CreateCell(4 - i_startLine)
                            cell.CellStyle = cellStyle10C
                            cell.SetCellValue(FormatRound(dSum(4 - i_startLine), False, False))
                            cell = row.CreateCell(5 - i_startLine)
                            cell.CellStyle = cellStyle10C
                            cell.SetCellValue(FormatRound(dSum(5 - i_startLine), False, False))

                            cell = row.GetCell(1 - i_startLine) : cell.CellStyle = cellStyle10RT
                            cell = row.GetCell(2 - i_startLine) : cell.CellStyle = cellStyle10RT
                            cell = row.GetCell(3 - i_startLine) : cell.CellStyle = cellStyle10LT
                            cell = row.GetCell(4 - i_startLine) : cell.CellStyle = cellStyle10RT
                            cell = row.GetCell(5 - i_startLine) : cell.CellStyle = cellStyle10RT

                            ' Adding 2 leaves one blank row between the total and the signature
                            ' line.
                            i_columns = i_columns + 2
                            row = sheet.CreateRow(i_columns)
                            Dim strsignature As String = ""

                            strsignature = strsignature & fw("主   管 ____________") & space(4)
                            strsignature = strsignature & fw("會   計 ____________") & space(4)
                            strsignature = strsignature & fw("經   辦 ____________")
                            cell = row.CreateCell(0)
                            cell.CellStyle = cellStyle12R
                            cell.SetCellValue(strsignature)
                            ' The signature text sits in column 0, and the range passed covers two
                            ' rows and columns 0 to 4.
                            setCellDataType(sheet, i_columns, 0, i_columns + 1, c_col_count - i_startLine)
                            ' For a signature on row s, the next row index becomes s+3 and the
                            ' break falls after row s+2, so the next voucher's title starts at the
                            ' top of a new printed page.
                            i_columns = i_columns + 3
                            row = sheet.CreateRow(i_columns)
                            cell.Sheet.SetRowBreak(i_columns - 1) '分頁
                            bolPrnTitle = True '=====================================================
                        End If
                        Try
                            ' Any exception from the progress update is ignored. DoEvents runs on
                            ' every second step to keep the dialog repainting.
                            ProgressBar1.Value += 1 : If ProgressBar1.Value Mod 2 = 0 Then Application.DoEvents()
                        Catch ex As Exception

                        End Try
                    Next
                    ' FitToPage is off, so the FitWidth and FitHeight values have no effect and
                    ' printing uses Scale 100 with 0.3 margins on all sides.
                    sheet.PrintSetup.PaperSize = 9
                    sheet.PrintSetup.Landscape = False
                    sheet.VerticallyCenter = False
                    sheet.HorizontallyCenter = True
                    sheet.PrintSetup.FitWidth = 1
                    sheet.PrintSetup.FitHeight = 1
                    sheet.FitToPage = False
                    sheet.PrintSetup.Scale = 100
                    ' Gridlines appear on screen but not on paper; only the cell borders print.
                    sheet.DisplayGridlines = True
                    sheet.IsPrintGridlines = False
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)
                    ' Widths are in 1/256 of a character, so column 2 (account/summary) is
                    ' 10560/256 = 41.25 characters wide.
                    sheet.SetColumnWidth(0, 1633)
                    sheet.SetColumnWidth(1, 1505)
                    sheet.SetColumnWidth(2, 10560)
                    sheet.SetColumnWidth(3, 3328)
                    sheet.SetColumnWidth(4, 3328)
                    '寫入資料流
                    workbook.Write(ms)
                    ms.Flush()
                    ' The stream is rewound after writing, but ToArray copies the whole buffer no
                    ' matter where the position is.
                    ms.Position = 0

                    Dim strFileName As String = ""
                    Dim bytes As Byte() = ms.ToArray()
                    ' The timestamp goes down to milliseconds, so repeated exports get different
                    ' names. FileMode.Create overwrites a file only if the name repeats. The TEMP
                    ' folder must already exist under Apppath, or the FileStream throws into the
                    ' catch.
                    strFileName = Apppath & string.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    Dim file As New FileStream(strFileName, FileMode.Create)
                    file.Write(bytes, 0, bytes.Length)
                    file.Flush()
                    file.Close()
                    Dim strError As String = ""
                    ' When the workbook cannot be opened, the helper's error text becomes
                    ' Err.Description and is raised to the outer handler.
                    If Not Fun_Excel.pub_open_prnExcel(X1, strFileName, strError) Then
                        Err.Description = strError
                        Err.Raise(1)
                        Exit Try
                    End If
                Catch ex As Exception
                    ' This re-raises with whatever Err.Description already holds, so the outer
                    ' catch reports a single message for both open failures and exceptions during
                    ' the build.
                    Err.Description = Err.Description
                    Err.Raise(1)
                    Exit Try
                End Try

            Else
                ' An empty result is reported through the same Err and ShowMsg path as real
                ' errors.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
            '=====================================================excel
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", True)
        Finally
            ' This runs even after an error, so the buttons never stay hidden and the progress bar
            ' never stays visible.
            Button1.Visible = True : Button2.Visible = True : ProgressBar1.Visible = False
            ' When vouchers were exported, dTb by now refers to the last voucher's subset, not the
            ' original query table.
            dTb.Dispose()
        End Try
    End Sub
End Class
