' Builds an accounts-payable report for a date range and writes it to an .xls workbook that is
' then opened for printing. subPrn2 reads the form's filter controls to build one SQL text. When
' rbC02 is checked, that text is a UNION ALL of rows from TBB014, optionally negated rows from
' TBB016, and prefixed rows from TBB167 and TBB022, each joined to TBA006 and tagged with a cType
' code. Otherwise it is a single query over TBB009R joined to TBA037. The result is filtered and
' sorted in memory, and NPOI then writes title rows, a header row, one row per record and a totals
' row. The action buttons are hidden while it runs and restored in the Finally block whether or
' not an error occurred.
Imports DorroVia.MLogin
Imports System.Text
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Partial Public Class prnAPLIst
    Inherits Form

    ''' <summary>
    ''' Runs the whole export in one pass: query, in-memory filtering and sorting, workbook layout,
    ''' file save and open. Every error, including an empty result, is raised into the outer Catch
    ''' so ShowMsg reports it.
    ''' </summary>
    Private Sub subPrn2()
        Dim sSql As String, sH2 As String, sTitle As String
        Dim iCol As String, i As Integer
        Dim dt As New DataTable
        Dim sText As String
        ' Only indexes 5, 6 and 7 are used, as running totals of the payable, paid and unpaid
        ' columns that end up in the totals row.
        Dim arrGs(8) As Double
        Dim sb As New System.Text.StringBuilder
        Try
            ' The buttons and the link are hidden so the export cannot be started again while it
            ' runs; the Finally block shows them again.
            Button1.Visible = False
            Button2.Visible = False
            LinkLabel1.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData()

            '--欄位標題                 
            Dim tmpCoin As String = ""
            ' tmpCoin starts empty and is passed to TIT_AD with the warehouse combo; whatever it
            ' holds afterwards is appended to the second title line.
            TIT_AD(ComboWarehouse, tmpCoin)

            Dim tmpCName As String = ""
            ' rbC04 selects the customer label for the report title; any other choice uses the
            ' vendor label.
            If rbC04.Checked Then
                tmpCName = fw("顧客")
            Else
                tmpCName = fw("廠商")
            End If
            sH2 = tmpCName + fw("《 應付帳款表 》") + tmpCoin '標題2
            CreateTemp(AdoConn1)

            ' When no store name is configured, the title row carries a prompt to enter the
            ' company name in settings instead.
            sTitle = IIf(PuStoreName.Trim() = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim())

            ' rbC02 chooses the vendor path: up to four SELECTs joined by UNION ALL into sb. In a
            ' UNION the column names come from the first SELECT, so every later SELECT must keep
            ' the same column order. The export reads the names C16, C17, Balance, cType and the
            ' two vendor-number columns from it.
            If rbC02.Checked Then
                sSql = " Select a.A01,a.C01,a.C02,'['+rtrim(a.C02)+']'+b.C02 as C02N,"
                ' Balance is payable minus paid, e.g. C16 1000 and C17 400 give 600.
                sSql = sSql & "a.C16,a.C17,(a.C16-a.C17) as Balance,"
                ' b.C05 and b.C06 are combined into one cellphone column through Ft_IIF
                ' expressions, the same way in every SELECT. cType '1' tags these rows for the
                ' ComboType filter and the export.
                sSql = sSql & Ft_IIF("rtrim(b.C05)=''", "''", "b.C05+' '") & "+" & Ft_IIF("rtrim(b.C06)=''", "''", "b.C06") & " as cellphone,a.C09 as Ps ,'1' as cType,a.C15 as 廠商單號,a.C23 as 廠商發票,b.C21,b.C22"
                sSql = sSql & " from TBB014 a left join TBA006 b on a.C02=b.A01"
                sSql = sSql & " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                sSql = sSql & " and " & SqlInsert(TxtDay2.Text, False) & ""
                ' ComboC23 'Y' keeps only rows with a non-empty C23 and 'N' only rows with an
                ' empty one; any other value adds no condition. The later SELECTs answer 'Y' with
                ' 1=0, so that choice leaves only TBB014 rows.
                Select Case ComboC23.SelectedValue
                    Case "Y" : sSql = sSql & " and a.C23<>''"
                    Case "N" : sSql = sSql & " and a.C23=''"
                End Select
                If txtC02.Text.Trim <> "" Then
                    ' txtC02 narrows each SELECT on this path to one party code in column C02.
                    sSql &= String.Format("and a.C02 ={0}", SqlInsert(txtC02.Text.Trim() & "", False))
                End If
                ' The warehouse filter hits a different column in each source table: C18 here,
                ' then C13, C04 and C09 below, and C43 on the other path.
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then
                    sSql = sSql & String.Format("and a.C18 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                End If
                '關鍵字范圍
                If txtKW.Text.Trim <> "" Then
                    ' Ft_Like is called with ' And(' first and 'or' afterwards, and the closing
                    ' ')' is appended after the last call. The keyword therefore matches if any
                    ' listed column matches, while the group still combines with the other
                    ' conditions by AND.
                    sSql = sSql & Ft_Like(" And(", "b.C01", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C02", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C05", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C06", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C07", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "a.A01", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "a.C09", txtKW.Text) & ")"
                End If
                ' Unless cKprn0 is checked, rows whose payable amount is zero or negative are left
                ' out; each SELECT tests its own amount column.
                If cKprn0.Checked = False Then sSql = sSql & " and a.C16 > 0 "
                sb.AppendLine(sSql)

                ' CheckBox1 adds returns from TBB016, tagged cType '2'.
                If CheckBox1.Checked Then
                    sb.AppendLine("union all")
                    sSql = " Select a.A01,a.C01,a.C02,'['+rtrim(a.C02)+']'+b.C02 as C02N,"
                    ' Amounts are negated so returns reduce the totals. C11 300 and C12 100 give
                    ' -300 and -100, and a Balance of 100-300 = -200, the same as (-C11)-(-C12).
                    sSql = sSql & "-a.C11,-a.C12,(a.C12-a.C11) as Balance,"
                    ' Columns with no source in TBB016 are filled with empty strings so the column
                    ' count and order match the first SELECT.
                    sSql = sSql & Ft_IIF("rtrim(b.C05)=''", "''", "b.C05+' '") & "+" & Ft_IIF("rtrim(b.C06)=''", "''", "b.C06") & " as cellphone,a.C08 as Ps,'2' as cType,'' as 廠商單號,'' as 廠商發票,b.C21,b.C22"
                    sSql = sSql & " from TBB016 a left join TBA006 b on a.C02=b.A01"
                    sSql = sSql & " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                    sSql = sSql & " and " & SqlInsert(TxtDay2.Text, False) & ""
                    Select Case ComboC23.SelectedValue
                        ' With ComboC23 'Y' this SELECT returns nothing, since only the first
                        ' SELECT can test C23; 'N' adds no condition here.
                        Case "Y" : sSql = sSql & " and 1=0"
                        Case "N"
                    End Select
                    If txtC02.Text.Trim <> "" Then
                        sSql &= String.Format("and a.C02 ={0}", SqlInsert(txtC02.Text.Trim() & "", False))
                    End If
                    If Trim(ComboWarehouse.SelectedValue & "") <> "" Then
                        sSql = sSql & String.Format("and a.C13 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                    End If
                    If cKprn0.Checked = False Then sSql = sSql & " and a.C11 > 0 "
                    '關鍵字范圍
                    If txtKW.Text.Trim <> "" Then
                        sSql = sSql & Ft_Like(" And(", "b.C01", txtKW.Text)
                        sSql = sSql & Ft_Like("or", "b.C02", txtKW.Text)
                        sSql = sSql & Ft_Like("or", "b.C05", txtKW.Text)
                        sSql = sSql & Ft_Like("or", "b.C06", txtKW.Text)
                        sSql = sSql & Ft_Like("or", "b.C07", txtKW.Text)
                        sSql = sSql & Ft_Like("or", "a.A01", txtKW.Text)
                        sSql = sSql & Ft_Like("or", "a.C08", txtKW.Text) & ")"
                    End If
                    sb.AppendLine(sSql)
                End If

                sb.AppendLine("union all")
                ' TBB167 rows get a '其支:' prefix on the trimmed A01 and cType '4'.
                sSql = " Select '其支:'+rtrim(a.A01) as A01,a.C01,a.C02,'['+rtrim(a.C02)+']'+b.C02 as C02N,"
                sSql = sSql & "a.C08,a.C09,(a.C08-a.C09) as Balance,"
                sSql = sSql & Ft_IIF("rtrim(b.C05)=''", "''", "b.C05+' '") & "+" & Ft_IIF("rtrim(b.C06)=''", "''", "b.C06") & " as cellphone,a.C03 as Ps ,'4' as cType,'' as 廠商單號,a.C10 as 廠商發票,b.C21,b.C22"
                sSql = sSql & " from TBB167 a left join TBA006 b on a.C02=b.A01"
                sSql = sSql & " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                sSql = sSql & " and " & SqlInsert(TxtDay2.Text, False) & ""
                Select Case ComboC23.SelectedValue
                    Case "Y" : sSql = sSql & " and 1=0"
                    Case "N"
                End Select
                If txtC02.Text.Trim <> "" Then
                    sSql &= String.Format("and a.C02 ={0}", SqlInsert(txtC02.Text.Trim() & "", False))
                End If
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then
                    sSql = sSql & String.Format("and a.C04 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                End If
                If cKprn0.Checked = False Then sSql = sSql & " and a.C08 > 0 "
                '關鍵字范圍
                If txtKW.Text.Trim <> "" Then
                    sSql = sSql & Ft_Like(" And(", "b.C01", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C02", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C05", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C06", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C07", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "a.A01", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "a.C03", txtKW.Text) & ")"
                End If
                sb.AppendLine(sSql)

                sb.AppendLine("union all")
                sSql = " Select '採購:'+rtrim(a.A01) as A01,a.C01,a.C02,'['+rtrim(a.C02)+']'+b.C02 as C02N,"
                sSql = sSql & "a.C25,a.C29,(a.C25-a.C29) as Balance,"
                sSql = sSql & Ft_IIF("rtrim(b.C05)=''", "''", "b.C05+' '") & "+" & Ft_IIF("rtrim(b.C06)=''", "''", "b.C06") & " as cellphone,a.C05 as Ps ,'5' as cType,'' as 廠商單號,'' as 廠商發票,b.C21,b.C22"
                sSql = sSql & " from TBB022 a left join TBA006 b on a.C02=b.A01"
                sSql = sSql & " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                sSql = sSql & " and " & SqlInsert(TxtDay2.Text, False) & ""
                ' Unlike the other SELECTs, this one requires C25 > 0 even when cKprn0 is checked.
                ' TBB022 rows get a '採購:' prefix and cType '5'.
                sSql = sSql & " and a.C25 > 0 "
                Select Case ComboC23.SelectedValue
                    Case "Y" : sSql = sSql & " and 1=0"
                    Case "N"
                End Select
                If txtC02.Text.Trim <> "" Then
                    sSql &= String.Format("and a.C02 ={0}", SqlInsert(txtC02.Text.Trim() & "", False))
                End If
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then
                    sSql = sSql & String.Format("and a.C09 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                End If
                '關鍵字范圍
                If txtKW.Text.Trim <> "" Then
                    sSql = sSql & Ft_Like(" And(", "b.C01", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C02", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C05", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C06", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C07", txtKW.Text)
                    ' The keyword search for TBB022 stops at a.A01, so its Ps column C05 is not
                    ' searched.
                    sSql = sSql & Ft_Like("or", "a.A01", txtKW.Text) & ")"
                End If
                sb.AppendLine(sSql)
                ' The ordinals sort the combined result by the second column C01 and then the
                ' first column A01. On this path, this order is replaced by the in-memory sort
                ' below whenever rows remain.
                sb.AppendLine("order by 2,1")
            Else
                ' Other path: a single SELECT on TBB009R joined to TBA037. It aliases C37 and C38
                ' to C16 and C17 so the export reads the same names. cType is empty here, and
                ' there are no C21, C22 or vendor-number columns; the export reads those only when
                ' rbC02 is checked.
                sSql = " Select a.A01,a.C01,a.C04,'['+rtrim(a.C04)+']'+b.C02 as C02N,a.C37 as C16,a.C38 as C17,(a.C37-a.C38) as Balance," & Ft_IIF("rtrim(b.C07)=''", "''", "b.C07+' '") & "+" & Ft_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone,a.C03 as Ps,'' as cType"
                sSql = sSql & " from (TBB009R a left join TBA037 b on a.C04=b.A01)"
                sSql = sSql & " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                sSql = sSql & " and " & SqlInsert(TxtDay2.Text, False) & ""
                If txtKW.Text.Trim <> "" Then
                    sSql = sSql & Ft_Like(" And(", "b.C02", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C03", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C07", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C08", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "b.C09", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "a.A01", txtKW.Text)
                    sSql = sSql & Ft_Like("or", "a.C03", txtKW.Text) & ")"
                End If
                If txtC04.Text.Trim <> "" Then
                    ' txtC04 is matched with Ft_Like, not with the equality test used for txtC02
                    ' on the vendor path.
                    sSql = sSql & Ft_Like("and", "a.C04", txtC04.Text)
                End If
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then
                    sSql = sSql & String.Format("and a.C43 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                End If
                If cKprn0.Checked = False Then sSql = sSql & " and a.C37 > 0 "
                sSql = sSql & " order by a.C01,a.A01"
                sb.AppendLine(sSql)
            End If
            ' The accumulated text runs as one command through AdoConn1's command and adapter, and
            ' Fill adds the resulting rows to dt.
            AdoConn1.objCmd.CommandText = sb.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)

            Dim dtx As New DataTable : dtx.Clear()
            '-------------------------------------------------------------
            Select Case ComboType.SelectedValue
                ' ComboType '1' keeps only cType '1' rows and '4' only cType '4' rows; other
                ' values keep everything. Rows from the TBB009R path have an empty cType, so
                ' either filter removes all of them.
                Case "1" '進貨
                    ' Filtering copies the table, sets a RowFilter on the copy's DefaultView and
                    ' materialises it with ToTable as the new dt.
                    dtx = dt.Copy() : dt.Clear()
                    dtx.DefaultView.RowFilter = "cType='1' "
                    dt = dtx.DefaultView.ToTable()
                Case "4"
                    dtx = dt.Copy() : dt.Clear()
                    dtx.DefaultView.RowFilter = "cType='4' "
                    dt = dtx.DefaultView.ToTable()
            End Select

            dtx.Clear()
            ' ComTypeIn 'A' keeps rows with a non-zero Balance and 'B' rows with a non-zero paid
            ' amount C17; other values keep all rows.
            Select Case ComTypeIn.SelectedValue
                Case "A"
                    dtx = dt.Copy() : dt.Clear()
                    dtx.DefaultView.RowFilter = "Balance <> 0 "
                    dt = dtx.DefaultView.ToTable()
                Case "B"
                    dtx = dt.Copy() : dt.Clear()
                    dtx.DefaultView.RowFilter = "C17 <> 0 "
                    dt = dtx.DefaultView.ToTable()
            End Select
            '------------------------------------------
            If dt.Rows.Count > 0 Then
                Dim DS = New DataTable
                If rbC02.Checked Then
                    DS = dt.Copy() : dt.Clear()
                    ' The sort key is C01 for ComboSort 'A', otherwise C02. An empty lkSort.Tag
                    ' means ascending and anything else descending. LINQ OrderBy is stable, so
                    ' rows with equal keys keep the SQL order. The Rows.Count guard matters
                    ' because CopyToDataTable throws on an empty sequence.
                    If ComboSort.SelectedValue = "A" Then
                        If lkSort.Tag = "" Then
                            dt = (From x In DS Order By x.Item("C01")).CopyToDataTable
                        Else
                            dt = (From x In DS Order By x.Item("C01") Descending).CopyToDataTable
                        End If
                    Else
                        If lkSort.Tag = "" Then
                            dt = (From x In DS Order By x.Item("C02")).CopyToDataTable
                        Else
                            dt = (From x In DS Order By x.Item("C02") Descending).CopyToDataTable
                        End If
                    End If
                End If
            End If
            '-------------------------------------------------------------
            If dt.Rows.Count > 0 Then
                ' The bar advances one step per data row.
                ProgressBar1.Maximum = dt.Rows.Count + 1
                ProgressBar1.Value = 0
                Try
                    Dim iSt As Boolean, L0Msg As String = ""
                    '--標題配置
                    Dim ii As Integer = 0
                    arrGs(5) = 0
                    arrGs(6) = 0
                    arrGs(7) = 0
                    Dim Li_Sno As Integer = 1
                    Dim ii1 As Integer = 0
                    Dim iColCount As Integer
                    If ck1.Checked Then
                        ' ck1 widens the layout from columns 0–6 to 0–8 to hold the vendor number
                        ' and invoice.
                        iColCount = 8
                    Else
                        iColCount = 6
                    End If
                    iSt = True
                    iCol = GetExcelCol(iColCount)
                    Dim book0 As New HSSFWorkbook
                    Dim ms As New MemoryStream
                    Dim sheet As HSSFSheet = book0.CreateSheet
                    Dim cellFormat As HSSFDataFormat = book0.CreateDataFormat
                    Dim dataformat As IDataFormat = book0.CreateDataFormat
                    '---設定欄寬
                    For ic = 0 To iColCount
                        ' Widths are in 1/256 of a character, so 11 * 256 is eleven characters.
                        ' Columns 0 to 3 are then given their own widths below.
                        sheet.SetColumnWidth(ic, 11 * 256)
                    Next
                    sheet.SetColumnWidth(0, 19 * 256)
                    sheet.SetColumnWidth(1, 10 * 256)
                    sheet.SetColumnWidth(2, 14 * 256)
                    sheet.SetColumnWidth(3, 22 * 256)
                    '---定義字體
                    Dim font14 As IFont = book0.CreateFont()
                    fun_excel_font(font14, 14, True, 0)
                    Dim font12 As IFont = book0.CreateFont()
                    fun_excel_font(font12, 12, True, 0)
                    Dim font10b As IFont = book0.CreateFont()
                    fun_excel_font(font10b, 10, True, 0)
                    Dim font10 As IFont = book0.CreateFont()
                    fun_excel_font(font10, 10, False, 0)
                    '---定義標題格式
                    Dim style1 As HSSFCellStyle = book0.CreateCellStyle()
                    style1.VerticalAlignment = VerticalAlignment.Center '垂直置中
                    style1.Alignment = HorizontalAlignment.Center '水平置中
                    style1.SetFont(font14)
                    '---定義標題2格式
                    Dim style1c As HSSFCellStyle = book0.CreateCellStyle()
                    style1c.VerticalAlignment = VerticalAlignment.Center  '垂直置中
                    style1c.Alignment = HorizontalAlignment.Left '水平向左
                    style1c.SetFont(font12)
                    '---定義標題3格式
                    Dim style11 As HSSFCellStyle = book0.CreateCellStyle()
                    style11.BorderTop = BorderStyle.Medium '設定上框線樣式
                    style11.BorderBottom = BorderStyle.Medium  '設定下框線樣式
                    style11.VerticalAlignment = VerticalAlignment.Center  '垂直置中
                    style11.Alignment = HorizontalAlignment.Center '水平置中
                    style11.SetFont(font10b)
                    '---定義文字 格式
                    Dim style12 As HSSFCellStyle = book0.CreateCellStyle()
                    style12.BorderBottom = BorderStyle.Hair '設定下框線樣式
                    style12.VerticalAlignment = VerticalAlignment.Center  '垂直置中
                    style12.Alignment = HorizontalAlignment.Left '水平向左
                    style12.SetFont(font10)
                    '---定義數字格式
                    Dim style13 As HSSFCellStyle = book0.CreateCellStyle()
                    style13.BorderBottom = BorderStyle.Hair '設定下框線樣式
                    style13.VerticalAlignment = VerticalAlignment.Center  '垂直置中
                    style13.Alignment = HorizontalAlignment.Right '水平向右
                    style13.SetFont(font10)
                    '---定義底格式
                    Dim style10 As HSSFCellStyle = book0.CreateCellStyle()
                    style10.BorderTop = BorderStyle.Thin '設定上框線樣式
                    style10.VerticalAlignment = VerticalAlignment.Center  '垂直置中
                    style10.Alignment = HorizontalAlignment.Left '水平向左
                    style10.SetFont(font10)
                    Dim style10r As HSSFCellStyle = book0.CreateCellStyle()
                    style10r.BorderTop = BorderStyle.Thin '設定上框線樣式
                    style10r.VerticalAlignment = VerticalAlignment.Center  '垂直置中
                    style10r.Alignment = HorizontalAlignment.Right '水平向右
                    style10r.SetFont(font10)
                    ' ii is the zero-based sheet row index. It only moves forward, and a new row
                    ' is created each time it advances.
                    Dim iRow As HSSFRow = sheet.CreateRow(ii) '標題
                    Dim iCell1 As HSSFCell
                    For i = 0 To dt.Rows.Count - 1 ''給資料
                        '</--標題配置
                        If iSt Then
                            iCell1 = iRow.CreateCell(0)
                            iCell1.CellStyle = style1
                            iCell1.SetCellValue(sTitle)
                            setCellDataType(sheet, ii, 0, ii, iColCount)

                            '標題2--
                            ii = ii + 1 : iRow = sheet.CreateRow(ii)
                            iCell1 = iRow.CreateCell(0)
                            iCell1.CellStyle = style1
                            iCell1.SetCellValue(sH2)
                            setCellDataType(sheet, ii, 0, ii, iColCount)

                            ii = ii + 1 : iRow = sheet.CreateRow(ii)
                            ' When PuC109 is 'B', the print-date line omits the warehouse text.
                            If PuC109 = "B" Then
                                sText = fw("列印日期:") & Cdays()
                            Else
                                sText = fw("列印日期:") & Cdays() & fw(" 據點:") & ComboWarehouse.Text
                            End If

                            iCell1 = iRow.CreateCell(0)
                            iCell1.CellStyle = style1c
                            iCell1.SetCellValue(sText)
                            setCellDataType(sheet, ii, 0, ii, iColCount)

                            ii = ii + 1 : iRow = sheet.CreateRow(ii)
                            ' KK1 collects the optional vendor, customer and keyword filters, each
                            ' starting with a full-width comma, so it can be appended directly
                            ' after the date range. An unused filter adds nothing.
                            Dim KK1 As String = ""
                            If txtC02.Text.Trim = "" Then
                                KK1 = KK1 + "" & ""
                            Else
                                KK1 = KK1 + fw("，廠商: [") & txtC02.Text.Trim & "] " & LabC02.Text.Trim() + ""
                            End If
                            If txtC04.Text.Trim = "" Then
                                KK1 = KK1 + "" & ""
                            Else
                                KK1 = KK1 + fw("，顧客: [") + txtC04.Text.Trim + "] " + LabC04.Text.Trim() + ""
                            End If

                            If txtKW.Text.Trim = "" Then
                                KK1 = KK1 + "" & ""
                            Else
                                KK1 = KK1 + fw("，關鍵字: ") + txtKW.Text.Trim() + ""
                            End If

                            '標題3
                            sText = fw("日期區間:") + TxtDay1.Text & "~" & TxtDay2.Text & KK1
                            iCell1 = iRow.CreateCell(0)
                            iCell1.CellStyle = style1c
                            iCell1.SetCellValue(sText)
                            setCellDataType(sheet, ii, 0, ii, iColCount)

                            '標題4-------
                            ii = ii + 1 : iRow = sheet.CreateRow(ii)
                            ' Cells 0 to iColCount are created first so the GetCell calls below
                            ' find existing cells.
                            For iK = 0 To iColCount
                                iCell1 = iRow.CreateCell(iK)
                            Next
                            ' On the vendor path, column 0 is labelled for purchases, or for
                            ' purchases and returns when CheckBox1 is on. The other path labels
                            ' column 0 for sales returns and column 2 for customers.
                            If rbC02.Checked Then
                                If CheckBox1.Checked Then
                                    iCell1 = iRow.GetCell(0) : iCell1.CellStyle = style11 : iCell1.SetCellValue(fw("進/退貨單號"))
                                Else
                                    iCell1 = iRow.GetCell(0) : iCell1.CellStyle = style11 : iCell1.SetCellValue(fw("進貨單號"))
                                End If
                                iCell1 = iRow.GetCell(2) : iCell1.CellStyle = style11 : iCell1.SetCellValue(fw("廠商名稱"))
                            Else
                                iCell1 = iRow.GetCell(0) : iCell1.CellStyle = style11 : iCell1.SetCellValue(fw("銷退單號"))
                                iCell1 = iRow.GetCell(2) : iCell1.CellStyle = style11 : iCell1.SetCellValue(fw("顧客名稱"))
                            End If
                            iCell1 = iRow.GetCell(1) : iCell1.CellStyle = style11 : iCell1.SetCellValue(fw("日期"))
                            iCell1 = iRow.GetCell(3) : iCell1.CellStyle = style11 : iCell1.SetCellValue(fw("聯絡資料"))
                            iCell1 = iRow.GetCell(4) : iCell1.CellStyle = style11 : iCell1.SetCellValue(fw("應付帳款"))
                            iCell1 = iRow.GetCell(5) : iCell1.CellStyle = style11 : iCell1.SetCellValue(fw("已付帳款"))
                            iCell1 = iRow.GetCell(6) : iCell1.CellStyle = style11 : iCell1.SetCellValue(fw("未付帳款"))
                            ' These two headers follow ck1 alone, while data for those columns is
                            ' written only when rbC02 is also checked.
                            If ck1.Checked Then
                                iCell1 = iRow.GetCell(7) : iCell1.CellStyle = style11 : iCell1.SetCellValue(fw("廠商單號"))
                                iCell1 = iRow.GetCell(8) : iCell1.CellStyle = style11 : iCell1.SetCellValue(fw("廠商發票"))
                            End If
                            '----------
                            ii = ii + 1 : iRow = sheet.CreateRow(ii)
                            Li_Sno = Li_Sno + 1
                            ii1 = 5
                            iSt = False
                        End If

                        ' Each data row gets new cells 0 to iColCount before any values are set.
                        For iK = 0 To iColCount
                            iCell1 = iRow.CreateCell(iK)
                        Next
                        ' cType '2' marks TBB016 returns, which get a returned suffix on their
                        ' number.
                        If dt.Rows(i).Item("cType") = "2" Then
                            iCell1 = iRow.GetCell(0) : iCell1.CellStyle = style12 : iCell1.SetCellValue(dt.Rows(i).Item("A01") & fw("(退回)"))
                        Else
                            iCell1 = iRow.GetCell(0) : iCell1.CellStyle = style12 : iCell1.SetCellValue(dt.Rows(i).Item("A01") & "")
                        End If
                        iCell1 = iRow.GetCell(1) : iCell1.CellStyle = style12 : iCell1.SetCellValue(dt.Rows(i).Item("C01") & "")
                        iCell1 = iRow.GetCell(2) : iCell1.CellStyle = style12 : iCell1.SetCellValue(dt.Rows(i).Item("C02N") & "") '客戶
                        iCell1 = iRow.GetCell(3) : iCell1.CellStyle = style12
                        ' On the vendor path, the contact column joins cellphone, C21 and C22 with
                        ' ';' and skips blanks: cellphone 'A', an empty C21 and C22 'B' give
                        ' 'A;B'. The other path writes cellphone as is, since its query has no C21
                        ' or C22.
                        If rbC02.Checked Then
                            Dim sMPK As String = ""
                            If Trim(dt.Rows(i).Item("cellphone") & "") <> "" Then sMPK = sMPK & Trim(dt.Rows(i).Item("cellphone") & "")
                            If Trim(dt.Rows(i).Item("C21") & "") <> "" Then
                                If sMPK <> "" Then
                                    sMPK = sMPK & ";" & Trim(dt.Rows(i).Item("C21") & "")
                                Else
                                    sMPK = sMPK & Trim(dt.Rows(i).Item("C21") & "")
                                End If
                            End If
                            If Trim(dt.Rows(i).Item("C22") & "") <> "" Then
                                If sMPK <> "" Then
                                    sMPK = sMPK & ";" & Trim(dt.Rows(i).Item("C22") & "")
                                Else
                                    sMPK = sMPK & Trim(dt.Rows(i).Item("C22") & "")
                                End If
                            End If
                            iCell1.SetCellValue(sMPK)
                        Else
                            iCell1.SetCellValue(dt.Rows(i).Item("cellphone") & "")
                        End If
                        ' Each amount cell holds FormatRound of CDBL_X. Appending "" turns a null
                        ' field into an empty string before CDBL_X sees it.
                        iCell1 = iRow.GetCell(4) : iCell1.CellStyle = style13 : iCell1.SetCellValue(FormatRound(CDBL_X(dt.Rows(i).Item("C16") & ""), False, False))
                        iCell1 = iRow.GetCell(5) : iCell1.CellStyle = style13 : iCell1.SetCellValue(FormatRound(CDBL_X(dt.Rows(i).Item("C17") & ""), False, False))
                        iCell1 = iRow.GetCell(6) : iCell1.CellStyle = style13 : iCell1.SetCellValue(FormatRound(CDBL_X(dt.Rows(i).Item("Balance") & ""), False, False))
                        If rbC02.Checked AndAlso ck1.Checked Then
                            iCell1 = iRow.GetCell(7) : iCell1.CellStyle = style12 : iCell1.SetCellValue(dt.Rows(i).Item("廠商單號"))
                            iCell1 = iRow.GetCell(8) : iCell1.CellStyle = style12 : iCell1.SetCellValue(dt.Rows(i).Item("廠商發票"))
                        End If
                        If ckPrnPs.Checked Then
                            ' ckPrnPs puts Ps in column 9, past the widest layout, so this cell is
                            ' created here rather than in the loop above, and it has no header.
                            iCell1 = iRow.CreateCell(9) : iCell1.CellStyle = style12 : iCell1.SetCellValue(dt.Rows(i).Item("Ps"))
                        End If
                        ' Totals add the CDBL_X values before any formatting; FormatRound is
                        ' applied once to each total in the totals row.
                        arrGs(5) = arrGs(5) + CDBL_X(dt.Rows(i).Item("C16") & "")
                        arrGs(6) = arrGs(6) + CDBL_X(dt.Rows(i).Item("C17") & "")
                        arrGs(7) = arrGs(7) + CDBL_X(dt.Rows(i).Item("Balance") & "")
                        ''計算印幾頁
                        ii1 = ii1 + 1
                        '---列印結束-------------------
                        ii = ii + 1 : iRow = sheet.CreateRow(ii)
                        ProgressBar1.Value += 1
                    Next

                    '合計
                    For iK = 0 To iColCount
                        ' After the last data row, the loop has already created the next row, so
                        ' iRow is the empty row directly below the data and becomes the totals
                        ' row.
                        iCell1 = iRow.CreateCell(iK)
                    Next
                    iCell1 = iRow.GetCell(0) : iCell1.CellStyle = style10 : iCell1.SetCellValue("")
                    iCell1 = iRow.GetCell(1) : iCell1.CellStyle = style10 : iCell1.SetCellValue("")
                    iCell1 = iRow.GetCell(2) : iCell1.CellStyle = style10 : iCell1.SetCellValue("")
                    ' The label sits in column 3 so the three totals line up under the payable,
                    ' paid and unpaid columns 4 to 6.
                    iCell1 = iRow.GetCell(3) : iCell1.CellStyle = style10 : iCell1.SetCellValue(fw("合  計 :"))

                    iCell1 = iRow.GetCell(4) : iCell1.CellStyle = style10r : iCell1.SetCellValue(FormatRound(arrGs(5), False, False))
                    iCell1 = iRow.GetCell(5) : iCell1.CellStyle = style10r : iCell1.SetCellValue(FormatRound(arrGs(6), False, False))
                    iCell1 = iRow.GetCell(6) : iCell1.CellStyle = style10r : iCell1.SetCellValue(FormatRound(arrGs(7), False, False))

                    sheet.PrintSetup.PaperSize = 9 'A4
                    sheet.PrintSetup.Landscape = True '橫印
                    sheet.VerticallyCenter = False ''垂直
                    sheet.HorizontallyCenter = False '水平
                    ' FitWidth and FitHeight are stored, but with FitToPage False the sheet prints
                    ' at Scale 100.
                    sheet.PrintSetup.FitWidth = 1
                    sheet.PrintSetup.FitHeight = 1
                    sheet.FitToPage = False
                    sheet.PrintSetup.Scale = 100
                    sheet.DisplayGridlines = True
                    sheet.IsPrintGridlines = True
                    '设置页边距
                    sheet.SetMargin(MarginType.TopMargin, 0.3)        '上边距
                    ' Margins are given in inches, 0.3 on each side.
                    sheet.SetMargin(MarginType.LeftMargin, 0.3)       '左边距
                    sheet.SetMargin(MarginType.RightMargin, 0.3)      '右边距
                    sheet.SetMargin(MarginType.BottomMargin, 0.3)     '下边距
                    ' The workbook is written to a MemoryStream and copied out with ToArray, which
                    ' returns all bytes regardless of Position.
                    book0.Write(ms)
                    ms.Flush()
                    ms.Position = 0
                    Dim sFile As String = "" '-----
                    Dim fileData() As Byte = ms.ToArray()
                    ' The file name is the current time to the millisecond under Apppath\TEMP, so
                    ' successive exports get separate files. FileMode.Create overwrites a file of
                    ' the same name.
                    sFile = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    Dim fs As New FileStream(sFile, FileMode.Create)
                    fs.Write(fileData, 0, fileData.Length)
                    fs.Flush() : fs.Close()
                    L0Msg = ""
                    ' A False return from pub_open_prnExcel carries its reason in L0Msg, which is
                    ' raised as an error so the outer handler shows it.
                    If Not pub_open_prnExcel(X1, sFile, L0Msg) Then
                        Err.Description = L0Msg
                        Err.Raise(1)
                    End If
                Catch ex As Exception
                    ' Any failure while building, saving or opening the workbook is raised again
                    ' as error 1 so it reaches the outer handler.
                    Dim sMsg As String = Microsoft.VisualBasic.Right(ex.StackTrace.ToString, 4)
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
            Else
                ' An empty result after all filters goes through the same error path, so no empty
                ' workbook is produced.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' ShowMsg receives both the exception and the Err object, whose Description was set
            ' before each Err.Raise above.
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Runs on success and failure alike: it restores the controls hidden at the start and
            ' disposes the result table.
            Button1.Visible = True
            Button2.Visible = True
            LinkLabel1.Visible = True
            ProgressBar1.Visible = False
            dt.Dispose()
            GC.Collect()
        End Try
    End Sub

End Class
