''' <summary>
''' Builds a bills-payable detail report as an Excel .xls file from filters the user picks. On load
''' the form fills the branch, issuing-bank and status drop-downs and fills both date boxes with a
''' default date. The date check box uses its Tag to decide whether the date range filters the
''' expected cash date or the issue date. Clicking Button1 validates the filters, logs the search
''' and runs one SQL query over TBB162 left-joined to TBA166. If rows come back, it writes title
''' rows, a heading row and one row per cheque into an NPOI workbook, saves it under the TEMP folder
''' beneath Apppath and hands it to pub_open_prnExcel; the buttons are restored whatever the
''' outcome.
''' </summary>
Public Class prnBillspayableList

    ''' <summary>
    ''' Prepares the form before first use. The drop-downs filled here supply the SelectedValue
    ''' codes that Button1_Click turns into WHERE clauses, so their value columns must match the
    ''' TBB162 columns they filter.
    ''' </summary>
    Private Sub prnBillspayableList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        ' When titletype is true, the caption is prefixed with the form's Name in square brackets.
        ' Button1_Click strips that same bracketed prefix off again before logging the search.
        Me.Text = IIf(titletype, "[" & Name & "]", "") & Me.Text
        SetFontSize(Me)

        '先把據點選單準備好
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), 3, , , LabWarehouse)
        ' The branch list is loaded by the ComboLists call above from the query that
        ' fun_ComboWarehouseTSQL("B") builds. PuWarehouse is preselected, so the report starts out
        ' filtered to that branch.
        ComboWarehouse.SelectedValue = PuWarehouse
        ' Both date boxes start at Cdays(), so the range is non-blank by default. The "at least
        ' one condition" check in Button1_Click therefore passes unless the user clears them.
        TxtDay1.Text = Cdays()  '初始設定值
        TxtDay2.Text = Cdays()  '初始設定值
        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor

        Dim sSQL As String = ""
        ' In the bank list the value is A01, the same key that TBB162.C12 joins to in the report
        ' query. The shown text is the trimmed C01 followed by a space and C02.
        sSQL = "select A01 as cNO,rtrim(C01)+' '+C02 as cText from TBA166 order by A01"
        ComboLists(ComboC12, sSQL, 3) '先把列印要顯示的屬性選單準備好

        ' Three fixed status choices. An empty value means no status filter, while "A" and "E" are
        ' matched against TBB162.C11. New String(2) gives indexes 0 to 2, i.e. three slots.
        Dim MyValue() As String = New String(2) {}
        Dim MyText() As String = New String(2) {}

        MyValue(0) = ""
        MyText(0) = "不區分"

        MyValue(1) = "A"
        MyText(1) = "兌現"

        MyValue(2) = "E"
        MyText(2) = "尚未兌現"

        '將選項存入其下拉選單內容
        ComboListsNotDB(ComboC11, MyValue, MyText)

        ms_ttf(Me, "微軟正黑體")
    End Sub

    ''' <summary>
    ''' Disposing on close releases the form and its controls, so a closed instance cannot be shown
    ''' again.
    ''' </summary>
    Private Sub prnAccountschedule_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose() '釋放資源
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking a date box opens the shared date picker seeded with the box's current text
    ''' and writes back whatever the picker returns.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "")
    End Sub

    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "")
    End Sub

    ''' <summary>
    ''' Generates the report. All work sits in one Try, so any failure, including the deliberate
    ''' Err.Raise calls, ends in a single message box. The Finally always shows the buttons and
    ''' hides the progress bar again, including after the early Exit Sub when no rows match.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click

        Dim dtA01 As New DataTable
        Dim dtA06 As New DataTable
        Dim strExc2 As String = ""
        Dim strSuperSQL As New System.Text.StringBuilder
        ' Last zero-based column index of the report. Title rows are merged from column 0 to 6,
        ' which spans the seven data columns written below.
        Dim all_width As Integer = 6

        Try

            ' The run stops only when all five filters are blank. SelectedValue is compared as
            ' Object, so a combo whose SelectedValue is Nothing also counts as blank here and in
            ' the filters below. The Description set first is carried by Err.Raise and shown by
            ' the Catch as ex.Message.
            If TxtDay1.Text.Trim = "" And TxtDay2.Text.Trim = "" And ComboWarehouse.SelectedValue = "" And ComboC11.SelectedValue = "" And ComboC12.SelectedValue = "" Then
                Err.Description = "請至少輸入一個條件"
                Err.Raise(1)
            End If
            '暫時把按鈕隱藏起來
            Button1.Visible = False
            ' Both buttons are hidden while the report is built, so a second click cannot start
            ' another run; the Finally block shows them again.
            Button2.Visible = False

            '進度條
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            '表頭
            Dim all_id As String
            Dim all_date As String
            all_id = ""

            Dim sTitle As String = ""
            Dim all As Boolean = TIT_AD(ComboWarehouse, all_id)
            ' The report title is passed through fw before it goes into the first row, like every
            ' fixed heading text written on the sheet.
            all_date = fw("《 應 付 票 據 明 細 表 》")

            '據點及日期區間條件
            Dim sCondition1 As String
            sCondition1 = ""
            ' Builds the search summary as "label:value|" pairs, e.g.
            ' 據點:A|日期區間:d1~d2|開票銀行:|目前狀況:不區分. The branch pair is included only while the branch
            ' combo is visible.
            If ComboWarehouse.Visible Then sCondition1 = sCondition1 & "據點:" & ComboWarehouse.Text & "|"
            sCondition1 = sCondition1 & "日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text & "|"
            sCondition1 = sCondition1 & "開票銀行:" & ComboC12.Text & "|"
            sCondition1 = sCondition1 & "目前狀況:" & ComboC11.Text & "|"
            ' The date pair is always appended, so the string always ends in "|" and this
            ' Substring drops exactly that final separator.
            If sCondition1.Trim <> "" Then sCondition1 = sCondition1.Substring(0, sCondition1.Length - 1)
            '紀錄操作記錄
            Call ReportSearch(Name, Text.Replace("[" & Name & "]", ""), sCondition1)

            '撈要列印的明細資料
            strSuperSQL.Clear()
            ' The column aliases here are the names the row loop reads back. Renaming an alias
            ' means changing the matching row(...) lookup as well.
            strSuperSQL.AppendLine("Select a.C01 as 開票日期,b.C01 as 開票銀行,a.C03 as 預計兌現日期,a.C02 as 票據到期日,a.C08 as 支票金額,a.C15 as 支票號碼,")
            ' Ft_IIF turns the condition into a SQL conditional expression. C11 = 'A' shows as
            ' cashed, and every other code, including "E", shows as not yet cashed.
            strSuperSQL.AppendLine(Ft_IIF("a.C11='A'", "'兌現'", "'尚未兌現'") + " as 目前狀況,a.C25 as 備註")
            ' The left join keeps cheques whose C12 has no matching bank in TBA166; for those the
            ' bank column comes back empty.
            strSuperSQL.AppendLine("from (TBB162 a left join TBA166 b on a.C12=b.A01)")
            ' "where 1=1" lets each optional filter below be appended as "and ..." without
            ' tracking whether it is the first condition.
            strSuperSQL.AppendLine("where 1=1")
            ' The date range applies only when both boxes hold text. If either one is blank, the
            ' date filter is dropped entirely; when applied, between includes both end values.
            If TxtDay1.Text.Trim <> "" And TxtDay2.Text.Trim <> "" Then
                ' Tag "A" (box ticked) filters on C03, the expected cash date. Any other Tag,
                ' including one never set by ckDate_CheckedChanged, filters on C01, the issue
                ' date.
                If ckDate.Tag = "A" Then
                    ' Single quotes in the typed text are doubled so the value stays inside its
                    ' SQL string literal.
                    strSuperSQL.AppendLine("and a.C03 between '" & TxtDay1.Text.Replace("'", "''") & "' and '" & TxtDay2.Text.Replace("'", "''") & "'")
                Else
                    strSuperSQL.AppendLine("and a.C01 between '" & TxtDay1.Text.Replace("'", "''") & "' and '" & TxtDay2.Text.Replace("'", "''") & "'")
                End If
            End If
            ' Each remaining filter is added only for a non-empty value: C27 for branch, C11 for
            ' status and C12 for bank.
            If ComboWarehouse.SelectedValue <> "" Then
                strSuperSQL.AppendLine("and a.C27='" & Convert.ToString(ComboWarehouse.SelectedValue).Replace("'", "''") & "'")
            End If

            If ComboC11.SelectedValue <> "" Then
                strSuperSQL.AppendLine("and a.C11='" & Convert.ToString(ComboC11.SelectedValue).Replace("'", "''") & "'")
            End If

            If ComboC12.SelectedValue <> "" Then
                strSuperSQL.AppendLine("and a.C12='" & Convert.ToString(ComboC12.SelectedValue).Replace("'", "''") & "'")
            End If

            strSuperSQL.AppendLine("order by a.C01")
            ' The query result is checked only by its row count below. The error text returned in
            ' strExc2 is not consulted.
            dtA06 = AdoConn1.GetDataTable(AdoConn1, strSuperSQL.ToString, strExc2)

            ' With no rows the user gets a message and the method exits; the Finally block still
            ' restores the buttons.
            If dtA06.Rows.Count = 0 Then
                MsgBox_fw("無相關資料", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            '宣告物件
            Dim MyWorkBook As NPOI.HSSF.UserModel.HSSFWorkbook = New NPOI.HSSF.UserModel.HSSFWorkbook()
            Dim MemoryStream1 As New System.IO.MemoryStream()
            Dim MySheet As NPOI.HSSF.UserModel.HSSFSheet = CType(MyWorkBook.CreateSheet(), NPOI.HSSF.UserModel.HSSFSheet)
            Dim format As NPOI.HSSF.UserModel.HSSFDataFormat = CType(MyWorkBook.CreateDataFormat(), NPOI.HSSF.UserModel.HSSFDataFormat)
            Dim format4 As NPOI.HSSF.UserModel.HSSFDataFormat = CType(MyWorkBook.CreateDataFormat(), NPOI.HSSF.UserModel.HSSFDataFormat)
            '字型
            Dim font_T As NPOI.SS.UserModel.IFont = MyWorkBook.CreateFont()
            Call fun_excel_font(font_T, 16, True)

            Dim font1 As NPOI.SS.UserModel.IFont = MyWorkBook.CreateFont()
            Call fun_excel_font(font1, 10, True)

            Dim font2 As NPOI.SS.UserModel.IFont = MyWorkBook.CreateFont()
            Call fun_excel_font(font2, 12)

            Dim font3 As NPOI.SS.UserModel.IFont = MyWorkBook.CreateFont()
            Call fun_excel_font(font3, 10)

            Dim font4 As NPOI.SS.UserModel.IFont = MyWorkBook.CreateFont()
            Call fun_excel_font(font4, 12)

            Dim font11 As NPOI.SS.UserModel.IFont = MyWorkBook.CreateFont()
            Call fun_excel_fontBarcod(font11, 10, False)

            Dim fontF As NPOI.SS.UserModel.IFont = MyWorkBook.CreateFont()
            Call fun_excel_font(fontF, 10, True)

            Dim font15 As NPOI.SS.UserModel.IFont = MyWorkBook.CreateFont()
            Call fun_excel_font(font15, 12)
            font15.Color = NPOI.HSSF.Util.HSSFColor.RED.index

            '儲存格樣式
            Dim myStyle1 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center  '靠中對齊
            myStyle1.SetFont(font_T)

            Dim myStyle2 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left  '靠左對齊
            myStyle2.SetFont(font1)

            Dim myStyle2_1 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle2_1.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle2_1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle2_1.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle2_1.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle2_1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle2_1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left  '靠左對齊
            myStyle2_1.SetFont(font1)

            Dim myStyle2_2 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle2_2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle2_2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left  '靠左對齊
            ' FormatData supplies the format string; GetFormat registers it in the workbook and
            ' returns the index that a style's DataFormat needs.
            myStyle2_2.DataFormat = format.GetFormat(FormatData())
            myStyle2_2.SetFont(font1)

            Dim myStyle3 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right  '靠右對齊
            myStyle3.SetFont(font1)

            Dim myStyle3_1 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle3_1.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle3_1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle3_1.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle3_1.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle3_1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle3_1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right  '靠右對齊
            myStyle3_1.SetFont(font1)

            Dim myStyle3_2 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle3_2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle3_2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right  '靠右對齊
            myStyle3_2.DataFormat = format.GetFormat(FormatData())
            myStyle3_2.SetFont(font1)

            Dim myStyle4 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center  '靠中對齊
            myStyle4.SetFont(font1)

            Dim myStyle51 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle51.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle51.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle51.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle51.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle51.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle51.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center  '靠中對齊
            myStyle51.SetFont(fontF)

            Dim myStyle5 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle5.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle5.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right  '靠右對齊
            myStyle5.SetFont(fontF)

            Dim myStyle5_2 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle5_2.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_2.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_2.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_2.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle5_2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left  '靠左對齊
            myStyle5_2.SetFont(fontF)

            Dim myStyle5_3 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle5_3.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_3.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_3.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_3.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle5_3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center  '靠中對齊
            myStyle5_3.SetFont(fontF)

            Dim myStyle5_1 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle5_1.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_1.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_1.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle5_1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left  '靠左對齊
            myStyle5_1.SetFont(font3)

            Dim myStyle5_4 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle5_4.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_4.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle5_4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle5_4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left  '靠左對齊
            myStyle5_4.SetFont(font4)

            Dim myStyle6_1 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle6_1.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle6_1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle6_1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left  '靠左對齊
            myStyle6_1.DataFormat = format.GetFormat(FormatData())
            myStyle6_1.SetFont(font1)

            Dim myStyle6 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle6.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Bottom
            myStyle6.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left  '靠左對齊
            myStyle6.SetFont(font2)

            Dim myStyle6_2 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle6_2.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle6_2.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle6_2.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle6_2.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle6_2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle6_2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right  '靠右對齊
            myStyle6_2.SetFont(font3)

            Dim myStyle8 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle8.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
            myStyle8.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle8.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            myStyle8.SetFont(font3)

            Dim myStyle9 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle9.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
            myStyle9.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle9.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            myStyle9.DataFormat = format.GetFormat(FormatData())
            myStyle9.SetFont(font1)

            Dim myStyle9_1 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle9_1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
            myStyle9_1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle9_1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            myStyle9_1.DataFormat = format.GetFormat(FormatData())
            myStyle9_1.SetFont(font1)

            Dim myStyle9_ As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle9_.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
            myStyle9_.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle9_.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            myStyle9_.DataFormat = format.GetFormat(FormatData())
            myStyle9_.SetFont(fontF)

            Dim myStyle9_R As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle9_R.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
            myStyle9_R.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle9_R.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            myStyle9_R.DataFormat = format.GetFormat(FormatData())
            myStyle9_R.SetFont(font15)

            Dim myStyle10 As NPOI.HSSF.UserModel.HSSFCellStyle = CType(MyWorkBook.CreateCellStyle(), NPOI.HSSF.UserModel.HSSFCellStyle)
            myStyle10.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            myStyle10.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            myStyle10.SetFont(font11)

            Dim MyRow As NPOI.HSSF.UserModel.HSSFRow
            Dim MyCell As NPOI.HSSF.UserModel.HSSFCell
            '由第0列開始寫
            Dim iX As Integer = 0

            MyRow = CType(MySheet.CreateRow(iX), NPOI.HSSF.UserModel.HSSFRow)
            ' The progress bar is sized to one step per data row.
            ProgressBar1.Maximum = dtA06.Rows.Count
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0

            '表頭
            MyRow = CType(MySheet.CreateRow(iX), NPOI.HSSF.UserModel.HSSFRow)
            MyCell = CType(MyRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
            '**請注意請注意請注意** 用fw方式寫入    2020-12-28
            MyCell.CellStyle = CType(myStyle1, NPOI.SS.UserModel.ICellStyle)
            MyCell.SetCellValue(all_date)
            ' Merges row 0 from column 0 to all_width so the title spans the whole table.
            setCellDataType(MySheet, iX, 0, iX, all_width)      '合併儲存格

            iX += 1
            MyRow = CType(MySheet.CreateRow(iX), NPOI.HSSF.UserModel.HSSFRow)
            MyCell = CType(MyRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
            '**請注意請注意請注意** 用fw方式寫入    2020-12-28
            MyCell.CellStyle = CType(myStyle2, NPOI.SS.UserModel.ICellStyle)
            MyCell.SetCellValue(fw("據點:") & fw(ComboWarehouse.Text))
            setCellDataType(MySheet, iX, 0, iX, all_width)      '合併儲存格
            iX += 1
            MyRow = CType(MySheet.CreateRow(iX), NPOI.HSSF.UserModel.HSSFRow)
            ' The range label is ckDate's current caption, so the sheet names whichever date the
            ' filter used, e.g. 開票日期:d1~d2.
            sTitle = ckDate.Text & ":" & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim
            MyCell = CType(MyRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
            '**請注意請注意請注意** 用fw方式寫入    2020-12-28
            MyCell.CellStyle = CType(myStyle2, NPOI.SS.UserModel.ICellStyle)
            MyCell.SetCellValue(sTitle)
            ' The third row is split in two: columns 0 to 2 hold the date range, and columns 3 to
            ' 6 hold the right-aligned print date.
            setCellDataType(MySheet, iX, 0, iX, 2)       '合併儲存格
            sTitle = fw("列印日期:") & Cdays()
            MyCell = CType(MyRow.CreateCell(3), NPOI.HSSF.UserModel.HSSFCell)
            '**請注意請注意請注意** 用fw方式寫入    2020-12-28
            MyCell.CellStyle = CType(myStyle3, NPOI.SS.UserModel.ICellStyle)
            MyCell.SetCellValue(sTitle)
            setCellDataType(MySheet, iX, 3, iX, all_width)         '合併儲存格
            iX += 1
            MyRow = CType(MySheet.CreateRow(iX), NPOI.HSSF.UserModel.HSSFRow)
            '**請注意請注意請注意** 用fw方式寫入    2020-12-28
            MyCell = CType(MyRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
            MyCell.CellStyle = CType(myStyle5_2, NPOI.SS.UserModel.ICellStyle)
            MyCell.SetCellValue(fw("開票日期"))
            MyCell = CType(MyRow.CreateCell(1), NPOI.HSSF.UserModel.HSSFCell)
            MyCell.CellStyle = CType(myStyle5_2, NPOI.SS.UserModel.ICellStyle)
            MyCell.SetCellValue(fw("開票銀行"))
            MyCell = CType(MyRow.CreateCell(2), NPOI.HSSF.UserModel.HSSFCell)
            MyCell.CellStyle = CType(myStyle5_2, NPOI.SS.UserModel.ICellStyle)
            MyCell.SetCellValue(fw("兌現日期"))
            MyCell = CType(MyRow.CreateCell(3), NPOI.HSSF.UserModel.HSSFCell)
            MyCell.CellStyle = CType(myStyle5_2, NPOI.SS.UserModel.ICellStyle)
            MyCell.SetCellValue(fw("票據到期日"))
            MyCell = CType(MyRow.CreateCell(4), NPOI.HSSF.UserModel.HSSFCell)
            MyCell.CellStyle = CType(myStyle5_2, NPOI.SS.UserModel.ICellStyle)
            MyCell.SetCellValue(fw("支票金額"))
            MyCell = CType(MyRow.CreateCell(5), NPOI.HSSF.UserModel.HSSFCell)
            MyCell.CellStyle = CType(myStyle5_2, NPOI.SS.UserModel.ICellStyle)
            MyCell.SetCellValue(fw("支票號碼"))
            MyCell = CType(MyRow.CreateCell(6), NPOI.HSSF.UserModel.HSSFCell)
            MyCell.CellStyle = CType(myStyle5_2, NPOI.SS.UserModel.ICellStyle)
            MyCell.SetCellValue(fw("目前狀況"))
            ' Writes one sheet row per result row, in the issue-date order set by ORDER BY a.C01.
            For Each row In dtA06.Rows
                iX += 1
                MyRow = CType(MySheet.CreateRow(iX), NPOI.HSSF.UserModel.HSSFRow)

                MyCell = CType(MyRow.CreateCell(0), NPOI.HSSF.UserModel.HSSFCell)
                MyCell.CellStyle = CType(myStyle5_1, NPOI.SS.UserModel.ICellStyle)
                MyCell.SetCellValue(row("開票日期"))

                MyCell = CType(MyRow.CreateCell(1), NPOI.HSSF.UserModel.HSSFCell)
                MyCell.CellStyle = CType(myStyle6_2, NPOI.SS.UserModel.ICellStyle)
                MyCell.SetCellValue(row("開票銀行"))

                MyCell = CType(MyRow.CreateCell(2), NPOI.HSSF.UserModel.HSSFCell)
                MyCell.CellStyle = CType(myStyle5_1, NPOI.SS.UserModel.ICellStyle)
                MyCell.SetCellValue(row("預計兌現日期"))

                MyCell = CType(MyRow.CreateCell(3), NPOI.HSSF.UserModel.HSSFCell)
                MyCell.CellStyle = CType(myStyle5_1, NPOI.SS.UserModel.ICellStyle)
                MyCell.SetCellValue(row("票據到期日"))

                MyCell = CType(MyRow.CreateCell(4), NPOI.HSSF.UserModel.HSSFCell)
                MyCell.CellStyle = CType(myStyle6_2, NPOI.SS.UserModel.ICellStyle)
                ' The amount goes through FormatRound before being written, and is right-aligned
                ' like the bank column.
                MyCell.SetCellValue(FormatRound(row("支票金額")))                       '20220214

                MyCell = CType(MyRow.CreateCell(5), NPOI.HSSF.UserModel.HSSFCell)
                MyCell.CellStyle = CType(myStyle5_1, NPOI.SS.UserModel.ICellStyle)
                MyCell.SetCellValue(row("支票號碼"))

                MyCell = CType(MyRow.CreateCell(6), NPOI.HSSF.UserModel.HSSFCell)
                MyCell.CellStyle = CType(myStyle5_1, NPOI.SS.UserModel.ICellStyle)
                ' The last column combines status and remark. With status 兌現 and remark X the cell
                ' reads 兌現；X; a blank or all-space remark leaves just the status.
                If Trim(row("備註")) = "" Then
                    MyCell.SetCellValue(row("目前狀況"))
                Else
                    MyCell.SetCellValue(row("目前狀況") + "；" + row("備註"))
                End If
            Next
            ' Print setup: landscape, centred horizontally, 0.3 margins on every side, and grid
            ' lines shown on screen but not printed. FitToPage is off, so FitWidth and FitHeight
            ' have no effect and output stays at 100% scale.
            MySheet.PrintSetup.PaperSize = 9
            '設定為橫向列印
            MySheet.PrintSetup.Landscape = True
            MySheet.VerticallyCenter = False
            MySheet.HorizontallyCenter = True

            MySheet.PrintSetup.FitWidth = 1
            MySheet.PrintSetup.FitHeight = 1
            MySheet.FitToPage = False
            MySheet.PrintSetup.Scale = 100
            MySheet.DisplayGridlines = True
            MySheet.IsPrintGridlines = False
            MySheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
            MySheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
            MySheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
            MySheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)
            ' Column widths are in 1/256 of a character width, so 14 * 256 makes each of the seven
            ' columns 14 characters wide.
            MySheet.SetColumnWidth(0, 14.0 * 256)
            MySheet.SetColumnWidth(1, 14.0 * 256)
            MySheet.SetColumnWidth(2, 14.0 * 256)
            MySheet.SetColumnWidth(3, 14.0 * 256)
            MySheet.SetColumnWidth(4, 14.0 * 256)
            MySheet.SetColumnWidth(5, 14.0 * 256)
            MySheet.SetColumnWidth(6, 14.0 * 256)


            ' ToArray below copies the whole buffer regardless of Position, so the bytes written
            ' to the file are the complete workbook.
            MyWorkBook.Write(MemoryStream1)
            MemoryStream1.Flush()
            MemoryStream1.Position = 0

            Dim sFilePath As String = ""
            Dim MyData As Byte() = MemoryStream1.ToArray()

            ' The file name is the current time from year down to milliseconds, 17 digits, so
            ' repeated exports get distinct names unless two fall in the same millisecond. The
            ' TEMP folder must already exist under Apppath; otherwise the FileStream throws and
            ' the Catch reports it.
            sFilePath = Apppath & String.Format("\TEMP\{0}.xls", Strings.Format(Now, "yyyyMMddHHmmssfff"))

            Dim fs As New System.IO.FileStream(sFilePath, System.IO.FileMode.Create)
            fs.Write(MyData, 0, MyData.Length)
            fs.Flush()
            fs.Close()

            Dim strExc4 As String = ""
            ' pub_open_prnExcel signals failure through its return value and fills strExc4. That
            ' text is re-raised so it appears in the same Catch message box.
            If Not pub_open_prnExcel(X1, sFilePath, strExc4) Then
                Err.Description = strExc4
                Err.Raise(1)
            End If

        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            '再把按鈕放出來
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            GC.Collect()
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the caption and Tag in step: ticked gives Tag "A" and the cash-date caption, unticked
    ''' gives Tag "B" and the issue-date caption. Button1_Click reads Tag to pick the SQL column and
    ''' Text for the sheet's range label.
    ''' </summary>
    Private Sub ckDate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckDate.CheckedChanged
        If ckDate.Checked Then
            ckDate.Text = fw("兌現日期")
            ckDate.Tag = "A"
            ckDate.ForeColor = Color.Black
        Else
            ckDate.Text = fw("開票日期")
            ckDate.Tag = "B"
            ckDate.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Opens this report's help topic through frmHelp.gHelp.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp("ACC3-2-2")
    End Sub
End Class
