' Builds an income statement for a date range and an optional location, writes one section per A02
' group into a spreadsheet, and opens it. A print request goes from Button1_Click to subPrn2.
' subPrn2 drops and rebuilds a temporary table through CreateTemp, reads back the A02 groups, and
' for each group picks a percentage denominator from ComboM before writing header, detail, padding
' and total rows. CreateTemp fills the table from voucher lines, service and goods sales, and
' sales returns, then appends note text only while prn_ps is True, so prn_ps must be set before it
' runs. subPrn1 builds the same layout through Excel automation on X1 instead of an NPOI workbook
' saved to disk.
Imports NPOI

Public Class prnIncomeStatement
    Private cPrnNum As String

    ''' <summary>
    ''' Recomputed at the start of every print run. It is False when the date range crosses more
    ''' than six month boundaries, and True otherwise or when the dates fail to parse. CreateTemp
    ''' fills the notes column (TypeName) only while it is True.
    ''' </summary>
    Private prn_ps As Boolean = True '是否右邊列印
    ''' <summary>
    ''' Row unit for padding. Each section's detail area is filled with blank rows so that its total
    ''' row lands on the next multiple of this value. subPrn1 and subPrn2 share it.
    ''' </summary>
    Private Const nMaxLine As Integer = 49 'Excel下線
    Private Sub prnIncomeStatement_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form's resources as soon as it has closed, so this instance is not shown
        ' again afterwards.
        Call MyBase.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call Me.Close()
    End Sub

    Private Sub prnIncomeStatement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        ' Prefixes the caption with the form name in brackets when titletype is set. Button1_Click
        ' strips that prefix again before it passes the title to ReportSearch.
        Text = IIf(titletype, "[" & Name & "]", "") & Text

        Call SetFontSize(Me)

        ' The one extra list entry has an empty value. CreateTemp adds location conditions only
        ' when Trim(SelectedValue) is non-empty, so choosing this entry applies no location filter
        ' at all.
        Dim GridNa2() As String = {""}
        Dim GridNa() As String = {pub_全據點}
        Call ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", GridNa2, GridNa, LabWarehouse, Nothing, Nothing, Nothing)

        ComboM.BackColor = UnLockColor
        ' ReDim without Preserve replaces both arrays with fresh four-element ones. The codes A to
        ' D are the keys that subPrn1, subPrn2 and ComboM_SelectionChangeCommitted switch on to
        ' choose the denominator of the share column.
        ReDim GridNa2(3), GridNa(3)
        GridNa2(0) = "A" : GridNa(0) = "銷售額"
        GridNa2(1) = "B" : GridNa(1) = "銷售額 - 銷售退回"
        GridNa2(2) = "C" : GridNa(2) = "全部收入"
        GridNa2(3) = "D" : GridNa(3) = "全部支出"
        Call ComboListsNotDB(ComboM, GridNa2, GridNa)

        ' Called directly because SelectionChangeCommitted is raised only by user selection.
        ' Without this call LabelMSG would stay empty until the user first picks a basis.
        Call ComboM_SelectionChangeCommitted(ComboM, System.EventArgs.Empty)

        ' Takes the first seven characters of Cdays() and appends /01, so a value in yyyy/MM/dd
        ' form becomes the first day of the same month. The end date defaults to Cdays() itself,
        ' giving month-to-date.
        TxtDay1.Text = Microsoft.VisualBasic.Left(Cdays(), 7) & "/01"
        TxtDay2.Text = Cdays()

        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor

        Call ms_ttf(Me, "微軟正黑體")
    End Sub

    '建立暫存檔
    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB, ByVal StrInStore As String)
        ' Builds the temporary table in two batches. The first creates its structure and inserts
        ' voucher, service-sales, goods-sales and sales-return rows. The second optionally appends
        ' note text. StrInStore is spliced verbatim into every IN (...) clause; both callers pass
        ' SqlInsert("A", False) and their shared AdoConn1 as DB.
        Dim Tstr As String
        Dim dt As New DataTable

        Dim r As Int16
        ' Every statement is appended to this builder line by line and sent together in one
        ' Exec_SqlMSAC call, instead of one round trip per statement.
        Dim myCmdStr As New System.Text.StringBuilder
        myCmdStr.Length = 0

        ' SELECT ... INTO with WHERE 1=0 copies only the column shape of the joined voucher tables
        ' and creates an empty table named by Ft_TableTemp. The INSERTs below rely on its seven
        ' columns in this order. The three leading spaces on CodeName mark voucher rows, which the
        ' print routines detect and indent.
        Tstr = " Select a.A02,b.C01 as Code,'   '+c.C01 as CodeName,"
        Tstr &= Ft_IIF(" a.C02='0'", "b.C03", "0") & " as Oth0,"
        Tstr &= Ft_IIF(" a.C02='1'", "b.C03", "0") & " as Oth1,"

        ' TypeName must be wide enough to hold several concatenated notes. On ACCESS its type
        ' comes from b.C02; on MSSQL it is cast to varchar(6000).
        Select Case PubDBType
            Case "ACCESS"
                Tstr &= " ' ' as Orders,b.C02 as TypeName "
            Case "MSSQL"
                Tstr &= " ' ' as Orders,cast('' as varchar(6000)) as TypeName "
        End Select

        Tstr &= " Into " & Ft_TableTemp("prnIncomeStatement") & " from ((TBB012 a "
        Tstr &= " inner join TBB013 b on a.a01=b.a01 and a.a02=b.a02)"
        Tstr &= " left join TBA012 c on b.C01=c.A01)"
        Tstr &= " Where 1=0"
        Call myCmdStr.AppendLine(Tstr)

        '傳票
        Tstr = " insert into " & Ft_TableTemp("prnIncomeStatement") & " "
        Tstr &= " (A02,Code,CodeName,Oth0,Oth1,Orders,TypeName)"
        Tstr &= " Select a.A02,b.C01 as Code,'   '+c.C01 as CodeName,"
        Tstr &= " sum(" & Ft_IIF("a.C02='0'", "b.C03", "0") & ") as Oth0,"
        Tstr &= " sum(" & Ft_IIF("a.C02='1'", "b.C03", "0") & ") as Oth1,"
        Tstr &= " '9' as Orders,'' "
        Tstr &= " from ((TBB012 a "
        Tstr &= " inner join TBB013 b on a.a01=b.a01 and a.a02=b.a02)"
        Tstr &= " left join TBA012 c on b.C01=c.A01)"
        Tstr &= " Where a.a02 in (" & StrInStore & ")"
        ' BETWEEN includes both ends, so vouchers dated exactly on TxtDay1 or TxtDay2 are counted.
        ' Both bounds are the text box contents passed through SqlInsert.
        Tstr &= String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
        If Trim(ComboWarehouse.SelectedValue) <> "" Then
            Tstr &= String.Format(" and a.C19={0} ", SqlInsert(ComboWarehouse.SelectedValue, False))
        End If
        ' Keeps only accounts whose code starts with a character comparing at 4 or above. The
        ' fixed 4A rows inserted below come from other tables and are not subject to this filter.
        Tstr &= " and left(c.A01,1) >=4 "
        Tstr &= " Group by a.A02,b.C01,c.C01"

        Call myCmdStr.AppendLine(Tstr)

        '服務成本收入(4A01<-TBB009.C11)
        Tstr = " insert into " & Ft_TableTemp("prnIncomeStatement") & " "
        Tstr &= " (A02,Code,CodeName,Oth0,Oth1,Orders,TypeName)"
        Tstr &= String.Format(" Select A02, '4A01',{0},0,", SqlInsert(fw("服務收入"), False))
        Tstr &= " sum(C11),'1','' from TBB009"
        Tstr &= " where A02 in (" & StrInStore & ")"
        Tstr &= String.Format(" and C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
        If Trim(ComboWarehouse.SelectedValue) <> "" Then
            Tstr &= String.Format(" and C43={0} ", SqlInsert(ComboWarehouse.SelectedValue, False))
        End If
        Tstr &= " group by A02"
        Call myCmdStr.AppendLine(Tstr)

        '銷售額-售貨收入(4A02<-TBB009.C10-C30)
        Tstr = " insert into " & Ft_TableTemp("prnIncomeStatement") & " "
        Tstr &= " (A02,Code,CodeName,Oth0,Oth1,Orders,TypeName)"
        Tstr &= String.Format(" Select A02,'4A02',{0},0,", SqlInsert(fw("銷貨收入"), False))
        Tstr &= " sum(C10-C30),'2','' from TBB009"
        Tstr &= " Where A02 in (" & StrInStore & ")"
        Tstr &= String.Format(" and C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
        If Trim(ComboWarehouse.SelectedValue) <> "" Then
            Tstr &= String.Format(" and C43={0} ", SqlInsert(ComboWarehouse.SelectedValue, False))
        End If
        Tstr &= " group by A02 "
        Call myCmdStr.AppendLine(Tstr)

        '銷售退回
        Tstr = "insert into " & Ft_TableTemp("prnIncomeStatement") & " "
        Tstr &= "(A02,Code,CodeName,Oth0,Oth1,Orders,TypeName)"
        Tstr &= String.Format(" Select A02,'4A03',{0},sum(C10-C30),", SqlInsert(fw("銷售退回"), False))
        Tstr &= " 0,'2','' from TBB009R"
        Tstr &= " Where A02 in (" & StrInStore & ")"
        Tstr &= String.Format(" and C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
        If Trim(ComboWarehouse.SelectedValue) <> "" Then
            Tstr &= String.Format(" and C43={0} ", SqlInsert(ComboWarehouse.SelectedValue, False))
        End If
        Tstr &= " group by A02 "
        Call myCmdStr.AppendLine(Tstr)
        ' Runs the five statements in one call. The note updates below need the table and its rows
        ' to exist first.
        Call Exec_SqlMSAC(DB, myCmdStr, False, Nothing, Nothing)

        ' Distinct non-empty note texts (C02) per A02 and account, from voucher lines in the same
        ' dates and location. There is no account-range filter here, so an update for a code
        ' absent from the table matches no row and changes nothing.
        Tstr = "Select distinct a.A02,b.C01,b.C02 " &
               "from (TBB012 a inner join TBB013 b on a.a01=b.a01 and a.a02=b.a02) " &
               "where a.a02 in (" & StrInStore & ")" &
              String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False)) &
              " and b.C02<>''"

        If Trim(ComboWarehouse.SelectedValue) <> "" Then
            Tstr &= String.Format(" and a.C19={0} ", SqlInsert(ComboWarehouse.SelectedValue, False))
        End If
        AdoConn1.objCmd.CommandText = Tstr
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt)

        myCmdStr.Length = 0
        ' Runs only when prn_ps is True. Each note is appended, with a trailing space, to the row
        ' matching its Code and A02. r counts over the whole result, not per account. The first 21
        ' notes (r 0 to 20) are appended; the 22nd appends ' ...' to its own row and the loop
        ' stops. So 30 notes give 21 texts plus one ellipsis. Doubling quotes keeps the literals
        ' intact.
        If prn_ps Then
            For r = 0 To dt.Rows.Count - 1
                If r <= 20 Then
                    Tstr = " Update " & Ft_TableTemp("prnIncomeStatement") & "  set TypeName=TypeName+'" & Trim(dt.Rows(r)("C02")).Replace("'", "''") & " ' where Code='" & dt.Rows(r)("C01").ToString.Replace("'", "''") & "' and A02='" & dt.Rows(r)("A02").ToString.Replace("'", "''") & "'"
                    myCmdStr.AppendLine(Tstr)
                Else
                    Tstr = " Update " & Ft_TableTemp("prnIncomeStatement") & "  set TypeName=TypeName+' ...' where Code='" & dt.Rows(r)("C01").ToString.Replace("'", "''") & "' and A02='" & dt.Rows(r)("A02").ToString.Replace("'", "''") & "'"
                    myCmdStr.AppendLine(Tstr)
                    Exit For
                End If
            Next
            Call Exec_SqlMSAC(DB, myCmdStr, False, Nothing, Nothing)
        End If
        ' Only the lookup DataTable is released here. The temporary table stays until the calling
        ' print routine drops it in its Finally block.
        dt.Clear()
        dt.Reset()
        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a criteria summary from label:value pieces, each ending with |, and drops the last |.
    ''' It logs the summary through ReportSearch, using the title without its [Name] prefix, then
    ''' prints through subPrn2. For example, dates plus basis A give 日期區間:start~end|分析依據:label with
    ''' no trailing bar.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim SetParaMsg As String = ""
            If ComboWarehouse.Visible Then
                SetParaMsg &= "據點:" & ComboWarehouse.Text & "|"
            End If
            SetParaMsg &= "日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text & "|"
            If ComboM.Text.Trim <> "" Then
                SetParaMsg &= "分析依據:" & ComboM.Text & "|"
            End If
            If CheckBox1.Checked Then SetParaMsg &= "列印模式:備註自動縮減|"
            ' The date piece is always added, so the string is never empty here. The Trim check
            ' still guards Substring against a zero-length value.
            If SetParaMsg.Trim <> "" Then SetParaMsg = SetParaMsg.Substring(0, SetParaMsg.Length - 1)

            Call ReportSearch(Me.Name, Text.Replace("[" & Me.Name & "]", ""), SetParaMsg)

            Call subPrn2()
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Excel-automation version of the report. It opens a workbook template through X1 and, for
    ''' each A02 group, writes the header, detail rows, blank padding and totals directly into
    ''' cells. Its row counter p_col is 1-based.
    ''' </summary>
    Private Sub subPrn1()
        Dim SqlStr As String, TitleStr As String
        Dim irow As Integer, icolumn As Integer
        Dim StrInStore As String = ""
        Dim dt_A02 As New DataTable
        Dim dt As New DataTable
        Dim Stitle As String
        Dim t(8) As Double
        Dim myTotal As Double
        Dim c1 As String
        Dim ts As Integer = IIf(optLimit = "C", 20, IIf(optLimit = "B", 37, 49))

        Try
            '--初始化
            Me.Button1.Visible = False
            Me.Button2.Visible = False
            Me.LinkLabel1.Visible = False
            Me.ProgressBar1.Visible = True
            Me.ProgressBar1.Value = 0

            Try
                ' DateDiff by month counts calendar month boundaries crossed, not whole months.
                ' The last day of one month to the first day of the month seven later gives 7,
                ' which turns notes off. Unparseable text goes to the Catch and keeps notes on.
                If DateAndTime.DateDiff(DateInterval.Month, Convert.ToDateTime(TxtDay1.Text), Convert.ToDateTime(TxtDay2.Text), Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) > 6 Then
                    prn_ps = False
                Else
                    prn_ps = True
                End If
            Catch ex As Exception
                prn_ps = True
            End Try

            StrInStore = SqlInsert("A", False)
            Application.DoEvents()
            cPrnNum = FormatData()
            '--
            Dim AddHead As String = ""
            Call TIT_AD(ComboWarehouse, AddHead)
            TitleStr = fw("《 損益表 》") & AddHead

            ' Drops any leftover temporary table first, because CreateTemp uses SELECT ... INTO,
            ' which needs the table name to be free.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnIncomeStatement") & " ", 0, False, "")
            Call CreateTemp(AdoConn1, StrInStore)
            c1 = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            ' One row per A02 present in the temporary table, joined to TBA004 for its C01. Each
            ' row becomes one report section, in A02 order.
            SqlStr = " select a.A02,b.C01 from " & Ft_TableTemp("prnIncomeStatement") & " a " &
                     " left join TBA004 b on a.A02=b.A01 " &
                     " Group by a.A02,b.C01 Order by a.A02 "

            AdoConn1.objCmd.CommandText = SqlStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt_A02)

            If dt_A02.Rows.Count > 0 Then
                'Excel
                Try
                    ' Opens the Book2.xlsx template from the Excel folder under Apppath and keeps
                    ' Excel hidden while cells are written. The Finally block below makes Excel
                    ' visible again.
                    Call PubOpenExcelApplication(X1)
                    Call PubOpenExcel(X1, Apppath & "\Excel\Book2.xlsx", False, "")
                    ExcelCLS()
                    X1.Visible = False

                    t(2) = 0 '總收入
                    t(3) = 0 '總支出
                    Dim p_row, p_col As Integer
                    p_row = 1
                    p_col = 1

                    irow = 5
                    icolumn = 5
                    Dim ColStr As String = Chr(64 + (icolumn))

                    Dim iSort As Integer = 0, IsFirst As Boolean = True, iList As Integer = 0
                    ' Clears the columns and sets font size, widths and text format before any
                    ' cell is written. Columns B and C use the text format @, so the FormatRound
                    ' results land there as text.
                    X1.Columns.Delete()
                    X1.Columns.Font.Size = 12
                    X1.Columns("A:A").ColumnWidth = 20
                    X1.Columns("B:C").ColumnWidth = 10.5
                    X1.Columns("D:D").ColumnWidth = 6.5
                    X1.Columns("E:E").ColumnWidth = 40
                    X1.Columns("B:C").NumberFormatLocal = "@"

                    Dim ir As Integer
                    For ir = 0 To dt_A02.Rows.Count - 1
                        ' Picks the denominator myTotal, limited to the current A02. A sums Oth1
                        ' of codes starting with 4. B subtracts their Oth0 from that sum. C sums
                        ' all Oth1, and D sums all Oth0. For example, with 4A02 Oth1 10000 and
                        ' 4A03 Oth0 800, A gives 10000 and B gives 9200.
                        Select Case ComboM.SelectedValue
                            Case "A"
                                SqlStr = " select " & Ft_IIF_ISnull_Sum("oth1")
                                SqlStr &= " from " & Ft_TableTemp("prnIncomeStatement") & " where left(Code,1)='4'"
                            Case "B"
                                SqlStr = " select " & Ft_IIF_ISnull_Sum("oth1") & " - " & Ft_IIF_ISnull_Sum("oth0")
                                SqlStr &= " from " & Ft_TableTemp("prnIncomeStatement") & " where left(Code,1)='4'"
                            Case "C"
                                SqlStr = " select " & Ft_IIF_ISnull_Sum("oth1")
                                SqlStr &= " from " & Ft_TableTemp("prnIncomeStatement") & " where 1=1"
                            Case "D"
                                SqlStr = " select " & Ft_IIF_ISnull_Sum("oth0")
                                SqlStr &= " from " & Ft_TableTemp("prnIncomeStatement") & " where 1=1"
                        End Select
                        SqlStr &= " and A02='" & dt_A02.Rows(ir)("A02").ToString.Replace("'", "''") & "'"

                        myTotal = Fun_GetData(AdoConn1, SqlStr, False)

                        ' Detail rows are ordered by Orders, then Code. Service income ('1') comes
                        ' first, then sales and returns ('2'), then voucher accounts ('9').
                        SqlStr = " select Code,CodeName,Oth0,Oth1,Orders,TypeName " &
                                 " from " & Ft_TableTemp("prnIncomeStatement") & "  where A02='" & dt_A02.Rows(ir)("A02").ToString.Replace("'", "''") & "' Order by Orders,Code"

                        ' Totals restart for every group, so each section's total row covers only
                        ' its own lines.
                        t(2) = 0
                        t(3) = 0

                        AdoConn1.objCmd.CommandText = SqlStr
                        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                        ' dt is refilled for every group. The dt.Clear() after the loop keeps one
                        ' group's rows out of the next group.
                        AdoConn1.objAdapt.Fill(dt)

                        ' The progress bar is reset for each group and advances one step per
                        ' detail row.
                        ProgressBar1.Maximum = dt.Rows.Count + 1
                        ProgressBar1.Minimum = 0
                        ProgressBar1.Value = 0
                        For SR = 0 To dt.Rows.Count - 1
                            ' The header block is written only before the first detail row of a
                            ' section. A group with no detail rows therefore gets no header, only
                            ' padding and a total row.
                            If IsFirst Then
                                Stitle = PuStoreName
                                ' Store name and report title each occupy their own row, passed
                                ' columns 1 to icolumn (5). The date range uses columns 1 to 2 and
                                ' the print date columns 3 to 5 of the following row.
                                Call Dsp_cell(X1, 1, p_col, icolumn, p_col, Stitle, "", 0, "", 14, False, True, 0, False, "", False, xlCenter)
                                p_col += 1

                                Call Dsp_cell(X1, 1, p_col, icolumn, p_col, TitleStr, "", 0, "", 14, False, True, 0, False, "", False, xlCenter)
                                p_col += 1

                                Stitle = fw("日期:") & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim
                                Call Dsp_cell(X1, 1, p_col, 2, p_col, Stitle, "L", 0, "", 11, False, True, 0, False, "", False, xlCenter)

                                Stitle = fw("列印日期:") & Cdays()
                                Call Dsp_cell(X1, 3, p_col, icolumn, p_col, Stitle, "R", 0, "", 11, False, True, 0, False, "", False, xlCenter)
                                p_col += 1

                                X1.Cells(p_col, 1) = fw("科  目  名  稱")
                                X1.Cells(p_col, 2) = fw("收  入")
                                X1.Cells(p_col, 3) = fw("支  出")
                                X1.Cells(p_col, 4) = fw("佔比%")
                                X1.Cells(p_col, 2).HorizontalAlignment = xlCenter
                                X1.Cells(p_col, 3).HorizontalAlignment = xlCenter
                                X1.Cells(p_col, 4).HorizontalAlignment = xlCenter
                                X1.Cells(p_col, 5) = fw("備          註")
                                X1.Range("A" & p_col & ":" & "Z" & p_col).Font.Size = 10
                                X1.Range("A" & p_col & ":" & "Z" & p_col).Font.Bold = True
                                p_col += 1

                                iList += 1
                                ts = 5
                                IsFirst = False
                            End If

                            ' A CodeName starting with a space marks a voucher row from
                            ' CreateTemp. Such rows are indented with a full-width space and lose
                            ' their padding spaces; the fixed 4A rows print without indent.
                            If Microsoft.VisualBasic.Left(dt.Rows(SR)("CodeName"), 1) = " " Then
                                X1.Cells(p_col, 1) = "　[" & dt.Rows(SR)("Code").ToString.Trim & "]" & LTrim(dt.Rows(SR)("CodeName"))
                            Else
                                X1.Cells(p_col, 1) = "[" & dt.Rows(SR)("Code").ToString.Trim & "]" & dt.Rows(SR)("CodeName")
                            End If

                            X1.Cells(p_col, 2) = FormatRound(dt.Rows(SR)("Oth1"), False, False)
                            X1.Cells(p_col, 3) = FormatRound(dt.Rows(SR)("Oth0"), False, False)
                            X1.Cells(p_col, 2).HorizontalAlignment = xlCenter
                            X1.Cells(p_col, 3).HorizontalAlignment = xlCenter
                            X1.Cells(p_col, 4).HorizontalAlignment = xlCenter

                            ' The share is the absolute net of the row divided by myTotal, rounded
                            ' to four places and shown as a percentage. A zero denominator writes
                            ' 0 instead of dividing. For example, Oth1 2500, Oth0 0 and myTotal
                            ' 10000 give 0.25, shown as 25.00%. Expense rows also show a positive
                            ' share.
                            If myTotal = 0 Then
                                X1.Cells(p_col, 4) = 0
                            Else
                                X1.Cells(p_col, 4) = RoundS(Math.Abs(dt.Rows(SR)("Oth1") - dt.Rows(SR)("Oth0")) / myTotal, 4)
                            End If
                            X1.Cells(p_col, 4).NumberFormatLocal = "0.00%"

                            ' When CheckBox1 is checked, notes are cut to their first 21
                            ' characters; otherwise the full trimmed text is written.
                            If CheckBox1.Checked Then
                                X1.Cells(p_col, 5) = Microsoft.VisualBasic.Left(dt.Rows(SR)("TypeName") & "", 21)
                            Else
                                X1.Cells(p_col, 5) = Trim(dt.Rows(SR)("TypeName") & "")
                            End If

                            X1.Range("A" & p_col & ":" & "Z" & p_col).Font.Size = 10

                            t(2) += CDBL_X(dt.Rows(SR)("Oth1"))
                            t(3) += CDBL_X(dt.Rows(SR)("Oth0"))
                            ts += 1  'Excel列數
                            p_col += 1

                            ProgressBar1.Value += 1
                        Next

                        dt.Clear()
                        '2017/09/22列印不足頁數就空白，每一單位為49
                        IsFirst = True
                        ' Pads the section so the total row falls on the next multiple of
                        ' nMaxLine. With p_col 30 it becomes 30 + (49 - 30) = 49, rows 30 to 48
                        ' are written blank column by column, and the total goes on row 49. If
                        ' p_col is already a multiple such as 49, nothing is padded. Resetting
                        ' IsFirst makes the next group write its own header.
                        If (p_col Mod nMaxLine) <> 0 Then
                            Dim NowIndex As Integer = p_col
                            p_col = p_col + (nMaxLine - (p_col Mod nMaxLine))
                            Call Dsp_cell(X1, 1, NowIndex, 1, p_col - 1, "", "", 0, "", 12, False, False, 0, False, "", False, xlCenter)
                            Call Dsp_cell(X1, 2, NowIndex, 2, p_col - 1, "", "", 0, "", 12, False, False, 0, False, "", False, xlCenter)
                            Call Dsp_cell(X1, 3, NowIndex, 3, p_col - 1, "", "", 0, "", 12, False, False, 0, False, "", False, xlCenter)
                            Call Dsp_cell(X1, 4, NowIndex, 4, p_col - 1, "", "", 0, "", 12, False, False, 0, False, "", False, xlCenter)
                            Call Dsp_cell(X1, 5, NowIndex, 5, p_col - 1, "", "", 0, "", 12, False, False, 0, False, "", False, xlCenter)
                        End If
                        ' Total row holds the income and expense sums and the net share over
                        ' myTotal. Column 5 shows income minus expense after six spaces; for
                        ' example, 12000 and 9000 give 3000.
                        X1.Cells(p_col, 1) = fw("總  合  計 :")
                        X1.Cells(p_col, 2) = FormatRound(t(2), False, False)
                        X1.Cells(p_col, 3) = FormatRound(t(3), False, False)
                        X1.Cells(p_col, 5) = fw("本月淨額(損):") & Space(6) & FormatRound((t(2) - t(3)), False, False)
                        X1.Range("A" & p_col & ":" & "Z" & p_col).Font.Bold = True
                        X1.Range("A" & p_col & ":" & "Z" & p_col).Font.Size = 10

                        If myTotal = 0 Then
                            X1.Cells(p_col, 4) = 0
                        Else
                            X1.Cells(p_col, 4) = RoundS(Math.Abs(t(2) - t(3)) / myTotal, 4)
                        End If
                        X1.Cells(p_col, 4).NumberFormatLocal = "0.00%"
                        p_col += 1
                    Next
                    Call X1.Cells(1, 1).Select()
                Catch ex As Exception
                    ' Re-raises through Err so the outer Catch reports the failure with ShowMsg.
                    ' The Finally below still shows Excel and releases the COM reference before
                    ' that happens.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    X1.Visible = True
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                End Try
            Else
                ' No groups means the dates and location matched nothing. Raising here sends the
                ' no-data message through ShowMsg, and the outer Finally still runs its cleanup.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Drops the temporary table whether or not printing succeeded, and shows again the
            ' controls hidden at the start.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnIncomeStatement") & " ", 0, False, "")
            Me.Button1.Visible = True
            Me.Button2.Visible = True
            Me.LinkLabel1.Visible = True
            Me.ProgressBar1.Visible = False

            dt_A02.Dispose()
            GC.Collect()

        End Try
    End Sub

    ''' <summary>
    ''' NPOI version used by Button1_Click. It builds an .xls workbook in memory with the same
    ''' sections as subPrn1, using a zero-based row index p_col, then saves the workbook under TEMP
    ''' and opens it with pub_open_prnExcel.
    ''' </summary>
    Private Sub subPrn2()
        Dim SqlStr As String, TitleStr As String
        Dim irow As Integer, icolumn As Integer
        Dim StrInStore As String = ""
        Dim dt_A02 As New DataTable
        Dim dt As New DataTable
        Dim Stitle As String
        Dim t(8) As Double
        Dim myTotal As Double
        Dim c1 As String
        Dim ts As Integer

        Try
            '--初始化
            Me.Button1.Visible = False
            Me.Button2.Visible = False
            Me.LinkLabel1.Visible = False
            Me.ProgressBar1.Visible = True
            Me.ProgressBar1.Value = 0

            Try
                If DateAndTime.DateDiff(DateInterval.Month, Convert.ToDateTime(TxtDay1.Text), Convert.ToDateTime(TxtDay2.Text), Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) > 6 Then
                    prn_ps = False
                Else
                    prn_ps = True
                End If
            Catch ex As Exception
                prn_ps = True
            End Try

            StrInStore = SqlInsert("A", False)
            Application.DoEvents()
            cPrnNum = FormatData()
            '--
            Dim AddHead As String = ""
            Call TIT_AD(ComboWarehouse, AddHead)
            TitleStr = fw("《 損益表 》") & AddHead

            Call Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnIncomeStatement") & " ", 0, False, "")
            Call CreateTemp(AdoConn1, StrInStore)
            c1 = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            SqlStr = " select a.A02,b.C01 from " & Ft_TableTemp("prnIncomeStatement") & " a " &
                     " left join TBA004 b on a.A02=b.A01 " &
                     " Group by a.A02,b.C01 Order by a.A02 "

            AdoConn1.objCmd.CommandText = SqlStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt_A02)

            If dt_A02.Rows.Count > 0 Then
                Try
                    t(2) = 0 '總收入
                    t(3) = 0 '總支出
                    Dim p_row, p_col As Integer
                    p_row = 1
                    ' NPOI rows are zero-based, so the first title row is index 0. The padding
                    ' formula then puts each total row at an index that is a multiple of 49, which
                    ' is one sheet row lower than subPrn1's 1-based layout.
                    p_col = 0

                    irow = 4
                    icolumn = 4
                    Dim ColStr As String = Chr(64 + (icolumn))

                    Dim iSort As Integer = 0, IsFirst As Boolean = True, iList As Integer = 0

                    ' HSSFWorkbook writes the legacy binary .xls format, which matches the .xls
                    ' extension used when the file is saved below.
                    Dim fn_List As New HSSF.UserModel.HSSFWorkbook
                    Dim fs_List As New IO.MemoryStream
                    Dim sheet_List As HSSF.UserModel.HSSFSheet = fn_List.CreateSheet()

                    '儲存格數字的格式
                    Dim dataFormat_List As HSSF.UserModel.HSSFDataFormat = fn_List.CreateDataFormat()
                    fn_List.CreateDataFormat()

                    ' NPOI column widths are in 1/256 of a character. 5632, 3200, 3200, 2176 and
                    ' 10752 give 22, 12.5, 12.5, 8.5 and 42 characters for the account, income,
                    ' expense, share and notes columns.
                    sheet_List.SetColumnWidth(0, 5632)
                    sheet_List.SetColumnWidth(1, 3200)
                    sheet_List.SetColumnWidth(2, 3200)
                    sheet_List.SetColumnWidth(3, 2176)
                    sheet_List.SetColumnWidth(4, 10752)

                    Dim ir As Integer
                    For ir = 0 To dt_A02.Rows.Count - 1

                        ' Same A to D denominator rules as subPrn1, limited to the current A02,
                        ' with the table name supplied through Ft_Tb.
                        Select Case ComboM.SelectedValue
                            Case "A"
                                SqlStr = " select " & Ft_IIF_ISnull_Sum("oth1")
                                SqlStr &= " from " & Ft_Tb("prnIncomeStatement") & " where left(Code,1)='4'"
                            Case "B"
                                SqlStr = " select " & Ft_IIF_ISnull_Sum("oth1") & " - " & Ft_IIF_ISnull_Sum("oth0")
                                SqlStr &= " from " & Ft_Tb("prnIncomeStatement") & " where left(Code,1)='4'"
                            Case "C"
                                SqlStr = " select " & Ft_IIF_ISnull_Sum("oth1")
                                SqlStr &= " from " & Ft_Tb("prnIncomeStatement") & " where 1=1"
                            Case "D"
                                SqlStr = " select " & Ft_IIF_ISnull_Sum("oth0")
                                SqlStr &= " from " & Ft_Tb("prnIncomeStatement") & " where 1=1"
                        End Select
                        SqlStr &= " and A02='" & dt_A02.Rows(ir)("A02").ToString.Replace("'", "''") & "'"

                        myTotal = Fun_GetData(AdoConn1, SqlStr, False)

                        ' Oth0 and Oth1 are wrapped in Ft_IIF_Isnull with "0" and aliased back to
                        ' their own names, so the row reads and CDBL_X totals below still find
                        ' them by column name.
                        SqlStr = " select Code,CodeName"
                        SqlStr &= "," & Ft_IIF_Isnull("Oth0", "0") & " as Oth0"
                        SqlStr &= "," & Ft_IIF_Isnull("Oth1", "0") & " as Oth1"
                        SqlStr &= ",Orders,TypeName "
                        SqlStr &= " from " & Ft_Tb("prnIncomeStatement") & " "
                        SqlStr &= " where A02='" & dt_A02.Rows(ir)("A02").ToString.Replace("'", "''") & "'"
                        SqlStr &= " Order by Orders,Code"

                        t(2) = 0
                        t(3) = 0

                        AdoConn1.objCmd.CommandText = SqlStr
                        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                        AdoConn1.objAdapt.Fill(dt)

                        ProgressBar1.Maximum = dt.Rows.Count + 1
                        ProgressBar1.Minimum = 0
                        ProgressBar1.Value = 0
                        ' Creates four fonts for each group: size 14 for the title rows, 11 for
                        ' the date row, and 10 for headings and totals. A second size-10 font,
                        ' created with False instead of True, is used for detail rows.
                        Dim tempStyle1 As SS.UserModel.IFont = fn_List.CreateFont
                        '字體大小
                        Call fun_excel_font(tempStyle1, 14, True, 0)
                        Dim tempStyle1_2 As SS.UserModel.IFont = fn_List.CreateFont
                        '字體大小
                        Call fun_excel_font(tempStyle1_2, 11, True, 0)

                        Dim tempStyle2 As SS.UserModel.IFont = fn_List.CreateFont
                        '字體大小
                        Call fun_excel_font(tempStyle2, 10, True, 0)

                        Dim tempStyle3 As SS.UserModel.IFont = fn_List.CreateFont
                        '字體大小
                        Call fun_excel_font(tempStyle3, 10, False, 0)

                        ' These styles pair the fonts with alignment. Titles, column headings and
                        ' amounts are centred. Dates, accounts and notes are left-aligned, and the
                        ' print date is right-aligned. style_ListM2 and style_ListB add the 0.00%
                        ' format for share cells.
                        Dim r1_1 As HSSF.UserModel.HSSFCellStyle = fn_List.CreateCellStyle()
                        '設置為上下同列置中
                        r1_1.VerticalAlignment = SS.UserModel.VerticalAlignment.Center
                        '水平置中
                        r1_1.Alignment = SS.UserModel.HorizontalAlignment.Center
                        r1_1.SetFont(tempStyle1)

                        Dim r2_1 As HSSF.UserModel.HSSFCellStyle = fn_List.CreateCellStyle()
                        '設置為上下同列置中
                        r2_1.VerticalAlignment = SS.UserModel.VerticalAlignment.Center
                        r2_1.Alignment = SS.UserModel.HorizontalAlignment.Left
                        r2_1.SetFont(tempStyle1_2)

                        Dim r2 As HSSF.UserModel.HSSFCellStyle = fn_List.CreateCellStyle()
                        '設置為上下同列置中
                        r2.VerticalAlignment = SS.UserModel.VerticalAlignment.Center
                        r2.Alignment = SS.UserModel.HorizontalAlignment.Right
                        r2.SetFont(tempStyle1_2)

                        Dim r1_1_2 As HSSF.UserModel.HSSFCellStyle = fn_List.CreateCellStyle()
                        '設置為上下同列置中
                        r1_1_2.VerticalAlignment = SS.UserModel.VerticalAlignment.Center
                        r1_1_2.Alignment = SS.UserModel.HorizontalAlignment.Left
                        r1_1_2.SetFont(tempStyle2)

                        Dim style_List4 As HSSF.UserModel.HSSFCellStyle = fn_List.CreateCellStyle() '標題格式
                        style_List4.VerticalAlignment = SS.UserModel.VerticalAlignment.Center
                        style_List4.Alignment = SS.UserModel.HorizontalAlignment.Center
                        style_List4.SetFont(tempStyle2)

                        Dim r2_1_1 As HSSF.UserModel.HSSFCellStyle = fn_List.CreateCellStyle()
                        r2_1_1.VerticalAlignment = SS.UserModel.VerticalAlignment.Center
                        r2_1_1.Alignment = SS.UserModel.HorizontalAlignment.Left
                        r2_1_1.SetFont(tempStyle3)

                        Dim r2_1_2 As HSSF.UserModel.HSSFCellStyle = fn_List.CreateCellStyle()
                        r2_1_2.VerticalAlignment = SS.UserModel.VerticalAlignment.Center
                        r2_1_2.Alignment = SS.UserModel.HorizontalAlignment.Center
                        r2_1_2.SetFont(tempStyle3)

                        Dim style_ListM2 As HSSF.UserModel.HSSFCellStyle = fn_List.CreateCellStyle()
                        style_ListM2.VerticalAlignment = SS.UserModel.VerticalAlignment.Center
                        style_ListM2.Alignment = SS.UserModel.HorizontalAlignment.Center
                        style_ListM2.DataFormat = dataFormat_List.GetFormat("0.00%")
                        style_ListM2.SetFont(tempStyle3)

                        Dim style_ListM As HSSF.UserModel.HSSFCellStyle = fn_List.CreateCellStyle()
                        style_ListM.VerticalAlignment = SS.UserModel.VerticalAlignment.Center
                        style_ListM.Alignment = SS.UserModel.HorizontalAlignment.Left
                        style_ListM.SetFont(tempStyle2)

                        Dim style_ListB As HSSF.UserModel.HSSFCellStyle = fn_List.CreateCellStyle()
                        style_ListB.VerticalAlignment = SS.UserModel.VerticalAlignment.Center
                        style_ListB.Alignment = SS.UserModel.HorizontalAlignment.Left
                        style_ListB.DataFormat = dataFormat_List.GetFormat("0.00%")
                        style_ListB.SetFont(tempStyle2)

                        '建立資料列
                        Dim newRow_List As HSSF.UserModel.HSSFRow = sheet_List.CreateRow(p_col)
                        For SR = 0 To dt.Rows.Count - 1
                            If IsFirst Then
                                Stitle = PuStoreName

                                ' Title text sits in column 0. setCellDataType receives that row
                                ' from column 0 to icolumn (4), the last of the five columns.
                                Dim C0_1 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(0)
                                C0_1.CellStyle = r1_1
                                C0_1.SetCellValue(Stitle)
                                Call setCellDataType(sheet_List, p_col, 0, p_col, icolumn)
                                p_col += 1

                                newRow_List = sheet_List.CreateRow(p_col)
                                Dim C1_S As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(0)
                                C1_S.CellStyle = r1_1
                                C1_S.SetCellValue(TitleStr)
                                Call setCellDataType(sheet_List, p_col, 0, p_col, icolumn)
                                p_col += 1

                                newRow_List = sheet_List.CreateRow(p_col)
                                Stitle = fw("日期:") & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim
                                Dim C1_2 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(0)
                                C1_2.CellStyle = r2_1
                                C1_2.SetCellValue(Stitle)

                                ' The date range gets columns 0 to 1 and the print date columns 2
                                ' to 4, both on the same row.
                                Call setCellDataType(sheet_List, p_col, 0, p_col, 1)

                                Stitle = fw("列印日期:") & Cdays()
                                Dim C1_3 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(2)
                                C1_3.CellStyle = r2
                                C1_3.SetCellValue(Stitle)
                                Call setCellDataType(sheet_List, p_col, 2, p_col, icolumn)
                                p_col += 1

                                newRow_List = sheet_List.CreateRow(p_col)
                                Dim C3_1 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(0)
                                C3_1.CellStyle = r1_1_2
                                C3_1.SetCellValue(fw("科  目  名  稱"))
                                Dim C3_2 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(1)
                                C3_2.CellStyle = style_List4
                                C3_2.SetCellValue(fw("收  入"))
                                Dim C3_3 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(2)
                                C3_3.CellStyle = style_List4
                                C3_3.SetCellValue(fw("支  出"))
                                Dim C3_4 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(3)
                                C3_4.CellStyle = style_List4
                                C3_4.SetCellValue(fw("佔比%"))
                                Dim C3_5 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(4)
                                C3_5.CellStyle = r1_1_2
                                C3_5.SetCellValue(fw("備          註"))
                                p_col += 1
                                newRow_List = sheet_List.CreateRow(p_col)
                                iList += 1
                                ts = 5
                                IsFirst = False
                            End If

                            ' Same indent rule as subPrn1: voucher rows, whose CodeName starts
                            ' with a space, get a full-width space and lose their padding spaces.
                            If Microsoft.VisualBasic.Left(dt.Rows(SR)("CodeName"), 1) = " " Then
                                Dim C4_1 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(0)
                                C4_1.CellStyle = r2_1_1
                                C4_1.SetCellValue("　[" & dt.Rows(SR)("Code").ToString.Trim & "]" & LTrim(dt.Rows(SR)("CodeName")))
                            Else
                                Dim C4_1 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(0)
                                C4_1.CellStyle = r2_1_1
                                C4_1.SetCellValue("[" & dt.Rows(SR)("Code").ToString.Trim & "]" & dt.Rows(SR)("CodeName"))
                            End If
                            Dim C4_2 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(1)
                            C4_2.CellStyle = r2_1_2
                            C4_2.SetCellValue(FormatRound(dt.Rows(SR)("Oth1"), False, False))
                            Dim C4_3 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(2)
                            C4_3.CellStyle = r2_1_2
                            C4_3.SetCellValue(FormatRound(dt.Rows(SR)("Oth0"), False, False))

                            ' Same share rule as subPrn1: the absolute net of the row over
                            ' myTotal, rounded to four places, with 0 written when the denominator
                            ' is zero. The style shows the value as 0.00%.
                            If myTotal = 0 Then
                                Dim C4_4 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(3)
                                C4_4.CellStyle = style_ListM2
                                C4_4.SetCellValue(0)
                            Else
                                Dim C4_4 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(3)
                                C4_4.CellStyle = style_ListM2
                                C4_4.SetCellValue(RoundS(Math.Abs(dt.Rows(SR)("Oth1") - dt.Rows(SR)("Oth0")) / myTotal, 4))
                            End If
                            If CheckBox1.Checked Then
                                Dim C4_5 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(4)
                                C4_5.CellStyle = r2_1_1
                                C4_5.SetCellValue(Microsoft.VisualBasic.Left(dt.Rows(SR)("TypeName") & "", 21))
                            Else
                                Dim C4_5 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(4)
                                C4_5.CellStyle = r2_1_1
                                C4_5.SetCellValue(Trim(dt.Rows(SR)("TypeName") & ""))
                            End If
                            t(2) += CDBL_X(dt.Rows(SR)("Oth1"))
                            t(3) += CDBL_X(dt.Rows(SR)("Oth0"))
                            ts += 1  'Excel列數
                            p_col += 1
                            ' A new row is created after every detail row, so the next detail row,
                            ' the padding cells or the total cells always have a row to land in.
                            newRow_List = sheet_List.CreateRow(p_col)

                            ProgressBar1.Value += 1
                        Next

                        dt.Clear()
                        '2017/09/22列印不足頁數就空白，每一單位為49
                        IsFirst = True
                        ' For example, when details end at p_col 30, p_col becomes 49. Blank cells
                        ' go on row 30, each column's range from 30 to 48 is passed to
                        ' setCellDataType, and row 49 is created for the totals. When p_col is
                        ' already a multiple of 49, the totals use the row already created.
                        If (p_col Mod nMaxLine) <> 0 Then
                            Dim NowIndex As Integer = p_col
                            p_col = p_col + (nMaxLine - (p_col Mod nMaxLine))
                            Dim C5_1 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(0)
                            C5_1.CellStyle = r2_1_1
                            C5_1.SetCellValue("")
                            Call setCellDataType(sheet_List, NowIndex, 0, p_col - 1, 0)
                            Dim C5_2 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(1)
                            C5_2.CellStyle = r2_1_2
                            C5_2.SetCellValue("")
                            Call setCellDataType(sheet_List, NowIndex, 1, p_col - 1, 1)
                            Dim C5_3 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(2)
                            C5_3.CellStyle = r2_1_2
                            C5_3.SetCellValue("")
                            Call setCellDataType(sheet_List, NowIndex, 2, p_col - 1, 2)
                            Dim C5_4 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(3)
                            C5_4.CellStyle = r2_1_2
                            C5_4.SetCellValue("")
                            Call setCellDataType(sheet_List, NowIndex, 3, p_col - 1, 3)
                            Dim C5_5 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(4)
                            C5_5.CellStyle = r2_1_1
                            C5_5.SetCellValue("")
                            Call setCellDataType(sheet_List, NowIndex, 4, p_col - 1, 4)
                            newRow_List = sheet_List.CreateRow(p_col)
                        End If
                        ' Total row holds the income and expense sums, the net share over myTotal,
                        ' and the net income minus expense after six spaces. Every cell uses the
                        ' bold size-10 styles.
                        Dim C6_1 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(0)
                        C6_1.CellStyle = style_ListM
                        C6_1.SetCellValue(fw("總  合  計 :"))
                        Dim C6_2 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(1)
                        C6_2.CellStyle = style_ListM
                        C6_2.SetCellValue(FormatRound(t(2), False, False))
                        Dim C6_3 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(2)
                        C6_3.CellStyle = style_ListM
                        C6_3.SetCellValue(FormatRound(t(3), False, False))


                        If myTotal = 0 Then
                            Dim C6_4 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(3)
                            C6_4.CellStyle = style_ListB
                            C6_4.SetCellValue(0)
                        Else
                            Dim C6_4 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(3)
                            C6_4.CellStyle = style_ListB
                            C6_4.SetCellValue(RoundS(Math.Abs(t(2) - t(3)) / myTotal, 4))
                        End If
                        Dim C6_5 As HSSF.UserModel.HSSFCell = newRow_List.CreateCell(4)
                        C6_5.CellStyle = style_ListM
                        C6_5.SetCellValue(fw("本月淨額(損):") & Space(6) & FormatRound((t(2) - t(3)), False, False))
                        p_col += 1
                    Next


                    '列印設定
                    sheet_List.PrintSetup.PaperSize = 9 'A4硬設定為9(不列印)
                    sheet_List.PrintSetup.Landscape = False '直列印,true為橫的,false為直的

                    sheet_List.VerticallyCenter = False '垂直置中
                    sheet_List.HorizontallyCenter = True '水平置中

                    '自動縮放等設定
                    sheet_List.PrintSetup.FitWidth = 1                    '設定寬度為 1 (也就是扭成一頁寬)
                    sheet_List.PrintSetup.FitHeight = 1                    '設定高度為 1 (也就是扭成一頁高)
                    ' FitToPage is False, so the FitWidth and FitHeight values above do not take
                    ' effect and printing uses Scale 100.
                    sheet_List.FitToPage = False                               '自動縮放
                    sheet_List.PrintSetup.Scale = 100                        '百分比縮放
                    sheet_List.DisplayGridlines = True     '顯示格線(顯示用)，是否顯示格線
                    sheet_List.IsPrintGridlines = True     '顯示格線(轉出用)，列印是否顯示格線

                    '邊界
                    sheet_List.SetMargin(SS.UserModel.MarginType.TopMargin, 0.3) '設定邊界　上方
                    sheet_List.SetMargin(SS.UserModel.MarginType.LeftMargin, 0.3) '設定邊界　左方
                    sheet_List.SetMargin(SS.UserModel.MarginType.RightMargin, 0.3) '設定邊界　右方
                    sheet_List.SetMargin(SS.UserModel.MarginType.BottomMargin, 0.3) '設定邊界　下方

                    ' The workbook is serialized to memory, then copied to a file under
                    ' Apppath\TEMP named from the current time down to milliseconds, so successive
                    ' runs get different names.
                    fn_List.Write(fs_List)
                    fs_List.Flush()
                    fs_List.Position = 0

                    Dim fstr As String = ""
                    Dim IOstr As Byte() = fs_List.ToArray
                    fstr = Apppath & String.Format("\TEMP\{0}.xls", Format(Now(), "yyyyMMddHHmmssfff"))
                    ' FileMode.Create replaces a file of the same name. The stream is flushed and
                    ' closed before the path is handed to pub_open_prnExcel.
                    Dim fso As New System.IO.FileStream(fstr, System.IO.FileMode.Create)
                    fso.Write(IOstr, 0, IOstr.Length)
                    fso.Flush()
                    fso.Close()

                    Dim c2 As String = ""
                    ' A False result carries its message in c2, which is raised so the outer Catch
                    ' shows it.
                    If pub_open_prnExcel(X1, fstr, c2) = False Then
                        Err.Description = c2
                        Err.Raise(1)
                    End If
                Catch ex As Exception
                    ' Re-raises so the outer Catch reports the failure through ShowMsg, and the
                    ' outer Finally then drops the temporary table.
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
            Else
                ' No groups means the dates and location matched nothing, so the no-data message
                ' is raised for ShowMsg.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Cleanup runs on success and on failure: it drops the temporary table, shows the
            ' hidden buttons and link again, and hides the progress bar.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnIncomeStatement") & " ", 0, False, "")
            Me.Button1.Visible = True
            Me.Button2.Visible = True
            Me.LinkLabel1.Visible = True
            Me.ProgressBar1.Visible = False

            dt_A02.Dispose()
            GC.Collect()

        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens help keyed by this form's Name.
        Call frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay1.DoubleClick
        ' Opens the date picker seeded with the current text and writes back what it returns. The
        ' TxtDay2 handler below does the same for the end date.
        Me.TxtDay1.Text = ShowHelp.SelectDate(Me.TxtDay1.Text, "", False, False, False)
    End Sub
    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        Me.TxtDay2.Text = ShowHelp.SelectDate(Me.TxtDay2.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Shows which total is the denominator of the share column. A uses sales, B sales minus
    ''' returns, C all income and D all expenses. Load calls this handler once, so the label matches
    ''' the initial choice.
    ''' </summary>
    Private Sub ComboM_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboM.SelectionChangeCommitted
        Select Case Me.ComboM.SelectedValue
            Case "A" : Me.LabelMSG.Text = fw("銷售額為分母，分析項目佔比")
            Case "B" : Me.LabelMSG.Text = fw("實際銷售為分母，分析項目佔比")
            Case "C" : Me.LabelMSG.Text = fw("全部收入為分母，分析項目佔比")
            Case "D" : Me.LabelMSG.Text = fw("全部支出為分母，分析項目佔比")
        End Select
    End Sub
End Class
