' Produces a sales or service analysis spreadsheet from the form's filters and hands it to
' pub_open_prnExcel. The button handler first collects the filter values and records a text
' summary of them. It then asks TSQL_data for the matching rows and writes them into an NPOI .xls
' sheet: a header block, one line per row, a subtotal whenever the grouping value changes between
' consecutive rows, and a closing grand total. Rows with a negative quantity are drawn in red and
' counted as returns, apart from sales, at both group and report level. Failures, including an
' empty result, are raised as errors and shown by ShowMsg, and the Finally block restores the
' buttons.
Partial Public Class prnCusomerItemList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole report in one pass. It hides both buttons so no second run can start while
    ''' the sheet is being built, fills TINV through TSQL_data, writes the sheet row by row and
    ''' saves it. The Finally block puts the buttons back and hides the progress bar whether the run
    ''' succeeded, found no data or failed.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim tDB As Integer
        Dim i As Integer
        Dim TINV As New DataTable
        ' Report-wide running totals, never reset inside the loop. Only indices 9 (net quantity),
        ' 11 (net subtotal), 13 (average cost) and 14 (gross profit) are filled. Indices 11, 13
        ' and 14 match the sheet columns those values occupy; quantity is written to column 8.
        Dim iv() As Double = New Double(14) {}
        ' Grouping value of the group being written. It is compared with the next row's grouping
        ' value to decide when a subtotal row is due.
        Dim labs As String = ""
        Dim wName As String
        ' Discount of the current row as a fraction: the stored 折扣 value divided by 100, so 95
        ' becomes 0.95.
        Dim wRate As Double = 0
        Dim sql As New System.Text.StringBuilder
        ' txt1 and txt61 appear in the filter summary; txt1, txt61 and txt3 are the values later
        ' passed to TSQL_data.
        Dim txt1 As String = "", txt2 As String = "", txt3 As String = "", txt4 As String = ""
        Dim txt61 As String = "", txt62 As String = ""
        Try
            ' Hiding both buttons keeps a second click from starting another run while this one is
            ' in progress. They are shown again only in the Finally block.
            Button1.Visible = False
            Button2.Visible = False
            ' The bar is shown and reset here; its range is set only once the row count is known.
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            '设置报表格式-常用格式
            cPrnNum = FormatData()

            '表头
            wName = ""
            ' wName is appended to both report titles, so whatever text it holds after TIT_AD runs
            ' becomes part of the heading.
            Dim tmpinttt As Boolean = TIT_AD(ComboWarehouse, wName)

            '將條件輸入
            gItemTypeAll_PrnfromGetvalue_prnCusome(ComboBoxkind, TxtItemType, txt1, txt2)

            ' The same helper is called twice with the same kind combo, once for the item-type box
            ' and once for the customer-type box. The summary below picks txt1 for kind 6 and
            ' txt61 for kind 9.
            gItemTypeAll_PrnfromGetvalue_prnCusome(ComboBoxkind, TxtCusType, txt61, txt62)

            ' Fills txt3 from the two item boxes; txt3 is one of the filters handed to TSQL_data.
            gItemeAll_PrnfromGetvalue(TxtItem, Txtitem2, txt3, txt4)

            '2011/11/17 表單條件匯總
            Dim strWHERE As String = ""
            ' strWHERE becomes a pipe-separated list of label:value segments. The warehouse
            ' segment appears only while its combo is visible. The date range is always included,
            ' so the string is never empty by the time it is trimmed.
            If ComboWarehouse.Visible = True Then
                strWHERE &= "據點:" & ComboWarehouse.Text & "|"
            End If
            strWHERE &= "日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text & "|"
            ' Service staff, customer and vendor segments are added only when their code box holds
            ' non-blank text. Each one pairs the typed code with the name shown in its label.
            If TxtC05.Text.Trim <> "" Then
                strWHERE &= "服務員:" & TxtC05.Text & " " & LabC05.Text & "|"
            End If
            If txtC04.Text.Trim <> "" Then
                strWHERE &= "顧客:" & txtC04.Text & " " & LabC04.Text & "|"
            End If
            If TxtC02.Text.Trim <> "" Then
                strWHERE &= "廠商:" & TxtC02.Text & " " & lblC02.Text & "|"
            End If
            ' SelectedValue is compared as a string. Kind 6 adds the item-type text and kind 9 the
            ' customer-type text to the grouping segment; any other kind adds only the combo's
            ' display text.
            If ComboBoxkind.SelectedValue = "6" Then
                strWHERE &= "分類方式:" & ComboBoxkind.Text & " " & txt1 & "|"
            ElseIf ComboBoxkind.SelectedValue = "9" Then
                strWHERE &= "分類方式:" & ComboBoxkind.Text & " " & txt61 & "|"
            Else
                strWHERE &= "分類方式:" & ComboBoxkind.Text & "|"
            End If
            ' Stock status is listed only while its combo is visible, so layouts that hide it
            ' produce no segment.
            If Comboinv.Visible = True Then
                strWHERE &= "庫存狀態:" & Comboinv.Text & "|"

            End If

            ' Fun_App10.Trim of the selected value guards the check, so a payment-method segment
            ' is added only when a non-blank method is selected.
            If Fun_App10.Trim(ComboC46.SelectedValue) <> "" Then
                strWHERE &= "收款方式:" & ComboC46.Text & "|"
            End If

            ' The print options form one final segment: the mode label first, then each enabled
            ' option prefixed with a comma, for example '列印模式:明細,列印成本相關,列印庫存相關'.
            If RadioButton1.Checked Then
                strWHERE = strWHERE & "列印模式:統計"
            End If
            If RadioButton2.Checked Then
                strWHERE = strWHERE & "列印模式:明細"
            End If
            If ckCosts.Checked Then
                strWHERE = strWHERE & ",列印成本相關"
            End If
            ' Remark and memo options count only when their check boxes are both visible and
            ' checked; the cost, service and stock options count whenever they are checked.
            If ckPrnPs.Visible AndAlso ckPrnPs.Checked Then
                strWHERE = strWHERE & ",列印交易備註"
            End If
            If CkMemo.Visible AndAlso CkMemo.Checked Then
                strWHERE = strWHERE & ",列印明細摘要"
            End If
            If ckPrnS.Checked Then
                strWHERE = strWHERE & ",列印服務類"
            End If
            If CkprnTBB005.Checked Then
                strWHERE = strWHERE & ",列印庫存相關"
            End If

            ' The closing pipe gives the option segment the same ending as every other segment.
            ' The next step strips the last character, which leaves separators only between
            ' segments.
            strWHERE = strWHERE & "|"

            '2011/11/17 刪除已有的報表篩選條件，再新增
            If strWHERE.Trim <> "" Then strWHERE = strWHERE.Substring(0, strWHERE.Length - 1)
            ' ReportSearch receives the form name, the caption with the bracketed form name
            ' removed, and the summary. A caption 'Report [prnCusomerItemList]' is passed as
            ' 'Report '.
            Call ReportSearch(Name, Me.Text.Replace("[" & Name & "]", ""), strWHERE)

            ' Drops the four temporary tables whose names Ft_TableTemp builds. The statements are
            ' collected in one StringBuilder and passed to Exec_Sql in a single call before
            ' TSQL_data runs.
            sql.AppendLine(" Drop table " & Ft_TableTemp("t1"))
            sql.AppendLine(" Drop table " & Ft_TableTemp("t2"))
            sql.AppendLine(" Drop table " & Ft_TableTemp("t3"))
            sql.AppendLine(" Drop table " & Ft_TableTemp("t4"))
            Exec_Sql(AdoConn1, sql, 0, False, "")

            Dim tTitle As String = ""
            ' Labeltype '1' selects the sales wording for the title and the sales-return column
            ' heading; any other value selects the service wording.
            If Labeltype.Text = "1" Then
                tTitle = fw("銷 貨")
            Else
                tTitle = fw("服 務")
            End If
            Dim titles As String
            ' RadioButton2 is the detail mode. Its state also decides which columns are widened or
            ' hidden at the end, and whether memo lines are printed.
            If RadioButton2.Checked = True Then
                titles = "《 " & tTitle & fw(" 分 析 明 細 表 》") & wName
            Else
                titles = "《 " & tTitle & fw(" 分 析 統 計 表  》") & wName
            End If
            ' Falls back to a prompt asking for the company name in settings when PuStoreName is
            ' blank, so the first sheet row always has text.
            Dim titlex As String = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            Dim tSQLMsg As String = ""
            ' TSQL_data fills TINV with the report rows. A True return is treated as failure: the
            ' message it left in tSQLMsg is raised, and the outer Catch passes it to ShowMsg.
            If TSQL_data(txt1, txt61, txt3, TINV, tSQLMsg) Then
                Err.Description = tSQLMsg
                Err.Raise(1)
            End If

            ' An empty result skips the workbook entirely and raises the no-data message instead.
            If TINV.Rows.Count > 0 Then
                ' The maximum is one more than the row count and the loop adds one per row, so the
                ' bar ends one step short of full before it is hidden.
                ProgressBar1.Maximum = TINV.Rows.Count + 1 '進度條
                ProgressBar1.Value = 0  '進度條
                Try
                    ' The workbook is built entirely in memory and written to disk only after the
                    ' last row. Cell styles are created once up front and shared by many cells,
                    ' not created per cell.
                    Dim QQ As New NPOI.HSSF.UserModel.HSSFWorkbook()
                    Dim ms As New System.IO.MemoryStream()
                    ' All rows, subtotals and the grand total go on this one sheet.
                    Dim sheet As NPOI.HSSF.UserModel.HSSFSheet = QQ.CreateSheet()
                    Dim tempFont As NPOI.SS.UserModel.IFont
                    Dim tempFont2 As NPOI.SS.UserModel.IFont
                    Dim tempFont3 As NPOI.SS.UserModel.IFont
                    Dim tempFont4 As NPOI.SS.UserModel.IFont
                    Dim tempFont5 As NPOI.SS.UserModel.IFont
                    Dim tempFont6 As NPOI.SS.UserModel.IFont
                    Dim dataFormatCustom As NPOI.HSSF.UserModel.HSSFDataFormat = QQ.CreateDataFormat()
                    Dim newDataFormatCustom As NPOI.SS.UserModel.IDataFormat = QQ.CreateDataFormat()
                    ' Fonts by size and weight: 14 bold for the two title rows, 12 bold for the
                    ' filter line, 10 bold for headings and totals, and 10 regular for data cells.
                    ' tempFont5 and tempFont6 are the red variants used for negative values.
                    Dim stylefont As NPOI.SS.UserModel.IFont
                    stylefont = QQ.CreateFont()
                    fun_excel_font(stylefont, 14, True, 0)
                    Dim stylefont2 As NPOI.SS.UserModel.IFont
                    stylefont2 = QQ.CreateFont()
                    fun_excel_font(stylefont2, 12, True, 0)
                    Dim stylefont3 As NPOI.SS.UserModel.IFont
                    stylefont3 = QQ.CreateFont()
                    fun_excel_font(stylefont3, 12, False, 0)
                    Dim stylefont4 As NPOI.SS.UserModel.IFont
                    stylefont4 = QQ.CreateFont()
                    fun_excel_font(stylefont4, 12, False, 0)
                    tempFont = QQ.CreateFont()
                    fun_excel_font(tempFont, 10, False, 0)
                    tempFont2 = QQ.CreateFont()
                    fun_excel_font(tempFont2, 12, True, 0)
                    tempFont2.Color = NPOI.HSSF.Util.HSSFColor.RED.index
                    tempFont3 = QQ.CreateFont()
                    fun_excel_font(tempFont3, 12, False, 0)
                    tempFont3.Color = NPOI.HSSF.Util.HSSFColor.RED.index
                    tempFont4 = QQ.CreateFont()
                    fun_excel_font(tempFont4, 10, True, 0)
                    tempFont5 = QQ.CreateFont()
                    fun_excel_font(tempFont5, 10, False, 0)
                    tempFont5.Color = NPOI.HSSF.Util.HSSFColor.RED.index
                    tempFont6 = QQ.CreateFont()
                    fun_excel_font(tempFont6, 10, True, 0)
                    tempFont6.Color = NPOI.HSSF.Util.HSSFColor.RED.index
                    ' Despite its name this style centers text horizontally. It formats the
                    ' company-name and report-title rows.
                    Dim style_A1_Left As NPOI.HSSF.UserModel.HSSFCellStyle
                    style_A1_Left = QQ.CreateCellStyle()
                    style_A1_Left.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_A1_Left.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    style_A1_Left.SetFont(stylefont)
                    ' Left-aligned 12-point bold; used for the filter description row under the
                    ' titles.
                    Dim style_A1_Center As NPOI.HSSF.UserModel.HSSFCellStyle
                    style_A1_Center = QQ.CreateCellStyle()
                    style_A1_Center.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_A1_Center.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_A1_Center.SetFont(stylefont2)
                    Dim style_A1_Center_Amount As NPOI.HSSF.UserModel.HSSFCellStyle
                    style_A1_Center_Amount = QQ.CreateCellStyle()
                    style_A1_Center_Amount.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_A1_Center_Amount.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    ' DataFormat takes the index that GetFormat registers for the format string
                    ' returned by FormatData, so every amount style that sets it shares that one
                    ' number format.
                    style_A1_Center_Amount.DataFormat = dataFormatCustom.GetFormat(FormatData)
                    style_A1_Center_Amount.SetFont(stylefont2)
                    Dim Style_B5_24_Center As NPOI.HSSF.UserModel.HSSFCellStyle
                    Style_B5_24_Center = QQ.CreateCellStyle()
                    Style_B5_24_Center.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    Style_B5_24_Center.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    Style_B5_24_Center.SetFont(stylefont2)
                    Dim Style_B5_24_Center_Amount As NPOI.HSSF.UserModel.HSSFCellStyle
                    Style_B5_24_Center_Amount = QQ.CreateCellStyle()
                    Style_B5_24_Center_Amount.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    Style_B5_24_Center_Amount.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    Style_B5_24_Center_Amount.DataFormat = dataFormatCustom.GetFormat(FormatData)
                    Style_B5_24_Center_Amount.SetFont(stylefont2)
                    Dim Style_B5_24_Number As NPOI.HSSF.UserModel.HSSFCellStyle
                    Style_B5_24_Number = QQ.CreateCellStyle()
                    Style_B5_24_Number.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    Style_B5_24_Number.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    Style_B5_24_Number.SetFont(stylefont2)
                    ' Header style for numeric columns: thin top and bottom borders, right-aligned
                    ' 10-point bold, so the quantity, price and amount headings line up with the
                    ' right-aligned figures below them.
                    Dim style_B1_Left_Number_Bold As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Number_Bold.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Number_Bold.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Number_Bold.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Number_Bold.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_B1_Left_Number_Bold.SetFont(tempFont4)
                    Dim style_B1_Left_Number As NPOI.HSSF.UserModel.HSSFCellStyle
                    style_B1_Left_Number = QQ.CreateCellStyle()
                    style_B1_Left_Number.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Number.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    style_B1_Left_Number.SetFont(stylefont2)
                    ' Header style for text columns, with the same borders as the numeric header
                    ' but left-aligned. It is also reused for memo lines written under a detail
                    ' row.
                    Dim style_B1_Left_Center_Bold As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Center_Bold.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center_Bold.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center_Bold.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Center_Bold.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_B1_Left_Center_Bold.SetFont(tempFont4)
                    Dim style_B1_Left_Center_B As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Center_B.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center_B.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center_B.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center_B.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center_B.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Center_B.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    style_B1_Left_Center_B.SetFont(tempFont4)
                    Dim style_B1_Left_Center2 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Center2.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center2.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center2.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center2.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Center2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_B1_Left_Center2.SetFont(stylefont)
                    Dim style_B1_Left_Center_Number_Bold As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Center_Number_Bold.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center_Number_Bold.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center_Number_Bold.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Center_Number_Bold.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_B1_Left_Center_Number_Bold.SetFont(stylefont2)
                    Dim style_B1_Left_Center_Number_Bold2 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Center_Number_Bold2.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center_Number_Bold2.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center_Number_Bold2.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center_Number_Bold2.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Center_Number_Bold2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Center_Number_Bold2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    style_B1_Left_Center_Number_Bold2.SetFont(stylefont3)
                    Dim style_B1_Left_Number_Center As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Number_Center.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Number_Center.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Number_Center.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Number_Center.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_B1_Left_Number_Center.SetFont(tempFont4)
                    ' Borderless, left-aligned 10-point regular text. It holds transaction
                    ' remarks, and the sales/returns note when the net quantity is not negative.
                    Dim style_B1_Left_Number_Center2 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Number_Center2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Number_Center2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_B1_Left_Number_Center2.SetFont(tempFont)
                    ' Red counterpart of the style above, used for the sales/returns note when a
                    ' net quantity is negative.
                    Dim style_B1_Left_Number_Left As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Number_Left.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Number_Left.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_B1_Left_Number_Left.SetFont(tempFont5)
                    ' Data text cells for non-negative rows, with a hairline bottom border between
                    ' rows. The next style is identical except for the red font used when the
                    ' row's quantity is negative.
                    Dim style_B1_Left_Number_Left2 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Number_Left2.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    style_B1_Left_Number_Left2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Number_Left2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_B1_Left_Number_Left2.SetFont(tempFont)
                    Dim style_B1_Left_Number_Left3 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Number_Left3.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    style_B1_Left_Number_Left3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Number_Left3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_B1_Left_Number_Left3.SetFont(tempFont5)
                    ' Data number cells for non-negative rows, right-aligned with the shared
                    ' number format. style_B1_Left_Amount_Bold_Number is its red twin for negative
                    ' quantities.
                    Dim style_B1_Left_Amount_Bold2 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Amount_Bold2.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    style_B1_Left_Amount_Bold2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Amount_Bold2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_B1_Left_Amount_Bold2.DataFormat = dataFormatCustom.GetFormat(FormatData)
                    style_B1_Left_Amount_Bold2.SetFont(tempFont)
                    ' Same border and alignment as the amount style but with no number format,
                    ' because the gross margin column receives text ending in '%'.
                    Dim style_B1_Left_Amount_Bold As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Amount_Bold.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    style_B1_Left_Amount_Bold.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Amount_Bold.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_B1_Left_Amount_Bold.SetFont(tempFont)
                    Dim style_B1_Left_Amount_Bold_Number As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Amount_Bold_Number.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    style_B1_Left_Amount_Bold_Number.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Amount_Bold_Number.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_B1_Left_Amount_Bold_Number.DataFormat = dataFormatCustom.GetFormat(FormatData)
                    style_B1_Left_Amount_Bold_Number.SetFont(tempFont5)
                    Dim style_B1_Column As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Column.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Column.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Column.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Column.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_B1_Column.SetFont(tempFont4)
                    Dim style_B1_Column_Amount As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Column_Amount.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Column_Amount.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Column_Amount.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Column_Amount.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    style_B1_Column_Amount.SetFont(tempFont4)
                    Dim style_B1_Column_Amount2 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Column_Amount2.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Column_Amount2.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Column_Amount2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Column_Amount2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    style_B1_Column_Amount2.SetFont(tempFont)
                    Dim style_B1_Column_Amount_Bold As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Column_Amount_Bold.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Column_Amount_Bold.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Column_Amount_Bold.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_B1_Column_Amount_Bold.DataFormat = dataFormatCustom.GetFormat(FormatData)
                    style_B1_Column_Amount_Bold.SetFont(stylefont3)
                    Dim style_B1_Column_Left_Bold As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Column_Left_Bold.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.BOTTOM
                    style_B1_Column_Left_Bold.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_B1_Column_Left_Bold.SetFont(stylefont3)
                    Dim styleColumn_Left_Bold As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    styleColumn_Left_Bold.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    styleColumn_Left_Bold.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    styleColumn_Left_Bold.DataFormat = dataFormatCustom.GetFormat(FormatData)
                    styleColumn_Left_Bold.SetFont(tempFont4)
                    Dim style_B1_Left_Number_L As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Number_L.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Number_L.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Number_L.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    style_B1_Left_Number_L.SetFont(stylefont3)
                    ' Subtotal and total cells: thin top border, right-aligned bold, shared number
                    ' format. style_B1_Left_Number_C is the red bold twin, chosen when the net
                    ' quantity of the group or report is negative.
                    Dim style_B1_Left_Number_Ca As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Number_Ca.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Number_Ca.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Number_Ca.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_B1_Left_Number_Ca.DataFormat = dataFormatCustom.GetFormat(FormatData)
                    style_B1_Left_Number_Ca.SetFont(tempFont4)
                    Dim style_B1_Left_Number_C As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Number_C.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    style_B1_Left_Number_C.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Number_C.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_B1_Left_Number_C.DataFormat = dataFormatCustom.GetFormat(FormatData)
                    style_B1_Left_Number_C.SetFont(tempFont6)

                    Dim style_B1_Number_LR As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Number_LR.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    style_B1_Number_LR.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Number_LR.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_B1_Number_LR.DataFormat = dataFormatCustom.GetFormat(FormatData)
                    style_B1_Number_LR.SetFont(tempFont3)

                    Dim style_B1_Left_Amount_Bold9 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(QQ.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
                    style_B1_Left_Amount_Bold9.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    style_B1_Left_Amount_Bold9.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    style_B1_Left_Amount_Bold9.SetFont(tempFont)

                    ' Per-group running totals using the same indices as iv (9 quantity, 11
                    ' subtotal, 13 cost, 14 profit). They are printed and reset to zero each time
                    ' the grouping value changes.
                    Dim Base() As Double = New Double(14) {}

                    ' R1 and R2 sum quantity and subtotal of the current group's rows with
                    ' non-negative quantity; R3 and R4 sum those with negative quantity. These
                    ' four reset with Base. R5 to R8 hold the same split for the whole report and
                    ' are never reset.
                    Dim R1 As Double = 0, R2 As Double = 0, R3 As Double = 0, R4 As Double = 0 '分類小計
                    Dim R5 As Double = 0, R6 As Double = 0, R7 As Double = 0, R8 As Double = 0 '總計

                    Dim R = 1         'Excel行數
                    Dim rindex = 0    'Excel初始列
                    ' Cellend (19) is the last regular column. The title rows span columns 0 to
                    ' Cellend, subtotal styling runs from column 8 to it, and the width loop sets
                    ' columns 0 to it. Remarks go in column 20, one past it, so none of these
                    ' loops touch the remark column.
                    Dim Cellend As Integer = 19     'Excel對應列數
                    Dim 折扣欄 As Short = 20      '備註所在欄
                    ' rindex is the index of the row currently being filled. A fresh empty row is
                    ' created there after every write, which is why a blank separator row appears
                    ' wherever rindex jumps by two.
                    Dim NewRow As NPOI.HSSF.UserModel.HSSFRow = sheet.CreateRow(rindex)
                    Dim cell As NPOI.HSSF.UserModel.HSSFCell
                    Dim FirstNew As Boolean = True
                    ' Rows are processed in the order TINV returns them. A subtotal is triggered
                    ' only when the grouping value differs between consecutive rows, so a group
                    ' whose rows are not adjacent is split into several subtotals.
                    For i = 0 To TINV.Rows.Count - 1
                        '分頁報表行數與欄寬
                        If FirstNew = True Then
                            cell = NewRow.CreateCell(0)
                            cell.CellStyle = style_A1_Left
                            cell.SetCellValue(titlex)
                            ' setCellDataType is applied over columns 0 to Cellend of this row,
                            ' the same span the sheet uses for its data columns.
                            setCellDataType(sheet, rindex, 0, rindex, Cellend)
                            rindex = rindex + 1

                            NewRow = sheet.CreateRow(rindex)
                            cell = NewRow.CreateCell(0)
                            cell.CellStyle = style_A1_Left
                            cell.SetCellValue(titles)
                            setCellDataType(sheet, rindex, 0, rindex, Cellend)
                            rindex = rindex + 1

                            ' The sheet's filter line is built separately from strWHERE: it
                            ' prefers names over codes and leaves out the print options.
                            Dim 篩選條件 As String = fw("銷貨日區間: ") & TxtDay1.Text & "~" & TxtDay2.Text
                            If TxtC05.Text.Trim <> "" Then 篩選條件 &= fw("  服務員: ") & Me.LabC05.Text
                            ' Customer and vendor use the looked-up name in the label and fall
                            ' back to the typed code when the label is empty, so a code with no
                            ' name found is printed as the code itself.
                            If LabC04.Text <> "" Then
                                篩選條件 = 篩選條件 & fw("  顧客: ") & LabC04.Text
                            ElseIf txtC04.Text <> "" Then
                                篩選條件 = 篩選條件 & fw("  顧客: ") & txtC04.Text
                            End If
                            If lblC02.Text <> "" Then
                                篩選條件 = 篩選條件 & fw("  廠商: ") & lblC02.Text
                            ElseIf TxtC02.Text <> "" Then
                                篩選條件 = 篩選條件 & fw("  廠商: ") & TxtC02.Text
                            End If
                            篩選條件 &= fw("  分類方式: ") & Me.ComboBoxkind.Text
                            If Fun_App10.Trim(ComboC46.SelectedValue) <> "" Then
                                篩選條件 = 篩選條件 & fw("  收款方式: ") & ComboC46.Text
                            End If
                            NewRow = sheet.CreateRow(rindex)
                            cell = NewRow.CreateCell(0)
                            cell.CellStyle = style_A1_Center
                            cell.SetCellValue(篩選條件)
                            setCellDataType(sheet, rindex, 0, rindex, Cellend)
                            rindex = rindex + 1

                            NewRow = sheet.CreateRow(rindex)
                            cell = NewRow.CreateCell(0)
                            cell.CellStyle = style_B1_Left_Center_Bold
                            ' Column 0's heading comes from chtxt(), the same value used to read
                            ' each row's grouping column, so the heading and the contents change
                            ' together with the grouping choice.
                            cell.SetCellValue(chtxt())
                            cell = NewRow.CreateCell(1)
                            cell.CellStyle = style_B1_Left_Center_Bold
                            cell.SetCellValue(fw("服務員"))
                            cell = NewRow.CreateCell(2)
                            cell.CellStyle = style_B1_Left_Center_Bold
                            cell.SetCellValue(fw("顧客名稱"))
                            cell = NewRow.CreateCell(3)
                            cell.CellStyle = style_B1_Left_Center_Bold
                            cell.SetCellValue(fw("銷售單號"))
                            cell = NewRow.CreateCell(4)
                            cell.CellStyle = style_B1_Left_Center_Bold
                            ' For service reports column 4 keeps its bordered style but gets an
                            ' empty heading.
                            If Labeltype.Text = "1" Then
                                cell.SetCellValue(fw("銷退單號"))
                            Else
                                cell.SetCellValue("")
                            End If
                            cell = NewRow.CreateCell(5)
                            cell.CellStyle = style_B1_Left_Center_Bold
                            cell.SetCellValue(fw("交易日期"))
                            If Labeltype.Text = "1" Then
                                cell = NewRow.CreateCell(6)
                                cell.CellStyle = style_B1_Left_Center_Bold
                                cell.SetCellValue(fw("商品代碼"))
                                cell = NewRow.CreateCell(7)
                                cell.CellStyle = style_B1_Left_Center_Bold
                                cell.SetCellValue(fw("商品名稱"))
                            Else
                                cell = NewRow.CreateCell(6)
                                cell.CellStyle = style_B1_Left_Center_Bold
                                cell.SetCellValue(fw("服務代碼"))
                                cell = NewRow.CreateCell(7)
                                cell.CellStyle = style_B1_Left_Center_Bold
                                cell.SetCellValue(fw("服務名稱"))
                            End If
                            cell = NewRow.CreateCell(8)
                            cell.CellStyle = style_B1_Left_Number_Bold
                            cell.SetCellValue(fw("數量"))
                            cell = NewRow.CreateCell(9)
                            cell.CellStyle = style_B1_Left_Center_Bold
                            cell.SetCellValue(fw("單位"))
                            cell = NewRow.CreateCell(10)
                            cell.CellStyle = style_B1_Left_Number_Bold
                            cell.SetCellValue(fw("單價"))
                            cell = NewRow.CreateCell(11)
                            cell.CellStyle = style_B1_Left_Number_Bold
                            cell.SetCellValue(fw("小計"))
                            cell = NewRow.CreateCell(12)
                            cell.CellStyle = style_B1_Left_Number_Bold
                            cell.SetCellValue(fw("折扣"))
                            ' Cost columns 13 to 15 and stock columns 16 to 19 get headings only
                            ' when their options are checked. The width settings at the end also
                            ' hide those columns when unchecked.
                            If ckCosts.Checked Then
                                cell = NewRow.CreateCell(13)
                                cell.CellStyle = style_B1_Left_Number_Bold
                                cell.SetCellValue(fw("平均成本"))
                                cell = NewRow.CreateCell(14)
                                cell.CellStyle = style_B1_Left_Number_Bold
                                cell.SetCellValue(fw("毛利"))
                                cell = NewRow.CreateCell(15)
                                cell.CellStyle = style_B1_Left_Number_Bold
                                cell.SetCellValue(fw("毛利率"))
                            End If
                            If CkprnTBB005.Checked Then
                                cell = NewRow.CreateCell(16)
                                cell.CellStyle = style_B1_Left_Number_Bold
                                cell.SetCellValue(fw("庫存量"))
                                cell = NewRow.CreateCell(17)
                                cell.CellStyle = style_B1_Left_Number_Bold
                                cell.SetCellValue(fw("訂單未出"))
                                cell = NewRow.CreateCell(18)
                                cell.CellStyle = style_B1_Left_Number_Bold
                                cell.SetCellValue(fw("採購未到"))
                                cell = NewRow.CreateCell(19)
                                cell.CellStyle = style_B1_Left_Number_Bold
                                cell.SetCellValue(fw("庫存-訂單量"))
                            End If
                            rindex = rindex + 1
                            NewRow = sheet.CreateRow(rindex)
                            R = R + 1

                            tDB = 5

                            FirstNew = False

                        End If

                        Dim tmpOutputText As String = ""

                        ' chtxt2() names a second column to show beside the grouping value. When
                        ' it returns empty, column 0 shows only the grouping value; otherwise both
                        ' are joined by a space, so code 'A01' and name 'Tea' give 'A01 Tea'.
                        tmpOutputText = chtxt2() '不細算條件 chtxt2 ='' 的欄位代碼
                        If tmpOutputText = "" Then
                            cell = NewRow.CreateCell(0)
                            ' Each text and number cell of the row picks its style from the sign
                            ' of 數量: negative quantities get the red variant, zero and positive
                            ' quantities the regular one.
                            If TINV.Rows(i)("數量") < 0 Then
                                cell.CellStyle = style_B1_Left_Number_Left3
                            Else
                                cell.CellStyle = style_B1_Left_Number_Left2
                            End If
                            ' Concatenating an empty string before trimming makes a null grouping
                            ' value print as blank.
                            cell.SetCellValue(Trim(TINV.Rows(i)(chtxt()) & ""))
                        Else
                            cell = NewRow.CreateCell(0)
                            If TINV.Rows(i)("數量") < 0 Then
                                cell.CellStyle = style_B1_Left_Number_Left3
                            Else
                                cell.CellStyle = style_B1_Left_Number_Left2
                            End If
                            cell.SetCellValue(Trim(TINV.Rows(i)(chtxt()) & "") & " " & Trim(TINV.Rows(i)(tmpOutputText) & ""))
                        End If

                        cell = NewRow.CreateCell(1)
                        If TINV.Rows(i)("數量") < 0 Then
                            cell.CellStyle = style_B1_Left_Number_Left3
                        Else
                            cell.CellStyle = style_B1_Left_Number_Left2
                        End If
                        cell.SetCellValue(Trim(TINV.Rows(i)("員工名稱") & ""))
                        cell = NewRow.CreateCell(2)
                        If TINV.Rows(i)("數量") < 0 Then
                            cell.CellStyle = style_B1_Left_Number_Left3
                        Else
                            cell.CellStyle = style_B1_Left_Number_Left2
                        End If
                        cell.SetCellValue(TINV.Rows(i)("顧客名稱") & "")
                        cell = NewRow.CreateCell(3)
                        If TINV.Rows(i)("數量") < 0 Then
                            cell.CellStyle = style_B1_Left_Number_Left3
                        Else
                            cell.CellStyle = style_B1_Left_Number_Left2
                        End If
                        cell.SetCellValue(TINV.Rows(i)("銷售單號") & "")
                        cell = NewRow.CreateCell(4)
                        If TINV.Rows(i)("數量") < 0 Then
                            cell.CellStyle = style_B1_Left_Number_Left3
                        Else
                            cell.CellStyle = style_B1_Left_Number_Left2
                        End If
                        cell.SetCellValue(TINV.Rows(i)("銷退單號") & "")
                        cell = NewRow.CreateCell(5)
                        If TINV.Rows(i)("數量") < 0 Then
                            cell.CellStyle = style_B1_Left_Number_Left3
                        Else
                            cell.CellStyle = style_B1_Left_Number_Left2
                        End If
                        cell.SetCellValue(TINV.Rows(i)("交易日期") & "")
                        cell = NewRow.CreateCell(6)
                        If TINV.Rows(i)("數量") < 0 Then
                            cell.CellStyle = style_B1_Left_Number_Left3
                        Else
                            cell.CellStyle = style_B1_Left_Number_Left2
                        End If
                        cell.SetCellValue(TINV.Rows(i)("商品代碼") & "")
                        Dim tmpstr As String = ""
                        ' When the row carries a 配組 value, C01 of the TBA011 row whose A01 equals
                        ' it is fetched and appended to the item name in parentheses. Single
                        ' quotes are doubled so the value fits inside the SQL string literal. This
                        ' runs one query for each such row.
                        If Fun_App10.Trim(TINV.Rows(i)("配組") & "") <> "" Then
                            tmpstr = Fun_GetData(AdoConn1, " select C01 From TBA011 Where A01='" & Fun_App10.Trim(TINV.Rows(i)("配組") & "").Replace("'", "''") & "'", False)
                            tmpstr = fw("(組合商品：" & tmpstr & ")")
                        End If
                        cell = NewRow.CreateCell(7)
                        If TINV.Rows(i)("數量") < 0 Then
                            cell.CellStyle = style_B1_Left_Number_Left3
                        Else
                            cell.CellStyle = style_B1_Left_Number_Left2
                        End If
                        cell.SetCellValue(TINV.Rows(i)("商品名稱") & tmpstr)
                        Dim PuUnit As String = ""
                        ' The unit text is printed only when PuC101 is 'A'. Otherwise column 9 is
                        ' left blank but still styled.
                        If PuC101 = "A" Then
                            PuUnit = " " & TINV.Rows(i)("單位") & ""
                        Else
                            PuUnit = ""
                        End If
                        cell = NewRow.CreateCell(8)
                        If TINV.Rows(i)("數量") < 0 Then
                            cell.CellStyle = style_B1_Left_Amount_Bold_Number
                        Else
                            cell.CellStyle = style_B1_Left_Amount_Bold2
                        End If
                        ' Quantity is converted with ToString before FormatRound, while price and
                        ' subtotal are passed as they come from the row.
                        cell.SetCellValue(FormatRound(TINV.Rows(i)("數量").ToString, False, False))
                        cell = NewRow.CreateCell(9)
                        If TINV.Rows(i)("數量") < 0 Then
                            cell.CellStyle = style_B1_Left_Number_Left3
                        Else
                            cell.CellStyle = style_B1_Left_Number_Left2
                        End If
                        cell.SetCellValue(PuUnit)
                        cell = NewRow.CreateCell(10)
                        If TINV.Rows(i)("數量") < 0 Then
                            cell.CellStyle = style_B1_Left_Amount_Bold_Number
                        Else
                            cell.CellStyle = style_B1_Left_Amount_Bold2
                        End If
                        cell.SetCellValue(FormatRound(TINV.Rows(i)("單價"), False, False))
                        cell = NewRow.CreateCell(11)
                        If TINV.Rows(i)("數量") < 0 Then
                            cell.CellStyle = style_B1_Left_Amount_Bold_Number
                        Else
                            cell.CellStyle = style_B1_Left_Amount_Bold2
                        End If
                        cell.SetCellValue(FormatRound(TINV.Rows(i)("小計"), False, False))
                        wRate = Convert.ToDouble(TINV.Rows(i)("折扣").ToString()) / 100

                        cell = NewRow.CreateCell(12) '折扣%
                        If TINV.Rows(i)("數量") < 0 Then
                            cell.CellStyle = style_B1_Left_Amount_Bold_Number
                        Else
                            cell.CellStyle = style_B1_Left_Amount_Bold2
                        End If

                        ' ZeroSpace is given the fraction, 1 and an empty string; its result is
                        ' what the discount column shows.
                        cell.SetCellValue(ZeroSpace(wRate, 1, ""))

                        ' With costs enabled, average cost and gross profit are printed and added
                        ' to both Base and iv. Without it those totals stay zero and their columns
                        ' are hidden later.
                        If ckCosts.Checked = True Then
                            cell = NewRow.CreateCell(13)
                            If TINV.Rows(i)("數量") < 0 Then
                                cell.CellStyle = style_B1_Left_Amount_Bold_Number
                            Else
                                cell.CellStyle = style_B1_Left_Amount_Bold2
                            End If
                            cell.SetCellValue(FormatRound(TINV.Rows(i)("平均成本"), False, False))
                            cell = NewRow.CreateCell(14)
                            cell.CellStyle = style_B1_Left_Amount_Bold2
                            cell.SetCellValue(FormatRound(TINV.Rows(i)("毛利"), False, False))

                            ' Gross margin is profit divided by subtotal times 100, and a zero
                            ' subtotal is printed as '0%' so no division by zero occurs. Profit 30
                            ' on a subtotal of 120 gives 25, printed as '25%'.
                            If CDBL_X(TINV.Rows(i)("小計") & "") = 0 Then
                                cell = NewRow.CreateCell(15)
                                cell.CellStyle = style_B1_Left_Amount_Bold
                                cell.SetCellValue("0%")
                            Else
                                cell = NewRow.CreateCell(15)
                                cell.CellStyle = style_B1_Left_Amount_Bold
                                cell.SetCellValue(FormatRound(CDBL_X(TINV.Rows(i)("毛利") & "") / CDBL_X(TINV.Rows(i)("小計") & "") * 100, False, False).ToString & "%") '2009-09-09 修正小數點位數
                            End If

                            ' Remarks go to column 20 whenever ckPrnPs is checked, in both
                            ' branches, so they appear whether or not costs are printed.
                            If ckPrnPs.Checked Then
                                cell = NewRow.CreateCell(折扣欄)
                                cell.CellStyle = style_B1_Left_Number_Center2
                                cell.SetCellValue(TINV.Rows(i)("備註") & "")
                            End If
                            Base(13) += CDBL_X(TINV.Rows(i)("平均成本"))
                            Base(14) += CDBL_X(TINV.Rows(i)("毛利"))

                            iv(13) += CDBL_X(TINV.Rows(i)("平均成本"))
                            iv(14) += CDBL_X(TINV.Rows(i)("毛利"))

                        ElseIf ckPrnPs.Checked Then
                            cell = NewRow.CreateCell(折扣欄)
                            cell.CellStyle = style_B1_Left_Number_Center2
                            cell.SetCellValue(TINV.Rows(i)("備註"))
                        End If
                        '備註	庫存量	下單數	可用庫存量
                        If CkprnTBB005.Checked Then
                            cell = NewRow.CreateCell(16)
                            ' Stock at or below zero is shown in red; the other stock cells always
                            ' use the regular style.
                            If TINV.Rows(i)("庫存量") <= 0 Then
                                cell.CellStyle = style_B1_Left_Amount_Bold_Number
                            Else
                                cell.CellStyle = style_B1_Left_Amount_Bold2
                            End If

                            cell.SetCellValue(FormatRound(TINV.Rows(i)("庫存量"), False, False))
                            cell = NewRow.CreateCell(17)
                            cell.CellStyle = style_B1_Left_Amount_Bold2
                            cell.SetCellValue(FormatRound(TINV.Rows(i)("訂單未出"), False, False))

                            cell = NewRow.CreateCell(18)
                            cell.CellStyle = style_B1_Left_Amount_Bold2
                            cell.SetCellValue(FormatRound(TINV.Rows(i)("採購未到"), False, False))

                            cell = NewRow.CreateCell(19)
                            cell.CellStyle = style_B1_Left_Amount_Bold2
                            ' Available stock is stock minus the unshipped order quantity,
                            ' computed in Decimal. 50 in stock with 20 on open orders prints 30.
                            cell.SetCellValue(FormatRound(Convert.ToDecimal(TINV.Rows(i)("庫存量")) - Convert.ToDecimal(TINV.Rows(i)("訂單未出")), False, False))
                        End If


                        ' Memo lines appear only in detail mode with the memo option on. The memo
                        ' is split on carriage returns, and each non-blank piece gets its own row
                        ' in column 7 below the data row. String.Trim removes any line feed a
                        ' CR-LF line end leaves at the start of a piece.
                        If RadioButton2.Checked AndAlso CkMemo.Checked AndAlso TINV.Rows(i)("摘要") <> "" Then
                            Dim AT() As String = TINV.Rows(i)("摘要").ToString().Split(vbCr)

                            For ii = 0 To AT.Count() - 1
                                If Fun_App10.Trim(AT(ii).ToString.Trim) <> "" Then
                                    rindex = rindex + 1
                                    NewRow = sheet.CreateRow(rindex)
                                    cell = NewRow.CreateCell(7)
                                    cell.CellStyle = style_B1_Left_Center_Bold
                                    cell.SetCellValue(Fun_App10.Trim(AT(ii).ToString.Trim))
                                End If
                            Next
                        End If
                        ' The quantity sign sends each row to the sales or the returns counters.
                        ' Rows of 5 units for 500 and -2 units for -200 give R1=5, R2=500, R3=-2
                        ' and R4=-200, while Base(9) and Base(11) below hold the net values 3 and
                        ' 300.
                        If TINV.Rows(i)("數量") < 0 Then
                            R3 += TINV.Rows(i)("數量")
                            R4 += TINV.Rows(i)("小計")
                            R7 += TINV.Rows(i)("數量")
                            R8 += TINV.Rows(i)("小計")

                        Else
                            R1 += TINV.Rows(i)("數量")
                            R2 += TINV.Rows(i)("小計")
                            R5 += TINV.Rows(i)("數量")
                            R6 += TINV.Rows(i)("小計")

                        End If

                        ' Net totals take every row regardless of sign: group level in Base,
                        ' report level in iv.
                        Base(9) += TINV.Rows(i)("數量")
                        Base(11) += TINV.Rows(i)("小計")

                        iv(9) += TINV.Rows(i)("數量")
                        iv(11) += TINV.Rows(i)("小計")

                        tDB = tDB + 1
                        ' Moves on and creates the next row, so each data line (with any memo
                        ' rows) is followed by an empty row ready for either the next data line or
                        ' a subtotal.
                        rindex = rindex + 1
                        NewRow = sheet.CreateRow(rindex)

                        '顯示進度條
                        ProgressBar1.Value += 1

                        ' labs starts as the first row's grouping value and is later replaced only
                        ' when a subtotal is written for a change of group.
                        If labs.Trim = "" Then
                            labs = TINV.Rows(i)(chtxt())
                        End If
                        ' The last row always closes its group with a subtotal. For any other row,
                        ' the next row is checked for a change of grouping value.
                        If i = TINV.Rows.Count - 1 Then
                            '+++++++++++++++顯示合計
                            For a = 8 To Cellend
                                cell = NewRow.CreateCell(a)
                                If Base(9) < 0 Then
                                    cell.CellStyle = style_B1_Left_Number_C
                                Else
                                    cell.CellStyle = style_B1_Left_Number_Ca
                                End If
                            Next
                            cell = NewRow.GetCell(8)
                            cell.SetCellValue(FormatRound(Base(9), False, False))
                            cell = NewRow.GetCell(11)
                            cell.SetCellValue(FormatRound(Base(11), False, False))

                            If ckCosts.Checked = True Then
                                cell = NewRow.GetCell(13)
                                cell.SetCellValue(FormatRound(Base(13), False, False))
                                cell = NewRow.GetCell(14)
                                cell.SetCellValue(FormatRound(Base(14), False, False))
                            End If

                            Dim txt39 As String = ""
                            ' A sales/returns breakdown is added only when a group mixes both. The
                            ' sales part appears if sales are non-zero, the net differs from them
                            ' and the net is not zero. With R1=5 and R3=-2 the net is 3 and both
                            ' parts print; a group of only sales has a net equal to R1 and prints
                            ' nothing.
                            If R1 <> 0 AndAlso CDBL_X(Base(9)) <> CDBL_X(R1) AndAlso CDBL_X(Base(9)) <> 0 Then
                                txt39 += fw("銷售量：") & FormatRound(R1, False, False) & fw("　銷售金額：") & FormatRound(R2, False, False)
                            End If
                            ' Math.Abs(R3) is used directly as the condition, so any non-zero
                            ' returns quantity counts as True. Returns are shown as absolute
                            ' values, so R3=-2 prints 2.
                            If Math.Abs(R3) Then ' <> 0
                                If txt39 <> "" Then
                                    txt39 += "　"
                                End If
                                If CDBL_X(Math.Abs(Base(9))) <> CDBL_X(Math.Abs(R3)) AndAlso CDBL_X(Base(9)) <> 0 Then
                                    txt39 += fw("銷退量：") & FormatRound(Math.Abs(R3), False, False) & fw("　銷退金額：") & FormatRound(Math.Abs(R4), False, False)
                                End If
                            End If
                            ' The note goes into column 0 of the subtotal row, wrapped in
                            ' parentheses.
                            If txt39 <> "" Then
                                cell = NewRow.CreateCell(0)
                                If Base(9) < 0 Then
                                    cell.CellStyle = style_B1_Left_Number_Left
                                Else
                                    cell.CellStyle = style_B1_Left_Number_Center2
                                End If
                                cell.SetCellValue("(" & txt39 & ")")
                            End If

                            tDB = tDB + 2
                            ' Skipping two rows leaves one blank row between this subtotal and
                            ' whatever follows.
                            rindex = rindex + 2
                            NewRow = sheet.CreateRow(rindex)
                            '+++++++++++++++顯示合計
                        Else
                            '=================換頁的分類名稱 
                            TINV.Rows(i + 1)(chtxt()) = TINV.Rows(i + 1)(chtxt()) & ""
                            ' Compares the trimmed text of the current group key with the next
                            ' row's key. The line before writes the next key back joined with an
                            ' empty string, so it is held as text when compared.
                            If labs.Trim <> TINV.Rows(i + 1)(chtxt()).ToString.Trim Then
                                labs = TINV.Rows(i + 1)(chtxt())
                                For a = 8 To Cellend
                                    cell = NewRow.CreateCell(a)
                                    If Base(9) < 0 Then
                                        cell.CellStyle = style_B1_Left_Number_C
                                    Else
                                        cell.CellStyle = style_B1_Left_Number_Ca
                                    End If
                                Next
                                cell = NewRow.GetCell(8)
                                cell.SetCellValue(FormatRound(Base(9), False, False))
                                cell = NewRow.GetCell(11)
                                cell.SetCellValue(FormatRound(Base(11), False, False))

                                If ckCosts.Checked = True Then
                                    cell = NewRow.GetCell(13)
                                    cell.SetCellValue(FormatRound(Base(13), False, False))
                                    cell = NewRow.GetCell(14)
                                    cell.SetCellValue(FormatRound(Base(14), False, False))
                                End If

                                Dim txt39 As String = ""
                                If R1 <> 0 AndAlso CDBL_X(Base(9)) <> CDBL_X(R1) AndAlso CDBL_X(Base(9)) <> 0 Then
                                    txt39 += fw("銷售量：") & FormatRound(R1, False, False) & fw("　銷售金額：") & FormatRound(R2, False, False)
                                End If
                                If Math.Abs(R3) Then '<> 0
                                    If txt39 <> "" Then
                                        txt39 += "　"
                                    End If
                                    If CDBL_X(Math.Abs(Base(9))) <> CDBL_X(Math.Abs(R3)) AndAlso CDBL_X(Base(9)) <> 0 Then
                                        txt39 += fw("銷退量：") & FormatRound(Math.Abs(R3), False, False) & fw("　銷退金額：") & FormatRound(Math.Abs(R4), False, False)
                                    End If
                                End If
                                If txt39 <> "" Then
                                    cell = NewRow.CreateCell(0)
                                    If Base(9) < 0 Then
                                        cell.CellStyle = style_B1_Left_Number_Left
                                    Else
                                        cell.CellStyle = style_B1_Left_Number_Center2
                                    End If
                                    cell.SetCellValue("(" & txt39 & ")")
                                End If

                                ' Group totals and the sales/returns counters restart at zero for
                                ' the next group, while iv and R5 to R8 keep accumulating.
                                Base(9) = 0
                                Base(11) = 0
                                Base(13) = 0
                                Base(14) = 0
                                R1 = 0
                                R2 = 0
                                R3 = 0
                                R4 = 0
                                tDB = tDB + 2
                                rindex = rindex + 2
                                NewRow = sheet.CreateRow(rindex)
                            End If
                        End If
                    Next i

                    '+++++++++++++++顯示總合計
                    rindex = rindex + 1
                    ' After the final subtotal rindex has already moved two rows, so adding one
                    ' more leaves two blank rows above the grand total.
                    NewRow = sheet.CreateRow(rindex)

                    ' Unlike subtotals, the grand-total row styles every column from 0, so the
                    ' '合計' label in column 0 also gets the bordered total style. The color follows
                    ' the sign of the report's net quantity.
                    For a = 0 To Cellend
                        cell = NewRow.CreateCell(a)
                        If iv(9) < 0 Then
                            cell.CellStyle = style_B1_Left_Number_C
                        Else
                            cell.CellStyle = style_B1_Left_Number_Ca
                        End If
                    Next
                    cell = NewRow.GetCell(0)
                    cell.SetCellValue("合計")
                    ' Quantity and subtotal are always printed in the grand total; cost and profit
                    ' are printed only with costs enabled.
                    cell = NewRow.GetCell(8)
                    cell.SetCellValue(FormatRound(iv(9), False, False))
                    cell = NewRow.GetCell(11)
                    cell.SetCellValue(FormatRound(iv(11), False, False))

                    If ckCosts.Checked = True Then
                        cell = NewRow.GetCell(13)
                        cell.SetCellValue(FormatRound(iv(13), False, False))
                        cell = NewRow.GetCell(14)
                        cell.SetCellValue(FormatRound(iv(14), False, False))
                    End If

                    Dim txt99 As String = ""
                    ' The report-level breakdown follows the group rules except that sales must be
                    ' positive (R5 > 0) rather than merely non-zero. The note is placed on its own
                    ' row beneath the totals.
                    If R5 > 0 AndAlso CDBL_X(iv(9)) <> CDBL_X(R5) AndAlso CDBL_X(iv(9)) <> 0 Then
                        txt99 += fw("銷售量：") & FormatRound(R5, False, False) & fw("　銷售金額：") & FormatRound(R6, False, False)
                    End If
                    If Math.Abs(R7) > 0 Then '<> 0
                        If txt99 <> "" Then
                            txt99 += "　"
                        End If
                        If CDBL_X(Math.Abs(iv(9))) <> CDBL_X(Math.Abs(R7)) AndAlso CDBL_X(iv(9)) <> 0 Then
                            txt99 += fw("銷退量：") & FormatRound(Math.Abs(R7), False, False) & fw("　銷退金額：") & FormatRound(Math.Abs(R8), False, False)
                        End If
                    End If
                    If txt99 <> "" Then
                        rindex = rindex + 1
                        NewRow = sheet.CreateRow(rindex)
                        cell = NewRow.CreateCell(0)
                        If iv(9) < 0 Then
                            cell.CellStyle = style_B1_Left_Number_Left
                        Else
                            cell.CellStyle = style_B1_Left_Number_Center2
                        End If
                        cell.SetCellValue("(" & txt99 & ")")
                    End If

                    sheet.PrintSetup.PaperSize = 9      'A4紙
                    sheet.PrintSetup.Landscape = True   '橫向列印 
                    '水平置中
                    sheet.VerticallyCenter = False '置中列印
                    sheet.HorizontallyCenter = True '置中列印

                    '分頁列印
                    sheet.PrintSetup.FitWidth = 1
                    sheet.PrintSetup.FitHeight = 1
                    ' With FitToPage off, the FitWidth and FitHeight values of 1 are stored but
                    ' printing uses the 100% scale below.
                    sheet.FitToPage = False
                    sheet.PrintSetup.Scale = 100

                    '有格載線
                    sheet.DisplayGridlines = True
                    ' Gridlines show on screen but are not printed. The margins are 0.3 inch on
                    ' every side.
                    sheet.IsPrintGridlines = False
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)

                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)

                    ' Widths are in 1/256 of a character, so 6 * 256 is six characters. Every
                    ' column from 0 to Cellend gets this default before specific columns are set,
                    ' and a width of 0 hides a column.
                    For iiS As Integer = 0 To Cellend
                        sheet.SetColumnWidth(iiS, 6 * 256)
                    Next

                    ' Later width calls override earlier ones, so the grouping-kind switch at the
                    ' end wins over the mode settings for the columns it touches.
                    sheet.SetColumnWidth(0, 12 * 256)

                    sheet.SetColumnWidth(1, 9 * 256)
                    sheet.SetColumnWidth(2, 12 * 256) '顧客名稱
                    ' Detail mode shows the transaction columns and gives the item name 26
                    ' characters; summary mode narrows the item name to 22.
                    If RadioButton2.Checked = True Then
                        sheet.SetColumnWidth(3, 12 * 256) '銷售單號
                        sheet.SetColumnWidth(4, 12 * 256) '銷退單號
                        sheet.SetColumnWidth(5, 10 * 256)  '交易日期
                        sheet.SetColumnWidth(10, 8 * 256)  '單價
                        sheet.SetColumnWidth(8, 10 * 256)  '數量
                        sheet.SetColumnWidth(7, 26 * 256)
                        sheet.SetColumnWidth(12, 8 * 256)
                    Else
                        ' Summary mode hides sales number, return number, date and unit price by
                        ' giving them zero width; the values are still written to the cells, only
                        ' not shown.
                        sheet.SetColumnWidth(3, 0 * 256) '銷售單號
                        sheet.SetColumnWidth(4, 0 * 256) '銷退單號
                        sheet.SetColumnWidth(5, 0 * 256)  '交易日期
                        sheet.SetColumnWidth(10, 0 * 256)
                        sheet.SetColumnWidth(8, 10 * 256)  '數量
                        sheet.SetColumnWidth(7, 22 * 256)
                        sheet.SetColumnWidth(12, 8 * 256)
                    End If
                    sheet.SetColumnWidth(9, 10 * 256)  '單位
                    sheet.SetColumnWidth(6, 9 * 256)

                    sheet.SetColumnWidth(11, 10 * 256)  '小計(請款金額)  

                    If ckCosts.Checked Then
                        sheet.SetColumnWidth(13, 10 * 256)  '平均成本
                        sheet.SetColumnWidth(14, 10 * 256)  '毛利
                        sheet.SetColumnWidth(15, 10 * 256)  '毛利率
                    Else
                        sheet.SetColumnWidth(13, 0 * 256)  '平均成本
                        sheet.SetColumnWidth(14, 0 * 256)  '毛利
                        sheet.SetColumnWidth(15, 0 * 256)  '毛利率
                    End If
                    If CkprnTBB005.Checked Then
                        sheet.SetColumnWidth(16, 10 * 256)  '庫存量
                        sheet.SetColumnWidth(17, 10 * 256)  '訂單未出
                        sheet.SetColumnWidth(18, 10 * 256)  '採購未到
                        sheet.SetColumnWidth(19, 13 * 256)  '庫存-訂單量
                    Else
                        sheet.SetColumnWidth(16, 0 * 256)  '庫存量
                        sheet.SetColumnWidth(17, 0 * 256)  '訂單未出
                        sheet.SetColumnWidth(18, 0 * 256)  '採購未到
                        sheet.SetColumnWidth(19, 0 * 256)  '庫存-訂單量
                    End If

                    ' The grouping kind hides one more column: kind 0 hides column 2, 1 hides
                    ' column 1, 2 hides column 3, 3 hides column 5 and 10 hides column 7. Kinds 4
                    ' to 8, 9 and any other value change nothing.
                    Select Case ComboBoxkind.SelectedValue '分類方式  
                        Case "0"
                            sheet.SetColumnWidth(2, 0 * 256)
                        Case "1"
                            sheet.SetColumnWidth(1, 0 * 256)
                        Case "2"
                            sheet.SetColumnWidth(3, 0 * 256)
                        Case "3"
                            sheet.SetColumnWidth(5, 0 * 256)
                        Case "4", "5", "6", "7", "8"
                        Case "10"
                            sheet.SetColumnWidth(7, 0 * 256)
                    End Select

                    ' The workbook is serialized into the memory stream and its bytes copied out,
                    ' so the file on disk is created only after the whole sheet has been built
                    ' without error.
                    QQ.Write(ms)
                    ms.Flush()
                    ms.Position = 0
                    Dim b() As Byte = ms.ToArray()
                    ' The file name is the current time to the millisecond ('yyyyMMddHHmmssfff',
                    ' 17 digits) under Apppath's TEMP folder. FileMode.Create overwrites a file of
                    ' the same name, and the folder must already exist or FileStream throws.
                    Dim xfile As String = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    Dim fs As New System.IO.FileStream(xfile, IO.FileMode.Create)
                    fs.Write(b, 0, b.Length)
                    fs.Flush()
                    fs.Close()
                    Dim tmpErr As String = ""
                    ' A False result from pub_open_prnExcel is raised with the message it returned
                    ' in tmpErr.
                    If pub_open_prnExcel(X1, xfile, tmpErr) = False Then
                        Err.Description = tmpErr
                        Err.Raise(1)
                    End If
                Catch ex2 As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
            Else
                ' The no-data message goes through the same outer Catch and ShowMsg path as real
                ' failures.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
            Exit Sub
        Catch ex As Exception
            ' ShowMsg receives the form, the exception and the Err object; the Finally block still
            ' runs after Exit Sub.
            Call ShowMsg(Me, ex, Err, "", True)
            Exit Sub
        Finally
            ' Runs after success, no data and failure alike: it restores both buttons, hides the
            ' progress bar and disposes TINV.
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            TINV.Dispose()
            GC.Collect()
        End Try
    End Sub

End Class
