' Produces the receipt detail report (收款明細表) for a receipt-date range, optionally narrowed by
' outlet, receivable type and customer, and hands it to the user as a spreadsheet. Load seeds the
' date boxes and combo lists. Button1_Click logs the chosen criteria through ReportSearch and then
' runs subPrn2. subPrn2 unions several SQL selects into one table, lets FIX_TB1 turn each
' document's receipts into a running unpaid balance, re-sorts by receipt date, and writes one
' block per date with a subtotal, plus a final grand total, into an NPOI .xls file opened through
' pub_open_prnExcel. subPrn1 builds a similar layout by driving Excel through Fun_Excel.X1 with
' fewer sources. The customer box txtC04, its name label LabC04 and the text of LinkLabel2 are
' form state shared by the lookup handlers and both print routines.
Imports EZTsLogic
Imports EZTDLL.CLASS_DB
Imports EZTDLL.Function_DLL
Imports System.Data.SqlClient
Imports EZTSlogic.MainClass
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Public Class prnARDayList
    Dim cPrnNum As String
    Const nMaxLine As Integer = 48 '印表機一行最多寫幾個中文字 + 1

    ''' <summary>
    ''' Disposing on close releases the form's controls and handles as soon as the window shuts;
    ''' Button2_Click reaches this through Me.Close.
    ''' </summary>
    Private Sub prnARDayList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Closes the form without printing; the FormClosed handler then disposes it.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking opens the date picker seeded with the box's current text, and whatever
    ''' ShowHelp.SelectDate returns replaces that text; both print routines use the two boxes,
    ''' trimmed, as the inclusive bounds of a BETWEEN on the receipt date a.C01.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Same picker for the end of the range; nothing here or in the print routines keeps it after
    ''' TxtDay1, so a reversed range matches no rows and ends in the no-data message.
    ''' </summary>
    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Prepares the form: icon and caption, font size, default dates, an empty customer filter, and
    ''' the outlet and type lists, then applies the 微軟正黑體 font through ms_ttf.
    ''' </summary>
    Private Sub prnARDayList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '最小化、最大化圖示 ======================
        Me.Icon = AppFromIcon()
        ' When titletype is on, the caption gets the form name in square brackets as a prefix;
        ' Button1_Click removes exactly that prefix again before passing the caption to
        ' ReportSearch, so the logged title is the same either way.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        '==========================================       
        SetFontSize(Me)

        ' Both ends start at Cdays, so an untouched form reports the receipts of that single day.
        TxtDay1.Text = Cdays
        TxtDay2.Text = Cdays

        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor

        ' An empty customer code means no customer filter, which also lets the print SQL include
        ' the return (單據性質 B) rows that are left out whenever a customer is entered.
        txtC04.Text = ""
        txtC04.BackColor = SelectColor
        LabC04.Text = ""

        ComType.BackColor = UnLockColor
        Dim cCombSTR As String
        ' The outlet list comes from fun_ComboWarehouseTSQL("B") plus one extra entry shown as
        ' pub_全據點 with an empty value; the print SQL adds the e.A01 condition only when the
        ' selected value is not blank, so that entry means every outlet.
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", {""}, {pub_全據點}, LabWarehouse, Nothing, Nothing, Nothing)
        ' Receivable types come from TBB009AC, with A01 as the value and C01 as the text, leaving
        ' out codes 00004 and 00000 and any row whose C03 is 'Y', ordered by code.
        cCombSTR = " select A01 as cNo,C01 as cText "
        cCombSTR = cCombSTR & String.Format(" from TBB009AC Where A01 not in ('{0}','{1}') and C03<>'Y'", "00004", "00000")
        cCombSTR = cCombSTR & " order by A01"
        ' The "Space" argument is passed to ComboLists along with the query; the empty value
        ' selected next is what turns the type filter off.
        ComboLists(ComType, cCombSTR, "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' With an empty selected value the b.C06 condition is not appended, so all types are
        ' reported; a value of "1" also switches the report title to the credit-card wording.
        ComType.SelectedValue = ""

        '設定字型
        ms_ttf(Me, "微軟正黑體")

    End Sub

#Region "Excel處理"
    Private Sub CreateTemp(ByRef DB As ClassDB)
    End Sub

#End Region

    ''' <summary>
    ''' Records the search criteria and then prints. cWhere becomes pipe-separated label:value
    ''' pairs, for example 據點:&lt;outlet&gt;|收款日期區間:&lt;from&gt;~&lt;to&gt;|應收種類:&lt;type&gt;; any
    ''' exception raised while building or logging it is shown through ShowMsg instead of
    ''' propagating.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Try
            Dim cWhere As String = ""
            ' The outlet part is logged only while the combo is visible, whereas the print SQL
            ' filters on its selected value regardless of visibility.
            If Me.ComboWarehouse.Visible = True Then cWhere = cWhere & "據點:" & ComboWarehouse.Text & "|"
            cWhere = cWhere & "收款日期區間:" & Me.TxtDay1.Text & "~" & Me.TxtDay2.Text & "|"
            ' The type and customer parts log the displayed text, not the selected code; the
            ' customer part joins the code with the name held in LabC04.
            If Me.ComType.Text.Trim <> "" Then cWhere = cWhere & "應收種類:" & Me.ComType.Text & "|"
            If Me.txtC04.Text.Trim <> "" Then cWhere = cWhere & "顧客:" & txtC04.Text & " " & LabC04.Text & "|"
            ' Drops the trailing "|". The date part is always appended, so cWhere is never blank
            ' here and this always runs.
            If cWhere.Trim <> "" Then cWhere = Mid(cWhere, 1, Len(cWhere) - 1)
            ' The caption is passed without the bracketed form-name prefix that Load may add.
            ReportSearch(Me.Name, Me.Text.Replace("[" & Me.Name & "]", ""), cWhere)
            '列印
            Call subPrn2()
        Catch ex As Exception
            ' subPrn2 catches and reports its own errors, so this handler mainly covers failures
            ' in building the criteria or inside ReportSearch.
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' 收款明細表
    ''' </summary>
    Private Sub subPrn1()
        ' Builds the receipt report by writing into the template book4.xlsx through Fun_Excel.X1,
        ' one sheet row per result row. It uses only the sales (A) source and, without a customer,
        ' the return (B) source, counts receipt cash from a.C02 alone, and has no remarks column,
        ' unlike subPrn2.
        Dim cTitle, cCOM As String
        Dim ncount, i As Integer
        Dim tmpDT As New DataTable
        Dim bydt As New DataTable
        ' Totals indexed by report column number: 2 cash, 3 sales discount, 4 expenses, 5 receipt
        ' subtotal, 10 receivable, 11 received, 12 unpaid. nft1 holds the current date block and
        ' is cleared at each block header; nft2 holds the grand total for the whole run.
        Dim nft1 As Double() = New Double(12) {}
        Dim nft2 As Double() = New Double(12) {}
        ' Receipt-side total of the current date block (cash + discount + expenses), compared with
        ' the receivable and received totals when a customer filter is set.
        Dim nft3 As Double
        Dim SB As New Text.StringBuilder
        ' cChenneed holds the date of the block being written; cNO holds the last receipt number
        ' written, so that receipt's header-level amounts are printed and totalled once.
        Dim cChenneed, cNO As String
        cChenneed = ""
        cNO = ""

        Try
            ' Buttons and the help link are hidden while the report runs, so it cannot be started
            ' twice or the form closed mid-run; the outer Finally restores them on every path.
            Button1.Visible = False
            Button2.Visible = False
            LinkLabel1.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            ' Refreshed from FormatData at the start of each run.
            cPrnNum = FormatData

            ' A selected type value of "1" gives the credit-card title; every other value,
            ' including the empty one, gives the plain title.
            If ComType.SelectedValue = "1" Then
                cTitle = fw("《 收款明細表-信用卡 》")
            Else
                cTitle = fw("《 收款明細表 》")
            End If

            CreateTemp(AdoConn1)
            '公司名稱
            cCOM = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' 收款資料SQL
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            SB.Clear()
            ' First select: receipt headers TBB100 (a) joined to their detail lines TBB101 (b) and
            ' to sales documents TBB009 (c) for lines with 單據性質 A. The customer name comes from
            ' TBA037, the outlet name from TBA106, and the receivable amount from TBB009AR matched
            ' on both document and type b.C06, so a document split over several types yields one
            ' row per type.
            SB.AppendLine("Select a.C01 as 收款日期,")
            SB.AppendLine("a.A01 as 收入編號,")
            SB.AppendLine("a.C02 as 現金,")
            SB.AppendLine("a.C12 as 銷貨折讓,")
            SB.AppendLine("a.C10 as 費用,")
            SB.AppendLine("rtrim(c.C04)+' '+d.C02 as 顧客,")
            SB.AppendLine("c.A01 as 銷售單號,")
            SB.AppendLine("left(c.C01,7) as 銷售年月,")
            SB.AppendLine("b.C03 as 收款金額, ")
            SB.AppendLine("f.C01 as 應收金額, ")
            ' Placeholder of 0; FIX_TB1 overwrites it with the running unpaid balance after the
            ' fill.
            SB.AppendLine("0 as 未收餘額 ,")
            SB.AppendLine("b.C04 as 單據性質,")
            SB.AppendLine("e.C01 as 據點,")
            SB.AppendLine("f.A03 as ComType,")
            ' Correlated lookup of the type's display name in TBB009AC by f.A03.
            SB.AppendLine("(select x.C01 from TBB009AC x where x.A01=f.A03) as 收款方式")
            SB.AppendLine("from (((((TBB100 a inner join TBB101 b on a.A01=b.A01)")
            SB.AppendLine("inner join TBB009 c on b.C01=c.A01)")
            SB.AppendLine("left join TBA037 d on c.C04=d.A01)")
            ' The outlet key is the sales document's c.C43; a document without a matching TBA106
            ' row has a NULL e.A01 and so drops out whenever an outlet is selected.
            SB.AppendLine("left join TBA106 e on c.C43=e.A01)")
            ' Left join, so a document line with no TBB009AR row for its type still appears, with
            ' a NULL receivable and type.
            SB.AppendLine("left join TBB009AR f on b.C01=f.A01 and b.C06=f.A03)")
            SB.AppendLine("where b.C04='A'")
            ' BETWEEN includes both ends, so giving the same day twice returns exactly that day.
            SB.AppendLine(String.Format("and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text.Trim & ""), SqlInsert(TxtDay2.Text.Trim & "")))
            If Me.txtC04.Text.Trim <> "" Then
                ' Customer filter on the sales document's customer column c.C04, built by
                ' MLogin.Ft_Like.
                SB.AppendLine(MLogin.Ft_Like("and", "c.C04", txtC04.Text))
            End If
            ' Trim(... & "") turns a Nothing selected value into an empty string, so an unset
            ' combo adds no condition instead of failing.
            If Trim(Me.ComType.SelectedValue & "") <> "" Then SB.AppendLine(String.Format("and b.C06={0}", SqlInsert(ComType.SelectedValue)))
            If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SB.AppendLine(String.Format("and e.A01={0}", SqlInsert(ComboWarehouse.SelectedValue)))
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' 訂金資料 - 如果有填顧客則不加入 2020/07/02
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If Me.txtC04.Text.Trim = "" Then
                ' Second select, only without a customer filter: receipt lines with 單據性質 B against
                ' TBB016 documents, named as vendors from TBA006. It must return the same fifteen
                ' columns in the same order as the first select for UNION ALL to work; ComType and
                ' 收款方式 are empty strings, the receivable is c.C11, and the type filter is not
                ' applied to these rows.
                SB.AppendLine("Union all")
                SB.AppendLine("Select a.C01 as 收款日期,")
                SB.AppendLine("a.A01 as 收入編號,")
                SB.AppendLine("a.C02 as 現金,")
                SB.AppendLine("a.C12 as 銷貨折讓,")
                SB.AppendLine("a.C10 as 費用,")
                SB.AppendLine("rtrim(c.C02)+' '+d.C02 as 顧客,")
                SB.AppendLine("c.A01 as 銷售單號,")
                SB.AppendLine("left(c.C01,7) as 銷售年月,")
                SB.AppendLine("b.C03 as 收款金額, ")
                SB.AppendLine("c.C11 as 應收金額, ")
                SB.AppendLine("0 as 未收餘額,")
                SB.AppendLine("b.C04 as 單據性質,")
                SB.AppendLine("e.C01 as 據點,")
                SB.AppendLine("'' as ComType,")
                SB.AppendLine("'' as 收款方式")
                SB.AppendLine("from ((((TBB100 a inner join TBB101 b on a.A01=b.A01)")
                SB.AppendLine("inner join TBB016 c on b.C01=c.A01)")
                SB.AppendLine("left join TBA006 d on c.C02=d.A01)")
                SB.AppendLine("left join TBA106 e on c.C13=e.A01)")
                SB.AppendLine("where b.C04='B'")
                SB.AppendLine(String.Format("and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text.Trim & ""), SqlInsert(TxtDay2.Text.Trim & "")))
                ' The outlet for return rows is reached through c.C13.
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SB.AppendLine(String.Format("and e.A01={0}", SqlInsert(ComboWarehouse.SelectedValue)))
            End If

            ' Positional ORDER BY over the whole union: columns 1, 12, 2, 7, 14 are 收款日期, 單據性質,
            ' 收入編號, 銷售單號 and ComType, the same keys as the DefaultView sort below. Adding or
            ' moving a select column shifts these numbers.
            SB.AppendLine("order by 1,12,2,7,14")

            AdoConn1.objCmd.CommandText = SB.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            ' AdoConn1 is shared; its command text and adapter select command are replaced for
            ' this query.
            AdoConn1.objAdapt.Fill(tmpDT)

            ' Runs on the rows in SQL order, before the re-sort, because FIX_TB1 carries a balance
            ' only between adjacent rows.
            Call FIX_TB1(tmpDT)
            '【顧客因素排序】
            tmpDT.DefaultView.Sort = "收款日期,單據性質,收入編號,銷售單號,ComType"
            ' ToTable copies the view into a new table in sorted order; the loop below reads bydt,
            ' not tmpDT.
            bydt = tmpDT.DefaultView.ToTable

            ' An empty result skips Excel entirely and raises the no-data message, which the outer
            ' Catch shows.
            If bydt.Rows.Count > 0 Then
                ' One step per row plus one spare, so the bar never passes its maximum.
                ProgressBar1.Maximum = bydt.Rows.Count + 1
                ProgressBar1.Value = 0
                Try
                    '打開Excel
                    PubOpenExcelApplication(Fun_Excel.X1)
                    PubOpenExcel(Fun_Excel.X1, Apppath & "\Excel\book4.xlsx", False, "")
                    Fun_Excel.X1.Visible = False

                    Dim cComm As String = ""

                    ' Both total arrays start at zero; nft1 is cleared again at each date header.
                    nft1(2) = 0
                    nft1(3) = 0
                    nft1(4) = 0
                    nft1(5) = 0
                    nft1(10) = 0
                    nft1(11) = 0
                    nft1(12) = 0
                    nft2(2) = 0
                    nft2(3) = 0
                    nft2(4) = 0
                    nft2(5) = 0
                    nft2(9) = 0
                    nft2(10) = 0
                    nft2(11) = 0
                    nft2(12) = 0

                    '定位點
                    Dim nLine As Integer = 1
                    ' nLine is the sheet row being written. nC1 is the last report column (13, the
                    ' outlet column) and bounds the headings and borders.
                    Dim nRow As Integer = 1
                    Dim nC1 As Integer = 13
                    Dim cSumC1 As String = ""

                    Dim Bfirst As Boolean = True

                    ' Column letter of nC1, used as the right end of the border drawn above each
                    ' subtotal.
                    cSumC1 = GetExcelCol(nC1)                     '計算合計第一行Excel欄位名稱

                    ' Clears the template's columns so earlier content does not mix with this
                    ' report.
                    Fun_Excel.X1.Columns.Delete()

                    Fun_Excel.X1.Columns.Font.Size = 10

                    '欄寬
                    Fun_Excel.X1.Columns(GetExcelCol(1) & ":" & GetExcelCol(1)).ColumnWidth = 9.88
                    Fun_Excel.X1.Columns(GetExcelCol(2) & ":" & GetExcelCol(2)).ColumnWidth = 7.88
                    Fun_Excel.X1.Columns(GetExcelCol(3) & ":" & GetExcelCol(3)).ColumnWidth = 11.63
                    Fun_Excel.X1.Columns(GetExcelCol(4) & ":" & GetExcelCol(4)).ColumnWidth = 11.63
                    Fun_Excel.X1.Columns(GetExcelCol(5) & ":" & GetExcelCol(5)).ColumnWidth = 9.88
                    Fun_Excel.X1.Columns(GetExcelCol(6) & ":" & GetExcelCol(6)).ColumnWidth = 16
                    Fun_Excel.X1.Columns(GetExcelCol(7) & ":" & GetExcelCol(7)).ColumnWidth = 19
                    Fun_Excel.X1.Columns(GetExcelCol(8) & ":" & GetExcelCol(8)).ColumnWidth = 5.75
                    Fun_Excel.X1.Columns(GetExcelCol(9) & ":" & GetExcelCol(9)).ColumnWidth = 8
                    Fun_Excel.X1.Columns(GetExcelCol(10) & ":" & GetExcelCol(10)).ColumnWidth = 8
                    Fun_Excel.X1.Columns(GetExcelCol(11) & ":" & GetExcelCol(11)).ColumnWidth = 8
                    Fun_Excel.X1.Columns(GetExcelCol(12) & ":" & GetExcelCol(12)).ColumnWidth = 8

                    ' Text format "@" on A:Z stores the written values as text; the B:E and I:K
                    ' lines set the same format again on ranges already covered.
                    Fun_Excel.X1.Columns("A:Z").NumberFormatLocal = "@"
                    Fun_Excel.X1.Columns("B:E").NumberFormatLocal = "@"
                    Fun_Excel.X1.Columns("I:K").NumberFormatLocal = "@" '物品編號、數量

                    ' Walks the sorted rows once. Each date block opens with a header (company,
                    ' title, date line, column headings), continues with one line per row, and
                    ' closes with a subtotal when the next row's date differs or the rows run out.
                    For i = 0 To bydt.Rows.Count - 1
                        ' Bfirst is true for the first row and after every subtotal, so each new
                        ' receipt date gets its own header and its nft1 totals start again.
                        If Bfirst Then
                            cChenneed = bydt.Rows(i).Item("收款日期")
                            nft1(2) = 0
                            nft1(3) = 0
                            nft1(4) = 0
                            nft1(5) = 0
                            nft1(9) = 0
                            nft1(10) = 0
                            nft1(11) = 0
                            ' The company line shows PuStoreName, or a prompt to enter the name in
                            ' the settings when it is blank.
                            Dsp_cell(Fun_Excel.X1, nRow, nLine, nC1, nLine, cCOM, "Space", 0, , 12)
                            nLine = nLine + 1
                            Dsp_cell(Fun_Excel.X1, nRow, nLine, nC1, nLine, cTitle, "Space", 0, , 12)
                            nLine = nLine + 1
                            ' With a customer filter the date line also names the customer code
                            ' and the name in LabC04.
                            If txtC04.Text.Trim = "" Then
                                cComm = fw("收款日:") & bydt.Rows(i).Item("收款日期")
                            Else
                                cComm = fw("收款日:") & bydt.Rows(i).Item("收款日期") & fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim & ""
                            End If
                            Dsp_cell(Fun_Excel.X1, nRow, nLine, nC1, nLine, cComm, "R", 0, , 12)
                            nLine = nLine + 1
                            ' Column headings in the same order as the data columns written below;
                            ' columns 2 and 11 share the heading 已收金額 but hold the receipt cash
                            ' and the amount applied to this document.
                            Fun_Excel.X1.Cells(nLine, 1) = fw("收款單號")
                            Fun_Excel.X1.Cells(nLine, 2) = fw("已收金額")
                            Fun_Excel.X1.Cells(nLine, 3) = fw("銷售退回折抵")
                            Fun_Excel.X1.Cells(nLine, 4) = fw("其他支出折抵")
                            Fun_Excel.X1.Cells(nLine, 5) = fw("已收款小計")
                            Fun_Excel.X1.Cells(nLine, 6) = fw("單號")
                            Fun_Excel.X1.Cells(nLine, 7) = fw("顧客/廠商")
                            Fun_Excel.X1.Cells(nLine, 8) = fw("年月")
                            Fun_Excel.X1.Cells(nLine, 9) = fw("收款方式")
                            Fun_Excel.X1.Cells(nLine, 10) = fw("應收金額")
                            Fun_Excel.X1.Cells(nLine, 11) = fw("已收金額")
                            Fun_Excel.X1.Cells(nLine, 12) = fw("未收餘額")
                            ' When PuC109 is "B" the outlet column is left out, here and on every
                            ' data line.
                            If Not PuC109 = "B" Then
                                Fun_Excel.X1.Cells(nLine, 13) = "據點"
                            End If
                            Fun_Excel.X1(GetExcelCol(1) & nLine & ":" & GetExcelCol(nC1) & nLine).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                            Fun_Excel.X1(GetExcelCol(1) & nLine & ":" & GetExcelCol(nC1) & nLine).Font.Bold = True
                            Fun_Excel.X1(GetExcelCol(1) & nLine & ":" & GetExcelCol(nC1) & nLine).Font.Size = 10

                            ' The data lines start directly below the column headings.
                            nLine = nLine + 1
                            nRow = nRow + 1
                            ncount = 5
                            Bfirst = False
                        End If
                        CDBL_X(bydt.Rows(i).Item("應收金額").ToString)
                        CDBL_X(bydt.Rows(i).Item("收款金額").ToString)

                        Dim cl As Double = 0
                        ' Receipt-level amount for the row's receipt: cash + sales discount +
                        ' expenses from TBB100, e.g. 1000 + 0 + 50 = 1050. Every row of the same
                        ' receipt carries the same three values.
                        cl = CDBL_X(bydt.Rows(i).Item("現金").ToString) + CDBL_X(bydt.Rows(i).Item("銷貨折讓").ToString) + CDBL_X(bydt.Rows(i).Item("費用").ToString)
                        '同一張如果有不同單據性質時要分開顯示 2020/07/02
                        If cNO.Trim <> Trim(bydt.Rows(i).Item("收入編號")) Then
                            ' First row of a receipt: writes and totals columns 1 to 5 once. Later
                            ' rows of the same receipt, which pay other documents, go to the Else
                            ' branch and add only document columns 10 to 12, so a receipt of 1050
                            ' covering two documents adds 1050 to nft1(5) once. cNO is not cleared
                            ' between blocks; all rows of one receipt share a.C01 and so fall in
                            ' the same block.
                            cNO = bydt.Rows(i).Item("收入編號")
                            Fun_Excel.X1.Cells(nLine, 1) = CType(bydt.Rows(i).Item("收入編號"), System.Object)
                            Fun_Excel.X1.Cells(nLine, 2) = FormatRound(bydt.Rows(i).Item("現金"), False)
                            Fun_Excel.X1.Cells(nLine, 3) = FormatRound(bydt.Rows(i).Item("銷貨折讓"), False)
                            Fun_Excel.X1.Cells(nLine, 4) = FormatRound(bydt.Rows(i).Item("費用"), False)
                            Fun_Excel.X1.Cells(nLine, 5) = FormatRound(cl, False)
                            ' A rows are labelled as sales to a customer, B rows as purchase
                            ' returns from a vendor; any other value leaves columns 6 and 7
                            ' unwritten.
                            Select Case bydt.Rows(i).Item("單據性質") & ""
                                Case "A"
                                    Fun_Excel.X1.Cells(nLine, 6) = Trim(bydt.Rows(i).Item("銷售單號") & "") & fw("(銷售)")
                                    Fun_Excel.X1.Cells(nLine, 7) = fw("(顧客)") & bydt.Rows(i).Item("顧客")
                                Case "B"
                                    Fun_Excel.X1.Cells(nLine, 6) = Trim(bydt.Rows(i).Item("銷售單號") & "") & fw("(進貨退回)")
                                    Fun_Excel.X1.Cells(nLine, 7) = fw("(廠商)") & bydt.Rows(i).Item("顧客")
                            End Select
                            ' A blank name would otherwise leave only the bracketed label, so the
                            ' cell is cleared.
                            If Trim(bydt.Rows(i).Item("顧客") & "") = "" Then Fun_Excel.X1.Cells(nLine, 7) = ""
                            Fun_Excel.X1.Cells(nLine, 8) = bydt.Rows(i).Item("銷售年月")
                            Fun_Excel.X1.Cells(nLine, 9) = bydt.Rows(i).Item("收款方式")
                            Fun_Excel.X1.Cells(nLine, 10) = FormatRound(bydt.Rows(i).Item("應收金額"), False)
                            Fun_Excel.X1.Cells(nLine, 11) = FormatRound(bydt.Rows(i).Item("收款金額"), False)
                            Fun_Excel.X1.Cells(nLine, 12) = FormatRound(bydt.Rows(i).Item("未收餘額"), False)
                            If Not PuC109 = "B" Then Fun_Excel.X1.Cells(nLine, 13) = bydt.Rows(i).Item("據點")
                            Fun_Excel.X1.Cells(nLine, 2).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 3).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 4).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 5).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 10).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 11).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 12).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

                            ' The Item values are Objects added to Double through late binding;
                            ' 未收餘額, and 應收金額 on carried rows, are the values FIX_TB1 wrote.
                            nft1(2) += bydt.Rows(i).Item("現金")
                            nft1(3) += bydt.Rows(i).Item("銷貨折讓")
                            nft1(4) += bydt.Rows(i).Item("費用")
                            nft1(5) += cl
                            nft1(10) += bydt.Rows(i).Item("應收金額")
                            nft1(11) += bydt.Rows(i).Item("收款金額")
                            nft1(12) += bydt.Rows(i).Item("未收餘額")

                            nft2(2) += bydt.Rows(i).Item("現金")
                            nft2(3) += bydt.Rows(i).Item("銷貨折讓")
                            nft2(4) += bydt.Rows(i).Item("費用")
                            nft2(5) += cl
                            nft2(10) += bydt.Rows(i).Item("應收金額")
                            nft2(11) += bydt.Rows(i).Item("收款金額")
                            nft2(12) += bydt.Rows(i).Item("未收餘額")
                        Else
                            ' Continuation row of the same receipt: only the document columns are
                            ' written, and columns 1 to 5 stay empty.
                            Select Case bydt.Rows(i).Item("單據性質") & ""
                                Case "A"
                                    Fun_Excel.X1.Cells(nLine, 6) = Trim(bydt.Rows(i).Item("銷售單號") & "") & "(銷售)"
                                    Fun_Excel.X1.Cells(nLine, 7) = "(顧客)" & bydt.Rows(i).Item("顧客")
                                Case "B"
                                    Fun_Excel.X1.Cells(nLine, 6) = Trim(bydt.Rows(i).Item("銷售單號") & "") & "(進貨退回)"
                                    Fun_Excel.X1.Cells(nLine, 7) = "(廠商)" & bydt.Rows(i).Item("顧客")
                            End Select
                            If Trim(bydt.Rows(i).Item("顧客") & "") = "" Then Fun_Excel.X1.Cells(nLine, 7) = ""
                            Fun_Excel.X1.Cells(nLine, 8) = bydt.Rows(i).Item("銷售年月")
                            Fun_Excel.X1.Cells(nLine, 9) = bydt.Rows(i).Item("收款方式")
                            Fun_Excel.X1.Cells(nLine, 10) = FormatRound(bydt.Rows(i).Item("應收金額"), False)
                            Fun_Excel.X1.Cells(nLine, 11) = FormatRound(bydt.Rows(i).Item("收款金額"), False)
                            Fun_Excel.X1.Cells(nLine, 12) = FormatRound(bydt.Rows(i).Item("未收餘額"), False)
                            If Not PuC109 = "B" Then Fun_Excel.X1.Cells(nLine, 13) = bydt.Rows(i).Item("據點")
                            Fun_Excel.X1.Cells(nLine, 10).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 11).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 12).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

                            nft1(10) += bydt.Rows(i).Item("應收金額")
                            nft1(11) += bydt.Rows(i).Item("收款金額")
                            nft1(12) += bydt.Rows(i).Item("未收餘額")

                            nft2(10) += bydt.Rows(i).Item("應收金額")
                            nft2(11) += bydt.Rows(i).Item("收款金額")
                            nft2(12) += bydt.Rows(i).Item("未收餘額")
                        End If
                        Fun_Excel.X1.Range("A" & nLine & ":Z" & nLine).Font.Size = 10
                        ncount += 1
                        nLine = nLine + 1
                        ProgressBar1.Value += 1

                        nft3 = 0
                        ' Recomputed after every row from the block totals, so at a subtotal it
                        ' holds the block's cash + discount + expenses.
                        nft3 = nft1(2) + nft1(3) + nft1(4)
                        ' The last row closes its block and also writes the grand total two lines
                        ' below the subtotal, leaving one blank line between them.
                        If i = bydt.Rows.Count - 1 Then
                            '小計
                            Excel_boder_line(Fun_Excel.X1, "A", nLine - 1, cSumC1, nLine - 1, 1, , )
                            Fun_Excel.X1.Cells(nLine, 1) = fw("小  計 :")

                            Fun_Excel.X1.Cells(nLine, 2) = FormatRound(nft1(2), False)
                            Fun_Excel.X1.Cells(nLine, 3) = FormatRound(nft1(3), False)
                            Fun_Excel.X1.Cells(nLine, 4) = FormatRound(nft1(4), False)
                            Fun_Excel.X1.Cells(nLine, 5) = FormatRound(nft1(5), False)
                            ' Among the document columns only the received total is shown; the
                            ' receivable and unpaid totals are accumulated but not printed.
                            Fun_Excel.X1.Cells(nLine, 11) = FormatRound(nft1(11), False)
                            '合計
                            Fun_Excel.X1.Cells(nLine + 2, 1) = fw("總  計 :")
                            Fun_Excel.X1.Cells(nLine + 2, 2) = FormatRound(nft2(2), False)
                            Fun_Excel.X1.Cells(nLine + 2, 3) = FormatRound(nft2(3), False)
                            Fun_Excel.X1.Cells(nLine + 2, 4) = FormatRound(nft2(4), False)
                            Fun_Excel.X1.Cells(nLine + 2, 5) = FormatRound(nft2(5), False)
                            Fun_Excel.X1.Cells(nLine + 2, 11) = FormatRound(nft2(11), False)

                            Fun_Excel.X1.Cells(nLine, 2).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 3).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 4).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 5).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 10).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            Fun_Excel.X1.Cells(nLine, 11).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            '20200627
                            If nft3 <> nft1(10) AndAlso txtC04.Text.Trim <> "" AndAlso nft3 > nft1(11) Then
                                nLine = nLine + 1
                                Fun_Excel.X1.Cells(nLine, 1) = fw("(收款單內含有非 ") & LabC04.Text.Trim() & fw(" 的貨款)")
                            End If
                            nLine = nLine + 1
                        Else
                            ' Not the last row, so row i + 1 exists; a different date on the next
                            ' row ends the block here, and Bfirst makes that row start a new
                            ' header.
                            If cChenneed.Trim <> Trim(bydt.Rows(i + 1).Item("收款日期")) Then
                                '小計
                                Excel_boder_line(Fun_Excel.X1, "A", nLine - 1, cSumC1, nLine - 1, 1, , )
                                Fun_Excel.X1.Cells(nLine, 1) = fw("小  計 :")
                                Fun_Excel.X1.Cells(nLine, 2) = FormatRound(nft1(2), False)
                                Fun_Excel.X1.Cells(nLine, 3) = FormatRound(nft1(3), False)
                                Fun_Excel.X1.Cells(nLine, 4) = FormatRound(nft1(4), False)
                                Fun_Excel.X1.Cells(nLine, 5) = FormatRound(nft1(5), False)
                                Fun_Excel.X1.Cells(nLine, 11) = FormatRound(nft1(11), False)

                                Fun_Excel.X1.Cells(nLine, 2).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                                Fun_Excel.X1.Cells(nLine, 3).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                                Fun_Excel.X1.Cells(nLine, 4).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                                Fun_Excel.X1.Cells(nLine, 5).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                                Fun_Excel.X1.Cells(nLine, 10).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                                Fun_Excel.X1.Cells(nLine, 11).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                                '20200627
                                If nft3 <> nft1(10) AndAlso txtC04.Text.Trim <> "" AndAlso nft3 > nft1(11) Then
                                    nLine = nLine + 1
                                    Fun_Excel.X1.Cells(nLine, 1) = fw("(收款單內含有非 ") & LabC04.Text.Trim() & fw(" 的貨款)")
                                End If
                                nLine = nLine + 1
                                Bfirst = True
                            End If
                        End If

                    Next
                    ' Leaves A1 selected when the workbook is shown.
                    Fun_Excel.X1.Cells(1, 1).Select()
                Catch ex As Exception
                    ' Re-raises through Err with its current description so the outer Catch
                    ' reports it; the Finally below still runs first.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' On every path the Excel window is made visible and this COM reference
                    ' released, leaving the workbook open for the user.
                    Fun_Excel.X1.Visible = True
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Fun_Excel.X1)
                End Try
            Else
                ' The no-data case is raised as an error so the outer Catch shows it the same way
                ' as real failures.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Restores the controls hidden at the start, on success and on failure alike.
            Button1.Visible = True
            Button2.Visible = True
            LinkLabel1.Visible = True
            ProgressBar1.Visible = False
            bydt.Dispose()
            GC.Collect()
        End Try
    End Sub


    ''' <summary>
    ''' 收款明細表 - POI 
    ''' </summary>
    Private Sub subPrn2()
        ' Builds the same report as an .xls file with NPOI instead of driving Excel. It adds the C
        ' (訂金) and D (其他) sources, counts cash as a.C02 + a.C04 + a.C11, can add a remarks column,
        ' and writes the finished workbook to the TEMP folder before opening it through
        ' pub_open_prnExcel.
        Dim cTitle, cCOM As String
        Dim ncount, i As Integer
        Dim tmpDT As New DataTable
        Dim bydt As New DataTable
        ' Same column-numbered totals as in subPrn1: nft1 for the current date block, nft2 for the
        ' grand total.
        Dim nft1 As Double() = New Double(12) {}
        Dim nft2 As Double() = New Double(12) {}
        Dim nft3 As Double
        Dim SB As New Text.StringBuilder
        Dim cChenneed, cNO As String
        ' Styles declared here are created once from the workbook below and then shared by every
        ' cell that uses them, rather than one style per cell.
        Dim cstyleNormal As NPOI.HSSF.UserModel.HSSFCellStyle
        Dim cstylenoright As NPOI.HSSF.UserModel.HSSFCellStyle
        Dim cstyleBoder As NPOI.HSSF.UserModel.HSSFCellStyle
        cChenneed = ""
        '同一張如果有不同單據性質時要分開顯示 2020/07/02
        cNO = ""

        Try
            Button1.Visible = False
            Button2.Visible = False
            LinkLabel1.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            cPrnNum = FormatData

            If ComType.SelectedValue = "1" Then
                cTitle = fw("《 收款明細表-信用卡 》")
            Else
                cTitle = fw("《 收款明細表 》")
            End If

            CreateTemp(AdoConn1)
            '公司名稱
            cCOM = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' 收款資料SQL
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            SB.Clear()
            SB.AppendLine("Select a.C01 as 收款日期,")
            SB.AppendLine("a.A01 as 收入編號,")
            ' Cash for this report is the sum of three TBB100 columns, repeated identically in
            ' every select of the union.
            SB.AppendLine("a.C02+a.C04+a.C11 as 現金,")
            SB.AppendLine("a.C12 as 銷貨折讓,")
            SB.AppendLine("a.C10 as 費用,")
            SB.AppendLine("rtrim(c.C04)+' '+d.C02 as 顧客,")
            SB.AppendLine("c.A01 as 銷售單號,")
            SB.AppendLine("left(c.C01,7) as 銷售年月,")
            SB.AppendLine("b.C03 as 收款金額, ")
            SB.AppendLine("f.C01 as 應收金額, ")
            SB.AppendLine("0 as 未收餘額 ,")
            SB.AppendLine("b.C04 as 單據性質,")
            SB.AppendLine("e.C01 as 據點,")
            SB.AppendLine("f.A03 as ComType,")
            SB.AppendLine("(select x.C01 from TBB009AC x where x.A01=f.A03) as 收款方式")
            ' Receipt remark, printed only when ckPrnPs is checked; each select adds it as the
            ' sixteenth column so the union stays aligned.
            SB.AppendLine(",a.C09 as 收款備註")
            SB.AppendLine("from (((((TBB100 a inner join TBB101 b on a.A01=b.A01)")
            SB.AppendLine("inner join TBB009 c on b.C01=c.A01)")
            SB.AppendLine("left join TBA037 d on c.C04=d.A01)")
            SB.AppendLine("left join TBA106 e on c.C43=e.A01)")
            SB.AppendLine("left join TBB009AR f on b.C01=f.A01 and b.C06=f.A03)")
            SB.AppendLine("where b.C04='A'")
            SB.AppendLine(String.Format("and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text.Trim & "", False), SqlInsert(TxtDay2.Text.Trim & "", False)))
            If Me.txtC04.Text.Trim <> "" Then
                SB.AppendLine(MLogin.Ft_Like("and", "c.C04", txtC04.Text))
            End If
            ' In this query the type filter applies to the A, C and D selects but not to B.
            If Trim(Me.ComType.SelectedValue & "") <> "" Then SB.AppendLine(String.Format("and b.C06={0}", SqlInsert(ComType.SelectedValue, False)))
            If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SB.AppendLine(String.Format("and e.A01={0}", SqlInsert(ComboWarehouse.SelectedValue, False)))
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' 訂金資料 - 如果有填顧客則不加入 2020/07/02
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If Me.txtC04.Text.Trim = "" Then
                ' Return rows (B) are still left out when a customer is entered; the C and D
                ' selects below are included either way.
                SB.AppendLine("Union all")
                SB.AppendLine("Select a.C01 as 收款日期,")
                SB.AppendLine("a.A01 as 收入編號,")
                SB.AppendLine("a.C02+a.C04+a.C11 as 現金,")
                SB.AppendLine("a.C12 as 銷貨折讓,")
                SB.AppendLine("a.C10 as 費用,")
                SB.AppendLine("rtrim(c.C02)+' '+d.C02 as 顧客,")
                SB.AppendLine("c.A01 as 銷售單號,")
                SB.AppendLine("left(c.C01,7) as 銷售年月,")
                SB.AppendLine("b.C03 as 收款金額, ")
                SB.AppendLine("c.C11 as 應收金額, ")
                SB.AppendLine("0 as 未收餘額,")
                SB.AppendLine("b.C04 as 單據性質,")
                SB.AppendLine("e.C01 as 據點,")
                SB.AppendLine("'' as ComType,")
                SB.AppendLine("'' as 收款方式")
                SB.AppendLine(",a.C09 as 收款備註")
                SB.AppendLine("from ((((TBB100 a inner join TBB101 b on a.A01=b.A01)")
                SB.AppendLine("inner join TBB016 c on b.C01=c.A01)")
                SB.AppendLine("left join TBA006 d on c.C02=d.A01)")
                SB.AppendLine("left join TBA106 e on c.C13=e.A01)")
                SB.AppendLine("where b.C04='B'")
                SB.AppendLine(String.Format("and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text.Trim & "", False), SqlInsert(TxtDay2.Text.Trim & "", False)))
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SB.AppendLine(String.Format("and e.A01={0}", SqlInsert(ComboWarehouse.SelectedValue, False)))
            End If
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' 購入時訂金資料
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            SB.AppendLine("Union all")
            ' Third select, always included: 單據性質 C lines against TBB009L. The receivable comes
            ' from c.C46 and the type from c.C90, with its name looked up in TBB009AC the same way
            ' as for sales.
            SB.AppendLine("Select a.C01 as 收款日期,")
            SB.AppendLine("a.A01 as 收入編號,")
            SB.AppendLine("a.C02+a.C04+a.C11 as 現金,")
            SB.AppendLine("a.C12 as 銷貨折讓,")
            SB.AppendLine("a.C10 as 費用,")
            SB.AppendLine("rtrim(c.C04)+' '+d.C02 as 顧客,")
            SB.AppendLine("c.A01 as 銷售單號,")
            SB.AppendLine("left(c.C01,7) as 銷售年月,")
            SB.AppendLine("b.C03 as 收款金額, ")
            SB.AppendLine("c.C46 as 應收金額, ")
            SB.AppendLine("0 as 未收餘額 ,")
            SB.AppendLine("b.C04 as 單據性質,")
            SB.AppendLine("e.C01 as 據點,")
            SB.AppendLine("c.C90 as ComType,")
            SB.AppendLine("(select x.C01 from TBB009AC x where x.A01=c.C90) as 收款方式")
            SB.AppendLine(",a.C09 as 收款備註")
            SB.AppendLine("from ((((TBB100 a inner join TBB101 b on a.A01=b.A01)")
            SB.AppendLine("inner join TBB009L c on b.C01=c.A01)")
            SB.AppendLine("left join TBA037 d on c.C04=d.A01)")
            ' The outlet for these rows is taken from c.C63.
            SB.AppendLine("left join TBA106 e on c.C63=e.A01)")
            SB.AppendLine("where b.C04='C'")
            SB.AppendLine(String.Format("and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text.Trim & "", False), SqlInsert(TxtDay2.Text.Trim & "", False)))
            If Me.txtC04.Text.Trim <> "" Then
                ' Customer filter on c.C04, as for sales.
                SB.AppendLine(MLogin.Ft_Like("and", "c.C04", txtC04.Text))
            End If
            If Trim(Me.ComType.SelectedValue & "") <> "" Then SB.AppendLine(String.Format("and b.C06={0}", SqlInsert(ComType.SelectedValue, False)))
            If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SB.AppendLine(String.Format("and e.A01={0}", SqlInsert(ComboWarehouse.SelectedValue, False)))
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' 購物金資料
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            SB.AppendLine("Union all")
            ' Fourth select, always included: 單據性質 D lines against TBB171, with the receivable in
            ' c.C08 and the customer and outlet keys in c.C02 and c.C04. ComType is empty, so all
            ' D rows of one document form a single balance group in FIX_TB1.
            SB.AppendLine("Select a.C01 as 收款日期,")
            SB.AppendLine("a.A01 as 收入編號,")
            SB.AppendLine("a.C02+a.C04+a.C11 as 現金,")
            SB.AppendLine("a.C12 as 銷貨折讓,")
            SB.AppendLine("a.C10 as 費用,")
            SB.AppendLine("rtrim(c.C02)+' '+d.C02 as 顧客,")
            SB.AppendLine("c.A01 as 銷售單號,")
            SB.AppendLine("left(c.C01,7) as 銷售年月,")
            SB.AppendLine("b.C03 as 收款金額, ")
            SB.AppendLine("c.C08 as 應收金額, ")
            SB.AppendLine("0 as 未收餘額 ,")
            SB.AppendLine("b.C04 as 單據性質,")
            SB.AppendLine("e.C01 as 據點,")
            SB.AppendLine("'' as ComType,")
            SB.AppendLine("'' as 收款方式")
            SB.AppendLine(",a.C09 as 收款備註")
            SB.AppendLine("from ((((TBB100 a inner join TBB101 b on a.A01=b.A01)")
            SB.AppendLine("inner join TBB171 c on b.C01=c.A01)")
            SB.AppendLine("left join TBA037 d on c.C02=d.A01)")
            SB.AppendLine("left join TBA106 e on c.C04=e.A01)")
            SB.AppendLine("where b.C04='D'")
            SB.AppendLine(String.Format("and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text.Trim & "", False), SqlInsert(TxtDay2.Text.Trim & "", False)))
            If Me.txtC04.Text.Trim <> "" Then
                ' For this source the customer key is c.C02, not c.C04.
                SB.AppendLine(MLogin.Ft_Like("and", "c.C02", txtC04.Text))
            End If
            If Trim(Me.ComType.SelectedValue & "") <> "" Then SB.AppendLine(String.Format("and b.C06={0}", SqlInsert(ComType.SelectedValue, False)))
            If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SB.AppendLine(String.Format("and e.A01={0}", SqlInsert(ComboWarehouse.SelectedValue, False)))

            ' Ordered by 單據性質, 銷售單號, ComType, 收款日期, 收入編號 (columns 12, 7, 14, 1, 2), so all
            ' receipts of one document and type sit together in time order. FIX_TB1 can then carry
            ' the balance from one receipt to the next even across dates, and the sort below
            ' restores date order for printing.
            SB.AppendLine("order by 12,7,14,1,2")

            AdoConn1.objCmd.CommandText = SB.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tmpDT)

            ' Must run before the re-sort, while the rows of each document are still adjacent.
            Call FIX_TB1(tmpDT)
            '【顧客因素排序】
            tmpDT.DefaultView.Sort = "收款日期,單據性質,收入編號,銷售單號,ComType"
            ' Rows are now in date order for printing, with each row's carried balance already
            ' filled in.
            bydt = tmpDT.DefaultView.ToTable

            ' An empty result raises the no-data message without creating a workbook.
            If bydt.Rows.Count > 0 Then
                ProgressBar1.Maximum = bydt.Rows.Count + 1
                ProgressBar1.Value = 0
                Try

                    Dim cComm As String = ""

                    nft1(2) = 0
                    nft1(3) = 0
                    nft1(4) = 0
                    nft1(5) = 0
                    nft1(10) = 0
                    nft1(11) = 0
                    nft1(12) = 0
                    nft2(2) = 0
                    nft2(3) = 0
                    nft2(4) = 0
                    nft2(5) = 0
                    nft2(9) = 0
                    nft2(10) = 0
                    nft2(11) = 0
                    nft2(12) = 0

                    '定位點
                    Dim nLine As Integer = 1
                    ' NPOI rows are zero-based, so nRow starts at 0. nC1 = 11 is the zero-based
                    ' index of 未收餘額 and bounds setCellDataType; the outlet (12) and remarks (13)
                    ' columns lie beyond it.
                    Dim nRow As Integer = 0
                    Dim nC1 As Integer = 11
                    Dim cSumC1 As String = ""

                    Dim Bfirst As Boolean = True

                    cSumC1 = GetExcelCol(nC1)                     '計算合計第一行Excel欄位名稱

                    '開始寫入Excel檔
                    Dim WB As New NPOI.HSSF.UserModel.HSSFWorkbook     '(檔案整個Excel)
                    Dim myStream As New MemoryStream
                    ' A single sheet holds the whole report.
                    Dim ShtN As NPOI.HSSF.UserModel.HSSFSheet = WB.CreateSheet                     '(工作表名稱)
                    Dim cstylePoint As NPOI.HSSF.UserModel.HSSFDataFormat = WB.CreateDataFormat    '(設定金額欄資料格式)
                    WB.CreateDataFormat()

                    '設定欄寬
                    For i = 0 To nC1
                        ShtN.SetColumnWidth(i, 10 * 256)
                    Next
                    ShtN.SetColumnWidth(0, 11.88 * 256)
                    ShtN.SetColumnWidth(1, 9.88 * 256)
                    ShtN.SetColumnWidth(2, 13.63 * 256)
                    ShtN.SetColumnWidth(3, 13.63 * 256)
                    ShtN.SetColumnWidth(4, 11.88 * 256)
                    ShtN.SetColumnWidth(5, 18 * 256)
                    ShtN.SetColumnWidth(6, 21 * 256)
                    ShtN.SetColumnWidth(7, 7.75 * 256)

                    '===========================  字型及排列 ===================================
                    Dim cFont1 As NPOI.SS.UserModel.IFont = WB.CreateFont               '(設定字型)
                    fun_excel_font(cFont1, 12, True, 0)
                    Dim cFont2 As NPOI.SS.UserModel.IFont = WB.CreateFont               '(設定字型)
                    fun_excel_font(cFont2, 10, True, 0)
                    Dim cFont3 As NPOI.SS.UserModel.IFont = WB.CreateFont               '(設定字型)
                    fun_excel_font(cFont3, 10, False, 0)
                    ' Centered style for the company and title lines.
                    cstyleNormal = WB.CreateCellStyle
                    cstyleNormal.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    cstyleNormal.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    cstyleNormal.SetFont(cFont1)
                    ' Left-aligned style for the date line.
                    cstylenoright = WB.CreateCellStyle
                    cstylenoright.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    cstylenoright.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    cstylenoright.SetFont(cFont1)
                    ' Centered style for the column headings.
                    Dim cstyleTitle As NPOI.HSSF.UserModel.HSSFCellStyle = WB.CreateCellStyle
                    cstyleTitle.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    cstyleTitle.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    cstyleTitle.SetFont(cFont2)
                    ' Left-aligned style for text cells: receipt number, document, customer,
                    ' month, payment type, outlet and remark.
                    Dim cstyleTitleNB As NPOI.HSSF.UserModel.HSSFCellStyle = WB.CreateCellStyle
                    cstyleTitleNB.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    cstyleTitleNB.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    cstyleTitleNB.SetFont(cFont3)
                    ' Right-aligned style for amount cells.
                    Dim cstylenoright_F3 As NPOI.HSSF.UserModel.HSSFCellStyle = WB.CreateCellStyle
                    cstylenoright_F3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    cstylenoright_F3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    cstylenoright_F3.SetFont(cFont3)
                    ' Subtotal styles: a medium top border on every cell of the subtotal row draws
                    ' the line above it, left-aligned here for text and right-aligned in
                    ' cstylenoright_Boder for amounts.
                    cstyleBoder = WB.CreateCellStyle
                    cstyleBoder.BorderTop = NPOI.SS.UserModel.BorderStyle.Medium
                    cstyleBoder.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    cstyleBoder.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    cstyleBoder.SetFont(cFont3)
                    Dim cstylenoright_Boder As NPOI.HSSF.UserModel.HSSFCellStyle = WB.CreateCellStyle
                    cstylenoright_Boder.BorderTop = NPOI.SS.UserModel.BorderStyle.Medium
                    cstylenoright_Boder.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    cstylenoright_Boder.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    cstylenoright_Boder.SetFont(cFont3)

                    '新增 一行
                    Dim RowN As NPOI.HSSF.UserModel.HSSFRow = ShtN.CreateRow(nRow)
                    Dim CellN As NPOI.HSSF.UserModel.HSSFCell                           '(設定儲存格)

                    For i = 0 To bydt.Rows.Count - 1
                        ' Header block at the start and after each subtotal. For the first block,
                        ' the company line goes on row 0, the title on 1, the date line on 2 and
                        ' the headings on 3, and data starts at row 4.
                        If Bfirst Then
                            cChenneed = bydt.Rows(i).Item("收款日期")
                            nft1(2) = 0
                            nft1(3) = 0
                            nft1(4) = 0
                            nft1(5) = 0
                            nft1(9) = 0
                            nft1(10) = 0
                            nft1(11) = 0
                            CellN = RowN.CreateCell(0)
                            CellN.CellStyle = cstyleNormal
                            CellN.SetCellValue(cCOM)
                            ' setCellDataType is applied to columns 0 to nC1 of the row just
                            ' written.
                            setCellDataType(ShtN, nRow, 0, nRow, nC1)    '(設定資料格式)
                            nRow = nRow + 1
                            RowN = ShtN.CreateRow(nRow)
                            CellN = RowN.CreateCell(0)
                            CellN.CellStyle = cstyleNormal
                            CellN.SetCellValue(cTitle)
                            setCellDataType(ShtN, nRow, 0, nRow, nC1)    '(設定資料格式)
                            nRow = nRow + 1
                            RowN = ShtN.CreateRow(nRow)
                            If txtC04.Text.Trim = "" Then
                                cComm = fw("收款日:") & bydt.Rows(i).Item("收款日期")
                            Else
                                cComm = fw("收款日:") & bydt.Rows(i).Item("收款日期") & fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim & ""
                            End If
                            CellN = RowN.CreateCell(0)
                            CellN.CellStyle = cstylenoright
                            CellN.SetCellValue(cComm)
                            setCellDataType(ShtN, nRow, 0, nRow, nC1)    '(設定資料格式)
                            nRow = nRow + 1
                            RowN = ShtN.CreateRow(nRow)
                            CellN = RowN.CreateCell(0)
                            CellN.CellStyle = cstyleTitle
                            CellN.SetCellValue(fw("收款單號"))
                            CellN = RowN.CreateCell(1)
                            CellN.CellStyle = cstyleTitle
                            CellN.SetCellValue(fw("已收金額"))
                            CellN = RowN.CreateCell(2)
                            CellN.CellStyle = cstyleTitle
                            CellN.SetCellValue(fw("銷售退回折抵"))
                            CellN = RowN.CreateCell(3)
                            CellN.CellStyle = cstyleTitle
                            CellN.SetCellValue(fw("其他支出折抵"))
                            CellN = RowN.CreateCell(4)
                            CellN.CellStyle = cstyleTitle
                            CellN.SetCellValue(fw("已收款小計"))
                            CellN = RowN.CreateCell(5)
                            CellN.CellStyle = cstyleTitle
                            CellN.SetCellValue(fw("單號"))
                            CellN = RowN.CreateCell(6)
                            CellN.CellStyle = cstyleTitle
                            CellN.SetCellValue(fw("顧客/廠商"))
                            CellN = RowN.CreateCell(7)
                            CellN.CellStyle = cstyleTitle
                            CellN.SetCellValue(fw("年月"))
                            CellN = RowN.CreateCell(8)
                            CellN.CellStyle = cstyleTitle
                            CellN.SetCellValue(fw("收款方式"))
                            CellN = RowN.CreateCell(9)
                            CellN.CellStyle = cstyleTitle
                            CellN.SetCellValue(fw("應收金額"))
                            CellN = RowN.CreateCell(10)
                            CellN.CellStyle = cstyleTitle
                            CellN.SetCellValue(fw("已收金額"))
                            CellN = RowN.CreateCell(11)
                            CellN.CellStyle = cstyleTitle
                            CellN.SetCellValue(fw("未收餘額"))
                            ' The outlet heading appears only when PuC109 is not "B", and the
                            ' remarks heading only when ckPrnPs is checked; data, subtotal and
                            ' total rows follow the same two switches.
                            If Not PuC109 = "B" Then
                                CellN = RowN.CreateCell(12)
                                CellN.CellStyle = cstyleTitle
                                CellN.SetCellValue(fw("據點"))
                            End If
                            If ckPrnPs.Checked Then
                                CellN = RowN.CreateCell(13)
                                CellN.CellStyle = cstyleTitle
                                CellN.SetCellValue(fw("收款備註"))
                            End If

                            nRow = nRow + 1
                            RowN = ShtN.CreateRow(nRow)

                            nLine = nLine + 1
                            ncount = 5
                            Bfirst = False
                        End If
                        CDBL_X(bydt.Rows(i).Item("應收金額").ToString)
                        CDBL_X(bydt.Rows(i).Item("收款金額").ToString)

                        Dim cl As Double = 0
                        ' Same receipt-level sum as in subPrn1, but 現金 already holds a.C02 + a.C04
                        ' + a.C11 from the query.
                        cl = CDBL_X(bydt.Rows(i).Item("現金").ToString) + CDBL_X(bydt.Rows(i).Item("銷貨折讓").ToString) + CDBL_X(bydt.Rows(i).Item("費用").ToString)
                        '同一張如果有不同單據性質時要分開顯示 2020/07/02
                        If cNO.Trim <> Trim(bydt.Rows(i).Item("收入編號")) Then
                            ' First row of a receipt number: writes columns 0 to 4 and the remark,
                            ' and adds the receipt amounts to both totals once; later rows of the
                            ' same receipt add only their document figures.
                            cNO = bydt.Rows(i).Item("收入編號")
                            CellN = RowN.CreateCell(0)
                            CellN.CellStyle = cstyleTitleNB
                            CellN.SetCellValue(bydt.Rows(i).Item("收入編號"))
                            CellN = RowN.CreateCell(1)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(bydt.Rows(i).Item("現金"), False, False))
                            CellN = RowN.CreateCell(2)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(bydt.Rows(i).Item("銷貨折讓"), False, False))
                            CellN = RowN.CreateCell(3)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(bydt.Rows(i).Item("費用"), False, False))
                            CellN = RowN.CreateCell(4)
                            CellN.CellStyle = cstylenoright_F3
                            ' The receipt subtotal is written as the Double itself, while the
                            ' other amounts pass through FormatRound first.
                            CellN.SetCellValue(cl)
                            ' Document label by 單據性質: A sales to a customer, B purchase return
                            ' from a vendor, C deposit (訂金), D 其他.
                            Select Case bydt.Rows(i).Item("單據性質") & ""
                                Case "A"
                                    CellN = RowN.CreateCell(5)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue(Trim(bydt.Rows(i).Item("銷售單號") & "") & fw("(銷售)"))
                                    CellN = RowN.CreateCell(6)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue(fw("(顧客)") & bydt.Rows(i).Item("顧客"))
                                Case "B"
                                    CellN = RowN.CreateCell(5)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue(Trim(bydt.Rows(i).Item("銷售單號") & "") & fw("(進貨退回)"))
                                    CellN = RowN.CreateCell(6)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue(fw("(廠商)") & bydt.Rows(i).Item("顧客"))
                                Case "C"
                                    CellN = RowN.CreateCell(5)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue(Trim(bydt.Rows(i).Item("銷售單號") & "") & fw("(訂金)"))
                                    CellN = RowN.CreateCell(6)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue(fw("(顧客)") & bydt.Rows(i).Item("顧客"))
                                Case "D"
                                    CellN = RowN.CreateCell(5)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue(Trim(bydt.Rows(i).Item("銷售單號") & "") & "(" & "其他" & ")")
                                    CellN = RowN.CreateCell(6)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue("(顧客)" & bydt.Rows(i).Item("顧客"))
                            End Select
                            ' A blank customer name replaces the labelled cell with an empty one.
                            If Trim(bydt.Rows(i).Item("顧客") & "") = "" Then
                                CellN = RowN.CreateCell(6)
                                CellN.CellStyle = cstyleTitleNB
                                CellN.SetCellValue("")
                            End If
                            CellN = RowN.CreateCell(7)
                            CellN.CellStyle = cstyleTitleNB
                            CellN.SetCellValue(bydt.Rows(i).Item("銷售年月"))
                            CellN = RowN.CreateCell(8)
                            CellN.CellStyle = cstyleTitleNB
                            CellN.SetCellValue(bydt.Rows(i).Item("收款方式"))
                            CellN = RowN.CreateCell(9)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(bydt.Rows(i).Item("應收金額"), False, False))
                            CellN = RowN.CreateCell(10)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(bydt.Rows(i).Item("收款金額"), False, False))
                            CellN = RowN.CreateCell(11)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(bydt.Rows(i).Item("未收餘額"), False, False))
                            If Not PuC109 = "B" Then
                                CellN = RowN.CreateCell(12)
                                CellN.CellStyle = cstyleTitleNB
                                CellN.SetCellValue(bydt.Rows(i).Item("據點"))
                            End If
                            ' The remark is written only on the receipt's first row, since every
                            ' row of one receipt carries the same a.C09.
                            If ckPrnPs.Checked Then
                                CellN = RowN.CreateCell(13)
                                CellN.CellStyle = cstyleTitleNB
                                CellN.SetCellValue(bydt.Rows(i).Item("收款備註"))
                            End If
                            nft1(2) += bydt.Rows(i).Item("現金")
                            nft1(3) += bydt.Rows(i).Item("銷貨折讓")
                            nft1(4) += bydt.Rows(i).Item("費用")
                            nft1(5) += cl
                            nft1(10) += bydt.Rows(i).Item("應收金額")
                            nft1(11) += bydt.Rows(i).Item("收款金額")
                            nft1(12) += bydt.Rows(i).Item("未收餘額")

                            nft2(2) += bydt.Rows(i).Item("現金")
                            nft2(3) += bydt.Rows(i).Item("銷貨折讓")
                            nft2(4) += bydt.Rows(i).Item("費用")
                            nft2(5) += cl
                            nft2(10) += bydt.Rows(i).Item("應收金額")
                            nft2(11) += bydt.Rows(i).Item("收款金額")
                            nft2(12) += bydt.Rows(i).Item("未收餘額")
                        Else
                            ' Continuation row: columns 0 to 4 and the remark stay empty, and only
                            ' the document totals grow.
                            Select Case bydt.Rows(i).Item("單據性質") & ""
                                Case "A"
                                    CellN = RowN.CreateCell(5)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue(Trim(bydt.Rows(i).Item("銷售單號") & "") & "(銷售)")
                                    CellN = RowN.CreateCell(6)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue("(顧客)" & bydt.Rows(i).Item("顧客"))
                                Case "B"
                                    CellN = RowN.CreateCell(5)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue(Trim(bydt.Rows(i).Item("銷售單號") & "") & "(進貨退回)")
                                    CellN = RowN.CreateCell(6)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue("(廠商)" & bydt.Rows(i).Item("顧客"))
                                Case "C"
                                    CellN = RowN.CreateCell(5)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue(Trim(bydt.Rows(i).Item("銷售單號") & "") & "(訂金)")
                                    CellN = RowN.CreateCell(6)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue("(顧客)" & bydt.Rows(i).Item("顧客"))
                                Case "D"
                                    CellN = RowN.CreateCell(5)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue(Trim(bydt.Rows(i).Item("銷售單號") & "") & "(" & "其他" & ")")
                                    CellN = RowN.CreateCell(6)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue("(顧客)" & bydt.Rows(i).Item("顧客"))
                            End Select
                            If Trim(bydt.Rows(i).Item("顧客") & "") = "" Then
                                CellN = RowN.CreateCell(6)
                                CellN.CellStyle = cstyleTitleNB
                                CellN.SetCellValue("")
                            End If
                            CellN = RowN.CreateCell(7)
                            CellN.CellStyle = cstyleTitleNB
                            CellN.SetCellValue(bydt.Rows(i).Item("銷售年月"))
                            CellN = RowN.CreateCell(8)
                            CellN.CellStyle = cstyleTitleNB
                            CellN.SetCellValue(bydt.Rows(i).Item("收款方式"))
                            CellN = RowN.CreateCell(9)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(bydt.Rows(i).Item("應收金額"), False, False))
                            CellN = RowN.CreateCell(10)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(bydt.Rows(i).Item("收款金額"), False, False))
                            CellN = RowN.CreateCell(11)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(bydt.Rows(i).Item("未收餘額"), False, False))
                            If Not PuC109 = "B" Then
                                CellN = RowN.CreateCell(12)
                                CellN.CellStyle = cstyleTitleNB
                                CellN.SetCellValue(bydt.Rows(i).Item("據點"))
                            End If
                            nft1(10) += bydt.Rows(i).Item("應收金額")
                            nft1(11) += bydt.Rows(i).Item("收款金額")
                            nft1(12) += bydt.Rows(i).Item("未收餘額")

                            nft2(10) += bydt.Rows(i).Item("應收金額")
                            nft2(11) += bydt.Rows(i).Item("收款金額")
                            nft2(12) += bydt.Rows(i).Item("未收餘額")
                        End If
                        ncount += 1
                        ' Moves to a fresh row after every data row; when a block ends, this fresh
                        ' row becomes the subtotal row.
                        nRow = nRow + 1
                        RowN = ShtN.CreateRow(nRow)
                        ProgressBar1.Value += 1

                        nft3 = 0
                        nft3 = nft1(2) + nft1(3) + nft1(4)
                        ' Last row: subtotal on the current fresh row, then the grand total two
                        ' rows further down, leaving one empty row between them.
                        If i = bydt.Rows.Count - 1 Then
                            '小計
                            CellN = RowN.CreateCell(0)
                            CellN.CellStyle = cstyleBoder
                            CellN.SetCellValue(fw("小  計 :"))
                            CellN = RowN.CreateCell(1)
                            CellN.CellStyle = cstylenoright_Boder
                            CellN.SetCellValue(FormatRound(nft1(2), False, False))
                            CellN = RowN.CreateCell(2)
                            CellN.CellStyle = cstylenoright_Boder
                            CellN.SetCellValue(FormatRound(nft1(3), False, False))
                            CellN = RowN.CreateCell(3)
                            CellN.CellStyle = cstylenoright_Boder
                            CellN.SetCellValue(FormatRound(nft1(4), False, False))
                            CellN = RowN.CreateCell(4)
                            CellN.CellStyle = cstylenoright_Boder
                            CellN.SetCellValue(FormatRound(nft1(5), False, False))
                            ' Blank cells with border styles carry the top border across the full
                            ' width of the row, including the optional outlet and remarks columns.
                            CellN = RowN.CreateCell(5)
                            CellN.CellStyle = cstyleBoder
                            CellN.SetCellValue("")
                            CellN = RowN.CreateCell(6)
                            CellN.CellStyle = cstyleBoder
                            CellN.SetCellValue("")
                            CellN = RowN.CreateCell(7)
                            CellN.CellStyle = cstyleBoder
                            CellN.SetCellValue("")
                            CellN = RowN.CreateCell(8)
                            CellN.CellStyle = cstyleBoder
                            CellN.SetCellValue("")
                            CellN = RowN.CreateCell(9)
                            CellN.CellStyle = cstylenoright_Boder
                            CellN.SetCellValue("")
                            CellN = RowN.CreateCell(10)
                            CellN.CellStyle = cstylenoright_Boder
                            CellN.SetCellValue(FormatRound(nft1(11), False, False))
                            CellN = RowN.CreateCell(11)
                            CellN.CellStyle = cstyleBoder
                            CellN.SetCellValue("")
                            If Not PuC109 = "B" Then
                                CellN = RowN.CreateCell(12)
                                CellN.CellStyle = cstyleBoder
                                CellN.SetCellValue("")
                            End If
                            If ckPrnPs.Checked Then
                                CellN = RowN.CreateCell(13)
                                CellN.CellStyle = cstyleBoder
                                CellN.SetCellValue("")
                            End If
                            '合計
                            nRow = nRow + 2
                            ' Grand total row two below the subtotal; as in the subtotal, only the
                            ' receipt columns and the received column hold values.
                            RowN = ShtN.CreateRow(nRow)
                            CellN = RowN.CreateCell(0)
                            CellN.CellStyle = cstyleTitleNB
                            CellN.SetCellValue(fw("總  計 :"))
                            CellN = RowN.CreateCell(1)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(nft2(2), False, False))
                            CellN = RowN.CreateCell(2)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(nft2(3), False, False))
                            CellN = RowN.CreateCell(3)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(nft2(4), False, False))
                            CellN = RowN.CreateCell(4)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(nft2(5), False, False))
                            CellN = RowN.CreateCell(10)
                            CellN.CellStyle = cstylenoright_F3
                            CellN.SetCellValue(FormatRound(nft2(11), False, False))
                            If Not PuC109 = "B" Then
                                CellN = RowN.CreateCell(12)
                                CellN.CellStyle = cstyleTitleNB
                                CellN.SetCellValue("")
                            End If
                            If ckPrnPs.Checked Then
                                CellN = RowN.CreateCell(13)
                                CellN.CellStyle = cstyleBoder
                                CellN.SetCellValue("")
                            End If
                            '20200627
                            If nft3 <> nft1(10) AndAlso txtC04.Text.Trim <> "" AndAlso nft3 > nft1(11) Then
                                ' Same note as in subPrn1 for receipts that exceed this customer's
                                ' documents; on the last block it goes on its own row below the
                                ' grand total.
                                nRow = nRow + 1
                                RowN = ShtN.CreateRow(nRow)
                                CellN = RowN.CreateCell(0)
                                CellN.CellStyle = cstyleTitleNB
                                CellN.SetCellValue(fw("(收款單內含有非 ") & LabC04.Text.Trim() & fw(" 的貨款)"))
                            End If
                            ' Leaves RowN on a fresh empty row, keeping the invariant even though
                            ' no more data follows.
                            nRow = nRow + 1
                            RowN = ShtN.CreateRow(nRow)
                        Else
                            ' The next row has another date: the subtotal goes on the fresh row,
                            ' then Bfirst makes that next row start a new header block.
                            If cChenneed.Trim <> Trim(bydt.Rows(i + 1).Item("收款日期")) Then
                                '小計
                                CellN = RowN.CreateCell(0)
                                CellN.CellStyle = cstyleBoder
                                CellN.SetCellValue(fw("小  計 :"))
                                CellN = RowN.CreateCell(1)
                                CellN.CellStyle = cstylenoright_Boder
                                CellN.SetCellValue(FormatRound(nft1(2), False, False))
                                CellN = RowN.CreateCell(2)
                                CellN.CellStyle = cstylenoright_Boder
                                CellN.SetCellValue(FormatRound(nft1(3), False, False))
                                CellN = RowN.CreateCell(3)
                                CellN.CellStyle = cstylenoright_Boder
                                CellN.SetCellValue(FormatRound(nft1(4), False, False))
                                CellN = RowN.CreateCell(4)
                                CellN.CellStyle = cstylenoright_Boder
                                CellN.SetCellValue(FormatRound(nft1(5), False, False))
                                CellN = RowN.CreateCell(5)
                                CellN.CellStyle = cstyleBoder
                                CellN.SetCellValue("")
                                CellN = RowN.CreateCell(6)
                                CellN.CellStyle = cstyleBoder
                                CellN.SetCellValue("")
                                CellN = RowN.CreateCell(7)
                                CellN.CellStyle = cstyleBoder
                                CellN.SetCellValue("")
                                CellN = RowN.CreateCell(8)
                                CellN.CellStyle = cstyleBoder
                                CellN.SetCellValue("")
                                CellN = RowN.CreateCell(9)
                                CellN.CellStyle = cstylenoright_Boder
                                CellN.SetCellValue("")
                                CellN = RowN.CreateCell(10)
                                CellN.CellStyle = cstylenoright_Boder
                                CellN.SetCellValue(FormatRound(nft1(11), False, False))
                                CellN = RowN.CreateCell(11)
                                CellN.CellStyle = cstyleBoder
                                CellN.SetCellValue("")
                                If Not PuC109 = "B" Then
                                    CellN = RowN.CreateCell(12)
                                    CellN.CellStyle = cstyleBoder
                                    CellN.SetCellValue("")
                                End If
                                If ckPrnPs.Checked Then
                                    CellN = RowN.CreateCell(13)
                                    CellN.CellStyle = cstyleBoder
                                    CellN.SetCellValue("")
                                End If

                                '20200627
                                If nft3 <> nft1(10) AndAlso txtC04.Text.Trim <> "" AndAlso nft3 > nft1(11) Then
                                    nRow = nRow + 1
                                    RowN = ShtN.CreateRow(nRow)
                                    CellN = RowN.CreateCell(0)
                                    CellN.CellStyle = cstyleTitleNB
                                    CellN.SetCellValue(fw("(收款單內含有非 ") & LabC04.Text.Trim() & fw(" 的貨款)"))
                                End If

                                ' The next block's header begins on the row after the subtotal, or
                                ' after the note when one was written.
                                nRow = nRow + 1
                                RowN = ShtN.CreateRow(nRow)

                                Bfirst = True
                            End If
                        End If

                    Next
                    ShtN.PrintSetup.PaperSize = 9
                    ShtN.PrintSetup.Landscape = True                                     '(列印方向)
                    ShtN.VerticallyCenter = False                                      ' -- 【寫入程式時，檔案開起來會在置中】
                    ShtN.HorizontallyCenter = True                                       ' -- 【寫入程式時，檔案開起來會在置中】
                    ShtN.PrintSetup.FitWidth = 1                                         '【列印紙張只有一張】              設定設定指定頁數  ※.FitToPage對.FitWidth/.FitHeight無效
                    ShtN.PrintSetup.FitHeight = 1                                        '【列印紙張只有一張】              設定設定指定頁數  ※.FitToPage對.FitWidth/.FitHeight無效
                    ShtN.FitToPage = False                                         ' -- 【限制頁數要不要寫入程式中】  設定設定指定頁數  ※.FitToPage對.FitWidth/.FitHeight無效
                    ShtN.PrintSetup.Scale = 100                                    ' -- 【實際要列印的頁數】          設定列印比例       ※.Scale對.FitWidth/.FitHeight無效
                    ShtN.DisplayGridlines = True                              '(顯示邊線格)
                    ShtN.IsPrintGridlines = True                               '(列印時邊線格)
                    ShtN.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)        '(設定邊界)
                    ShtN.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)       '(設定邊界)
                    ShtN.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)      '(設定邊界)
                    ShtN.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)     '(設定邊界)

                    '建立Excel檔
                    WB.Write(myStream)                                                    '(寫入Excel)
                    myStream.Flush()
                    myStream.Position = 0

                    Dim cfileName As String = ""
                    Dim excelData() As Byte = myStream.ToArray                            '把整個檔案轉成Byte
                    ' The file name is the current time to the millisecond (yyyyMMddHHmmssfff, 17
                    ' digits) under Apppath\TEMP, so repeated runs get separate files; if the TEMP
                    ' folder is missing, the FileStream constructor throws and the error is
                    ' reported.
                    cfileName = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))

                    ' FileMode.Create creates the file or overwrites one with the same name.
                    Dim fs As New FileStream(cfileName, FileMode.Create) '建立檔案
                    fs.Write(excelData, 0, excelData.Length)
                    fs.Flush()
                    fs.Close()
                    Dim Rtn As String = ""
                    ' When pub_open_prnExcel returns False, its message in Rtn is raised so the
                    ' outer Catch displays it.
                    If pub_open_prnExcel(Fun_Excel.X1, cfileName, Rtn) = False Then
                        Err.Description = Rtn
                        Err.Raise(1)
                    End If
                Catch ex As Exception
                    ' Re-raises through Err with its current description, so the outer Catch shows
                    ' the message and the Finally restores the form.
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
            Else
                ' No rows: the no-data message is raised and shown by the outer Catch.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Restores the controls hidden at the start, whether the report was produced or not.
            Button1.Visible = True
            Button2.Visible = True
            LinkLabel1.Visible = True
            ProgressBar1.Visible = False
            bydt.Dispose()
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the customer lookup through cusqryhead. In 顧客代碼 mode the current text is passed as its
    ''' last argument, otherwise an empty string. On confirmation aReturn(1) becomes the code and
    ''' aReturn(2) the name; a cancelled lookup clears both, which removes the customer filter.
    ''' </summary>
    Private Sub txtC04_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC04.DoubleClick
        '顧客資料
        Dim cNm() As String = Nothing
        Dim nWid() As Double = Nothing
        Dim aReturn() As String = Nothing
        Dim aDefault() As String = Nothing
        Dim bOK As Boolean = False
        Dim tmpDT As New DataTable
        Dim [cStr] As String = ""
        Dim cStr2 As String = ""

        If LinkLabel2.Text = "顧客代碼" Then
            cusqryhead(cNm, nWid, aReturn, aDefault, bOK, [cStr], cStr2, Nothing, Nothing, Nothing, "", False, False, txtC04.Text)
        Else
            cusqryhead(cNm, nWid, aReturn, aDefault, bOK, [cStr], cStr2, Nothing, Nothing, Nothing, "", False, False, "")
        End If

        If bOK Then
            txtC04.Text = aReturn(1)
            LabC04.Text = aReturn(2)
        Else
            txtC04.Text = ""
            LabC04.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Opens help topic "12-05" through frmHelp.gHelp.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        '說明
        frmHelp.gHelp("12-05", "", "")
    End Sub

    ''' <summary>
    ''' Fills 未收餘額 in place and, within a group, rewrites 應收金額 to the balance left before each
    ''' receipt. Rows stay in one group while 銷售單號, 單據性質 and ComType all match the previous row, so
    ''' the caller must order rows with each group adjacent and in receipt order. Example: a
    ''' receivable of 1000 paid by 300 then 500 gives row 1 應收 1000, 未收 700 and row 2 應收 700, 未收
    ''' 200.
    ''' </summary>
    Private Sub FIX_TB1(ByRef bydt As DataTable)
        Dim cSono, cState, cCustType As String
        Dim i, needRows As Integer

        cSono = ""
        cState = ""
        cCustType = ""
        Dim cUNgot As Double = 0
        ' Upper bound of the loop; for an empty table it is -1 and the loop does not run.
        needRows = bydt.Rows.Count - 1
        For i = 0 To needRows

            ' The three keys start as empty strings, so the first row opens a group whenever any
            ' of its keys is non-empty; any single key change also opens a group.
            If cSono <> bydt.Rows(i).Item("銷售單號").ToString Or
                cState <> bydt.Rows(i).Item("單據性質").ToString Or
                cCustType <> bydt.Rows(i).Item("ComType").ToString Then
                cSono = bydt.Rows(i).Item("銷售單號").ToString : cState = bydt.Rows(i).Item("單據性質").ToString : cCustType = bydt.Rows(i).Item("ComType").ToString
                ' Group start: balance = this row's receivable - this row's receipt.
                cUNgot = CDBL_X(bydt.Rows(i).Item("應收金額") & "") - CDBL_X(bydt.Rows(i).Item("收款金額") & "")
                bydt.Rows(i).Item("未收餘額") = cUNgot
            Else
                ' Continuation: the previous row's receivable minus its receipt becomes this row's
                ' receivable. Because the previous row already holds its own carried value, the
                ' chain runs on over any number of receipts.
                bydt.Rows(i).Item("應收金額") = CDBL_X(bydt.Rows(i - 1).Item("應收金額") & "") - CDBL_X(bydt.Rows(i - 1).Item("收款金額") & "")
                cUNgot = CDBL_X(bydt.Rows(i).Item("應收金額") & "") - CDBL_X(bydt.Rows(i).Item("收款金額") & "")
                bydt.Rows(i).Item("未收餘額") = cUNgot
            End If
        Next

    End Sub

    ''' <summary>
    ''' On Enter in an editable, non-empty customer box, turns the typed text into a code and name.
    ''' LinkLabel2's text picks the method: 顧客 resolves through sub_Get_Cusid, and 顧客代碼 searches the
    ''' TBA037 codes.
    ''' </summary>
    Private Sub txtC04_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC04.KeyPress
        '顧客
        Dim cSql As String
        Dim nt1 As New DataTable
        Dim Bret As Boolean
        Dim cCusid, cCusname As String
        cCusid = "" : cCusname = ""
        If Not txtC04.ReadOnly Then
            If txtC04.Text.Trim <> "" Then
                If e.KeyChar = Chr(13) Then
                    Try
                        ' Only a non-empty code from sub_Get_Cusid replaces the text; otherwise
                        ' the box keeps what was typed.
                        If LinkLabel2.Text = "顧客" Then
                            If sub_Get_Cusid(txtC04.Text, cCusid, cCusname) Then
                                If cCusid <> "" Then
                                    Me.txtC04.Text = cCusid
                                    LabC04.Text = cCusname
                                End If
                            End If

                        ElseIf LinkLabel2.Text = "顧客代碼" Then
                            ' Matches codes that contain the typed text anywhere; single quotes
                            ' are doubled so the text stays inside the string literal.
                            cSql = " select A01,C02 from TBA037 where A01 like '%" & txtC04.Text.Replace("'", "''") & "%'"

                            ' If Fun_GetData returns False, neither box is changed.
                            Bret = Fun_GetData(AdoConn1, cSql, nt1, False)

                            If Bret Then
                                ' Exactly one match fills the code and name; several open the
                                ' lookup dialog with the text as its starting value; none clears
                                ' both boxes and raises a message that the Catch below shows.
                                If nt1.Rows.Count = 1 Then
                                    txtC04.Text = Trim(nt1.Rows(0).Item("A01") & "")
                                    LabC04.Text = Trim(nt1.Rows(0).Item("C02") & "")
                                Else
                                    If nt1.Rows.Count > 1 Then
                                        txtC04_DoubleClick(txtC04, System.EventArgs.Empty)
                                    Else
                                        Err.Description = fw("無此顧客【" & txtC04.Text & "】")
                                        txtC04.Text = ""
                                        LabC04.Text = ""
                                        Err.Raise(1)
                                    End If
                                End If
                            End If

                        End If

                    Catch ex As Exception
                        ShowMsg(Me, ex, Err, "", False)
                    End Try
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Toggles the customer lookup mode read by txtC04_KeyPress and txtC04_DoubleClick; any text
    ''' other than 顧客代碼 switches to 顧客代碼.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If LinkLabel2.Text = "顧客代碼" Then
            LinkLabel2.Text = "顧客"
        Else
            LinkLabel2.Text = "顧客代碼"
        End If
    End Sub

End Class
