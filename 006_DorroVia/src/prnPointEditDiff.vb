''' <summary>
''' Builds a points-change report for a date range and an optional card number, as either a
''' per-document detail sheet or a per-customer summary sheet. gHelp can open the form for one
''' customer. Load then fills the card box and widens the start date. CreateTemp always rebuilds the
''' prnCardEditDiff work table from six queries. subDetail reads that table directly, while subTotal
''' first aggregates it into prnCardEditDiffTotal through CreateTempT. Both write rows through X1
''' from row 6 downward and drop their work tables when they finish.
''' </summary>
Public Class prnPointEditDiff
    ''' <summary>
    ''' Number format taken from FormatData at the start of each report; the amount columns use it
    ''' with "_ " appended.
    ''' </summary>
    Dim cPrnNum As String
    Const nMaxLine As Integer = 48

    '有傳值進來
    Dim my_顧客代號 As String = ""
    ''' <summary>
    ''' Both fields default to "" so the Trim calls in Load also work when the form is opened
    ''' without gHelp.
    ''' </summary>
    Dim my_顧客名稱 As String = ""

    ''' <summary>
    ''' Returns True only after the modal dialog closes normally. Any exception while trimming the
    ''' arguments or showing the form returns False instead, so a Nothing argument gives False
    ''' rather than an error to the caller.
    ''' </summary>
    Function gHelp(ByVal by_顧客代號 As String, ByVal by_顧客名稱 As String) As Boolean
        Try
            ' The values must be stored before ShowDialog, because the Load handler that reads
            ' them runs inside that call.
            my_顧客代號 = by_顧客代號.Trim : my_顧客名稱 = by_顧客名稱.Trim : Me.ShowDialog()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' ShowDialog does not dispose the form when it closes, so disposing it here releases the form
    ''' once the dialog ends.
    ''' </summary>
    Private Sub prnCardEditDiff_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    '異動日期起
    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    '異動日期迄
    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    Private Sub prnCardEditDiff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = MBastIn.AppFromIcon() : Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & fw("積點異動紀錄")
        SetFontSize(Me)
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtCardNo", ImeMode.Disable)

        ComboLists(ComboStore, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboStore.SelectedValue = "A"

        ' The default start date is six months before Cdays() and then one more day back, and the
        ' end date is Cdays(). Both use yyyy/MM/dd text, which is what the string BETWEEN filter
        ' in CreateTemp compares against.
        TxtDay1.Text = FormatDay(DateAdd("d", -1, DateAdd("m", -6, CDate(Cdays()))), "yyyy/MM/dd")  '上6個月
        TxtDay2.Text = FormatDay(Cdays(), "yyyy/MM/dd")

        TxtDay1.BackColor = SelectColor : TxtDay2.BackColor = SelectColor : TxtCardNo.BackColor = SelectColor
        ' With no owner, the card filter starts blank, so the report covers every card.
        If IsNothing(Me.Owner) Then
            TxtCardNo.Text = ""
            TL.Text = ""
        End If
        ' A customer passed through gHelp fixes the card filter and moves the start date back to
        ' cover that customer's full history.
        If my_顧客代號.Trim <> "" Then
            TxtCardNo.Text = my_顧客代號
            TL.Text = my_顧客名稱
            TxtDay1.Text = "2000/01/01"
        End If

        '2.單頭"編輯"權限
        Dim bEdit As Boolean = True
        ' bEdit starts True and is read again after EZ_POWER. If it comes back False, the link
        ' that opens frmCardAdd2 is disabled.
        EZ_POWER("1114", True, True, True, True, Nothing, Nothing, Nothing, Nothing, bEdit)
        If Not bEdit Then
            LinkC01L.Enabled = False
        Else
            LinkC01L.Enabled = True
        End If

    End Sub

#Region "統計表"
    ''' <summary>
    ''' Must run first in each report, because the first statement creates the work table with
    ''' SELECT INTO and the five that follow only insert into it. Each row is one document for one
    ''' customer: lines with the same source number, date, editor and customer are summed into a
    ''' single 點數. TBB152 rows add points (positive sums of C05), and TBB153 rows take points away
    ''' (negated sums of C04).
    ''' </summary>
    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB) 'TBB152/TBA037/TBA007
        Dim sSql As String
        ' The inner join to the document table drops TBB152 lines whose C02 has no matching
        ' document. The left joins keep a line even when the editor or customer name is missing,
        ' leaving that name null.
        sSql = " select 'TBB009R' as 單據類別,'銷售退回歸還' as 單據名稱,a.C02 as 來源單號,b.C01+' '+b.C02 as 單據日期,sum(a.C05) as 點數"
        sSql = sSql & ",c.C02 as 修改人,a.C03 as 顧客代號,d.C02 as 顧客名稱"
        ' SELECT INTO takes each column's type from this first query, so the Ft_Cast_nvarchar(255)
        ' expression sets the type of 說明 that the later inserts fill from b.C08.
        sSql = sSql & "," & Ft_Cast_nvarchar(255) & " as 說明"
        sSql = sSql & " into " & Ft_Tb("prnCardEditDiff") & " from (((TBB152 a inner join TBB009R b on a.C02=b.A01) "
        sSql = sSql & " left join TBA007 c On b.C05=c.A01) "
        sSql = sSql & " left join TBA037 d On a.C03=d.A01) "
        sSql = sSql & " where a.C11='B' "
        ' Dates are compared as text, so 'yyyy/MM/dd' values sort correctly; for example
        ' '2000/01/01' comes before any later date in that format. Doubling single quotes keeps a
        ' quote typed in the box inside the literal.
        sSql = sSql & " And b.C01 between '" & Me.TxtDay1.Text.Replace("'", "''") & "' and '" & Me.TxtDay2.Text.Replace("'", "''") & "'"
        If Me.TxtCardNo.Text.Trim <> "" Then
            sSql = sSql & " and a.C03='" & Me.TxtCardNo.Text.Trim.Replace("'", "''") & "'"
        End If
        ' Every selected non-aggregate column must appear here. For example, two TBB152 lines of 3
        ' and 7 points for one document and one customer become a single row of 10.
        sSql = sSql & " group by a.C02,b.C01,b.C02,c.C02,a.C03,d.C02 "
        DB.objCmd.CommandText = sSql
        DB.objCmd.ExecuteNonQuery()

        sSql = " insert into " & Ft_Tb("prnCardEditDiff") & " (單據類別,單據名稱,來源單號,單據日期,點數,修改人,顧客代號,顧客名稱,說明)"
        sSql = sSql & " select 'TBB009' as 單據類別,'銷售積點獲得' as 單據名稱,a.C02 as 來源單號,b.C01+' '+b.C02 as 單據日期,sum(a.C05) as 點數"
        sSql = sSql & ",c.C02 as 修改人,a.C03 as 顧客代號,d.C02 as 顧客名稱,'' as 說明"
        sSql = sSql & " from (((TBB152 a inner join TBB009 b on a.C02=b.A01) "
        sSql = sSql & " left join TBA007 c on b.C05=c.A01) "
        sSql = sSql & " left join TBA037 d on a.C03=d.A01) "
        sSql = sSql & " where a.C11='A' "
        sSql = sSql & " And b.C01 between '" & Me.TxtDay1.Text.Replace("'", "''") & "' and '" & Me.TxtDay2.Text.Replace("'", "''") & "'"
        If Me.TxtCardNo.Text.Trim <> "" Then
            sSql = sSql & " and a.C03='" & Me.TxtCardNo.Text.Trim.Replace("'", "''") & "'"
        End If
        sSql = sSql & " group by a.C02,b.C01,b.C02,c.C02,a.C03,d.C02 "
        DB.objCmd.CommandText = sSql
        DB.objCmd.ExecuteNonQuery()

        sSql = " insert into " & Ft_Tb("prnCardEditDiff") & " (單據類別,單據名稱,來源單號,單據日期,點數,修改人,顧客代號,顧客名稱,說明)"
        ' Manual adjustments take the editor from TBA002 through b.C14 and its C01 column, not
        ' from TBA007 like the sales documents. The note in b.C08 is carried into 說明 and is also
        ' grouped on.
        sSql = sSql & " select 'TBB191' as 單據類別,'手動調整積點' as 單據名稱,a.C02 as 來源單號,b.C01+' '+b.C02 as 單據日期,sum(a.C05) as 點數"
        sSql = sSql & ",c.C01 as 修改人,a.C03 as 顧客代號,d.C02 as 顧客名稱,b.C08 as 說明"
        sSql = sSql & " from (((TBB152 a inner join TBB191 b on a.C02=b.A01) "
        sSql = sSql & " left join TBA002 c on b.C14=c.A01) "
        sSql = sSql & " left join TBA037 d on a.C03=d.A01) "
        sSql = sSql & " where a.C11='C' "
        sSql = sSql & " And b.C01 between '" & Me.TxtDay1.Text.Replace("'", "''") & "' and '" & Me.TxtDay2.Text.Replace("'", "''") & "'"
        If Me.TxtCardNo.Text.Trim <> "" Then
            sSql = sSql & " and a.C03='" & Me.TxtCardNo.Text.Trim.Replace("'", "''") & "'"
        End If
        sSql = sSql & " group by a.C02,b.C01,b.C02,c.C01,a.C03,d.C02,b.C08"
        DB.objCmd.CommandText = sSql
        DB.objCmd.ExecuteNonQuery()

        sSql = " insert into " & Ft_Tb("prnCardEditDiff") & " (單據類別,單據名稱,來源單號,單據日期,點數,修改人,顧客代號,顧客名稱,說明)"
        ' Returns use the same TBB009R type code as the positive row above but a different name.
        ' The detail sheet can therefore tell points given back from points taken back only by
        ' 單據名稱.
        sSql = sSql & " select 'TBB009R' as 單據類別,'銷售退回扣回' as 單據名稱,a.C02 as 來源單號,b.C01+' '+b.C02 as 單據日期,-sum(a.C04) as 點數 "
        sSql = sSql & ",c.C02 as 修改人,a.C06 as 顧客代號,d.C02 as 顧客名稱,'' as 說明"
        sSql = sSql & " from (((TBB153 a inner join TBB009R b on a.C02=b.A01) "
        sSql = sSql & " left join TBA007 c on b.C05=c.A01) "
        sSql = sSql & " left join TBA037 d on a.C06=d.A01) "
        ' TBB153 filters by document type in its C01 column and takes the customer from C06, where
        ' TBB152 filters on C11 and uses C03.
        sSql = sSql & " where a.C01='TBB009R' "
        sSql = sSql & " And b.C01 between '" & Me.TxtDay1.Text.Replace("'", "''") & "' and '" & Me.TxtDay2.Text.Replace("'", "''") & "'"
        If Me.TxtCardNo.Text.Trim <> "" Then
            sSql = sSql & " and a.C06='" & Me.TxtCardNo.Text.Trim.Replace("'", "''") & "'"
        End If
        sSql = sSql & " group by a.C02,b.C01,b.C02,c.C02,a.C06,d.C02 "
        DB.objCmd.CommandText = sSql
        DB.objCmd.ExecuteNonQuery()

        sSql = " insert into " & Ft_Tb("prnCardEditDiff") & " (單據類別,單據名稱,來源單號,單據日期,點數,修改人,顧客代號,顧客名稱,說明)"
        sSql = sSql & " select 'TBB009' as 單據類別,'銷售積點抵扣' as 單據名稱,a.C02 as 來源單號,b.C01+' '+b.C02 as 單據日期,-sum(a.C04) as 點數 "
        sSql = sSql & ",c.C02 as 修改人,a.C06 as 顧客代號,d.C02 as 顧客名稱,'' as 說明"
        sSql = sSql & " from (((TBB153 a inner join TBB009 b on a.C02=b.A01) "
        sSql = sSql & " left join TBA007 c on b.C05=c.A01) "
        sSql = sSql & " left join TBA037 d on a.C06=d.A01) "
        sSql = sSql & " where a.C01='TBB009' "
        sSql = sSql & " And b.C01 between '" & Me.TxtDay1.Text.Replace("'", "''") & "' and '" & Me.TxtDay2.Text.Replace("'", "''") & "'"
        If Me.TxtCardNo.Text.Trim <> "" Then
            sSql = sSql & " and a.C06='" & Me.TxtCardNo.Text.Trim.Replace("'", "''") & "'"
        End If
        sSql = sSql & " group by a.C02,b.C01,b.C02,c.C02,a.C06,d.C02 "
        DB.objCmd.CommandText = sSql
        DB.objCmd.ExecuteNonQuery()

        sSql = " insert into " & Ft_Tb("prnCardEditDiff") & " (單據類別,單據名稱,來源單號,單據日期,點數,修改人,顧客代號,顧客名稱,說明)"
        ' This reuses the same name as the positive manual adjustment, so on the sheet only the
        ' sign separates added points from removed ones.
        sSql = sSql & " select 'TBB191' as 單據類別,'手動調整積點' as 單據名稱,a.C02 as 來源單號,b.C01+' '+b.C02 as 單據日期,-sum(a.C04) as 點數 "
        sSql = sSql & ",c.C01 as 修改人,a.C06 as 顧客代號,d.C02 as 顧客名稱,b.C08 as 說明"
        sSql = sSql & " from (((TBB153 a inner join TBB191 b on a.C02=b.A01) "
        sSql = sSql & " left join TBA002 c on b.C14=c.A01) "
        sSql = sSql & " left join TBA037 d on a.C06=d.A01) "
        sSql = sSql & " where a.C01='TBB191' "
        sSql = sSql & " And b.C01 between '" & Me.TxtDay1.Text.Replace("'", "''") & "' and '" & Me.TxtDay2.Text.Replace("'", "''") & "'"
        If Me.TxtCardNo.Text.Trim <> "" Then
            sSql = sSql & " and a.C06='" & Me.TxtCardNo.Text.Trim.Replace("'", "''") & "'"
        End If
        sSql = sSql & " group by a.C02,b.C01,b.C02,c.C01,a.C06,d.C02,b.C08"
        DB.objCmd.CommandText = sSql
        DB.objCmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Needs the rows from CreateTemp. It produces one row per 顧客代號 with the earliest and latest
    ''' 單據日期, plus Amt1, Amt2 and Amt3 built from the conditions on 點數 &gt;= 0, 點數 &lt; 0 and all of
    ''' 點數. For example, rows of +10, +5 and -3 give Amt1 15, Amt2 -3 and Amt3 12.
    ''' </summary>
    Private Sub CreateTempT(ByRef DB As EZTSlogic.ClassDB) 'prnCardEditDiff
        Dim sSql As String
        sSql = "select a.顧客代號,max(a.顧客名稱) as 顧客名稱,min(單據日期) as Fday,max(單據日期) as Lday, " & _
               Ft_IIF_ISnull_Sum(Ft_IIF("a.點數 >= 0", "a.點數", "0")) & " as Amt1," & _
               Ft_IIF_ISnull_Sum(Ft_IIF("a.點數 < 0", "a.點數", "0")) & " as Amt2," & _
               Ft_IIF_ISnull_Sum("a.點數") & " AS Amt3" & _
               " into " & Ft_Tb("prnCardEditDiffTotal") & " from " & Ft_Tb("prnCardEditDiff") & " a group by a.顧客代號"
        DB.objCmd.CommandText = sSql
        DB.objCmd.ExecuteNonQuery()
    End Sub

    Private Sub subTotal()
        Dim X As Integer
        Dim EmpStr, sSql As String
        Dim I As Integer
        Dim dtable As New DataTable
        Dim sString As String
        Dim Amt(6) As Double
        Dim J, II, nPage As Integer
        Try
            Me.Button1.Visible = False : Me.Button2.Visible = False : Me.ProgressBar1.Visible = True : Me.ProgressBar1.Value = 0

            cPrnNum = FormatData()

            EmpStr = fw("《 積點紀錄 統計表 》") '標題

            ' Both tables are dropped first because SELECT INTO needs its target not to exist, and
            ' tables from an earlier run may still be present.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnCardEditDiff"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnCardEditDiffTotal"), 0, False, "")

            ' The order is fixed: CreateTempT reads the table that CreateTemp creates.
            CreateTemp(AdoConn1)
            CreateTempT(AdoConn1)

            Dim sCompany As String = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            ' Rows are ordered by the text of each customer's first document date and time.
            sSql = "select * from " & Ft_Tb("prnCardEditDiffTotal") & " order by FDay"
            AdoConn1.objCmd.CommandText = sSql : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtable)
            If dtable.Rows.Count > 0 Then
                Me.ProgressBar1.Maximum = dtable.Rows.Count + 1 : Me.ProgressBar1.Value = 0
                Dim XR1 As String
                Try
                    PubOpenExcelApplication(X1) : PubOpenExcel(X1, Apppath + "\Excel\Book1.xlsx", False, "") : ExcelCLS() : X1.Visible = False
                    nPage = 1
                    II = 1
                    ' With J = 6 the title lines span columns 1 to 6, and XR1 becomes Chr(65 + 5),
                    ' which is "F", the last bordered column.
                    J = 6
                    Dim m_x1 As Boolean = True
                    XR1 = Chr(Asc("A") + J - 1)
                    X1.Columns.Delete()
                    X1.Columns("A:A").ColumnWidth = 20
                    X1.Columns("B:B").ColumnWidth = 12
                    X1.Columns("C:C").ColumnWidth = 12
                    X1.Columns("D:D").ColumnWidth = 10
                    X1.Columns("E:E").ColumnWidth = 10
                    X1.Columns("F:F").ColumnWidth = 10
                    X1.Columns("A:Z").NumberFormatLocal = "@"
                    X1.Columns("D:F").NumberFormatLocal = cPrnNum + "_ "
                    ' II starts at 1 and m_x1 is True only on the first pass, so the header is
                    ' written once. The title goes in row 2, the print date in row 3, the date
                    ' range in row 4 and the column headings in row 5, and data starts in row 6.
                    For I = 0 To dtable.Rows.Count - 1
                        If m_x1 Then
                            II += 1
                            Dsp_cell(X1, 1, II, J, II, EmpStr, "C", 0, "", 14, False, True, 0, False, "", False, -4108) '標題
                            II += 1
                            sString = fw("列印日期:") & Cdays()
                            Dsp_cell(X1, 1, II, J, II, sString, "L", 0, "", 10, False, True, 0, False, "", False, -4108) '列印日期
                            II += 1
                            sString = fw("日期區間:") & Me.TxtDay1.Text & " ~ " & Me.TxtDay2.Text
                            Dsp_cell(X1, 1, II, J, II, sString, "L", 0, "", 10, False, True, 0, False, "", False, -4108) '日期區間
                            II += 1
                            X1.Cells(II, 1) = fw("顧客代號")
                            X1.Cells(II, 2) = fw("起始日期")
                            X1.Cells(II, 3) = fw("結束日期")
                            X1.Cells(II, 4) = fw("積點增加")
                            X1.Cells(II, 5) = fw("積點減少")
                            X1.Cells(II, 6) = fw("積點小計")
                            X1.Range("A" & II & ":" & "Z" & II).HorizontalAlignment = -4108  'xlCenter 靠中對齊
                            X1.Range("A" & II & ":" & "Z" & II).Font.Size = 10
                            X1.Range("A" & II & ":" & "Z" & II).Font.Bold = True
                            II += 1
                            nPage += 1
                            X = 6
                            m_x1 = False
                        End If
                        ' The customer code and name share column A as "code(name)".
                        X1.Cells(II, 1) = dtable.Rows(I).Item("顧客代號").ToString.Trim & "(" & dtable.Rows(I).Item("顧客名稱").ToString.Trim & ")"
                        X1.Cells(II, 2) = dtable.Rows(I).Item("FDay") & ""
                        X1.Cells(II, 3) = dtable.Rows(I).Item("LDay") & ""
                        X1.Cells(II, 4) = dtable.Rows(I).Item("Amt1") & ""
                        X1.Cells(II, 5) = dtable.Rows(I).Item("Amt2") & ""
                        X1.Cells(II, 6) = dtable.Rows(I).Item("Amt3") & ""
                        ' Amt(4) and Amt(5) are summed separately, and the total row then shows
                        ' their sum as the overall subtotal.
                        Amt(4) += dtable.Rows(I).Item("Amt1")
                        Amt(5) += dtable.Rows(I).Item("Amt2")
                        X1.Range("A" & II & ":" & "Z" & II).HorizontalAlignment = -4108  'xlCenter 靠中對齊
                        X1.Range("A" & II & ":" & "Z" & II).Font.Size = 10
                        X += 1
                        II += 1
                        Me.ProgressBar1.Value += 1
                    Next

                    ' II now points one row below the last customer, which is where the total row
                    ' goes.
                    X1.Range("A" & II & ":" & "Z" & II).HorizontalAlignment = -4108  'xlCenter 靠中對齊
                    X1.Range("A" & II & ":" & "Z" & II).Font.Size = 10
                    X1.Range("A" & II & ":" & "Z" & II).Font.Bold = True
                    X1.Cells(II, 1) = fw("合計")
                    X1.Cells(II, 4) = Amt(4)
                    X1.Cells(II, 5) = Amt(5)
                    X1.Cells(II, 6) = Amt(4) + Amt(5)
                    II += 1

                    ' The border formatting covers rows 5 to the total row, from column A to XR1.
                    ' It has its own Try so that a failure there still lets the freeze and the
                    ' cleanup run.
                    Try
                        X1.Range("A" & 5 & ":" & XR1 & II - 1).Select()
                        X1.Selection.Borders(7).LineStyle = 1
                        X1.Selection.Borders(7).Weight = 2
                        X1.Selection.Borders(8).LineStyle = 1
                        X1.Selection.Borders(8).Weight = 2
                        X1.Selection.Borders(9).LineStyle = 1
                        X1.Selection.Borders(9).Weight = 2
                        X1.Selection.Borders(10).LineStyle = 1
                        X1.Selection.Borders(10).Weight = 2
                        X1.Selection.Borders(11).LineStyle = 1
                        X1.Selection.Borders(11).Weight = 2
                        X1.Selection.Borders(12).LineStyle = 1
                        X1.Selection.Borders(12).Weight = 2
                    Catch ex As Exception
                    End Try

                    ' Selecting row 6 before turning on FreezePanes keeps rows 1 to 5, the title
                    ' block and the headings, fixed while scrolling.
                    X1.Rows("6:6").Select()
                    X1.ActiveWindow.FreezePanes = True

                Catch ex As Exception
                    ' Any error while writing the sheet is raised again with Err.Raise(1), so the
                    ' outer Catch reports it. The Finally still shows X1 and releases it before
                    ' that happens.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    X1.Visible = True : System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                End Try
            Else
                ' An empty result also goes through Err.Raise, so it reaches the same ShowMsg path
                ' and the same cleanup as a real failure.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' This runs on success, on an empty result and on error alike, and it also brings the
            ' buttons back after they were hidden during the run.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCardEditDiff"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCardEditDiffTotal"), 0, False, "")
            Me.Button1.Visible = True : Me.Button2.Visible = True : Me.ProgressBar1.Visible = False

            dtable.Dispose() : GC.Collect()
        End Try
    End Sub
#End Region


#Region "明細表"
    ''' <summary>
    ''' Uses only the prnCardEditDiff table and writes one sheet row per document. Positive points
    ''' go in column C and all other values in column D. The source note, when present, goes in
    ''' column H, outside the bordered range.
    ''' </summary>
    Private Sub subDetail()
        Dim X As Integer
        Dim EmpStr, sSql As String
        Dim I As Integer
        Dim dtable As New DataTable
        Dim sString As String
        Dim Amt(6) As Double
        Dim H8 As Short = 8
        Dim J, II, nPage As Integer

        Try
            Me.Button1.Visible = False : Me.Button2.Visible = False : Me.ProgressBar1.Visible = True : Me.ProgressBar1.Value = 0

            cPrnNum = FormatData

            EmpStr = fw("《  積點紀錄 明細表  》") '標題

            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnCardEditDiff"), 0, False, "")

            ' Unlike subTotal, no total table is built, so only prnCardEditDiff is dropped and
            ' recreated.
            CreateTemp(AdoConn1)

            Dim sCompany As String = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            '選出來的資料 
            sSql = " select *"
            sSql = sSql & " from " & Ft_Tb("prnCardEditDiff") & " a "
            ' Column 4 of the work table is 單據日期, the date and time text built in CreateTemp, so
            ' rows come out in text order of that value.
            sSql = sSql & " order by 4"
            AdoConn1.objCmd.CommandText = sSql : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtable)
            If dtable.Rows.Count > 0 Then
                Me.ProgressBar1.Maximum = dtable.Rows.Count + 1 : Me.ProgressBar1.Value = 0
                Dim XR1 As String
                Try
                    PubOpenExcelApplication(X1) : PubOpenExcel(X1, Apppath + "\Excel\Book1.xlsx", False, "") : ExcelCLS() : X1.Visible = False
                    nPage = 1
                    II = 1
                    ' With J = 7, XR1 becomes "G", so borders cover columns A to G and leave the
                    ' note column H outside them.
                    J = 7
                    Dim m_x1 As Boolean = True
                    XR1 = Chr(Asc("A") + J - 1)
                    X1.Columns.Delete()
                    X1.Columns("A:A").ColumnWidth = 20
                    X1.Columns("B:B").ColumnWidth = 11
                    X1.Columns("C:C").ColumnWidth = 10
                    X1.Columns("D:D").ColumnWidth = 10
                    X1.Columns("E:E").ColumnWidth = 10
                    X1.Columns("F:F").ColumnWidth = 10
                    X1.Columns("G:G").ColumnWidth = 10
                    X1.Columns("A:Z").NumberFormatLocal = "@"
                    ' Only the two point columns C and D get the number format. The other columns
                    ' keep the text format set on the line above.
                    X1.Columns("C:D").NumberFormatLocal = cPrnNum + "_ "
                    For I = 0 To dtable.Rows.Count - 1
                        If m_x1 Then
                            II += 1
                            Dsp_cell(X1, 1, II, J, II, EmpStr, "C", 0, "", 14, False, True, 0, False, "", False, -4108) '標題
                            II += 1
                            sString = fw("列印日期:") & Cdays()
                            Dsp_cell(X1, 1, II, J, II, sString, "L", 0, "", 10, False, True, 0, False, "", False, -4108) '列印日期
                            II += 1
                            sString = fw("日期區間:") & Me.TxtDay1.Text & " ~ " & Me.TxtDay2.Text
                            Dsp_cell(X1, 1, II, J, II, sString, "L", 0, "", 10, False, True, 0, False, "", False, -4108) '日期區間
                            II += 1
                            X1.Cells(II, 1) = fw("顧客代號")
                            X1.Cells(II, 2) = fw("單據日期")
                            X1.Cells(II, 3) = fw("積點增加")
                            X1.Cells(II, 4) = fw("積點減少")
                            X1.Cells(II, 5) = fw("類別")
                            X1.Cells(II, 6) = fw("修改人")
                            X1.Cells(II, 7) = fw("單號")
                            X1.Range("A" & II & ":" & "Z" & II).HorizontalAlignment = -4108  'xlCenter 靠中對齊
                            X1.Range("A" & II & ":" & "Z" & II).Font.Size = 10
                            X1.Range("A" & II & ":" & "Z" & II).Font.Bold = True
                            II += 1
                            nPage += 1
                            X = 6
                            m_x1 = False
                        End If

                        X1.Cells(II, 1) = Trim(dtable.Rows(I).Item("顧客代號")) & "(" & Trim(dtable.Rows(I).Item("顧客名稱")) & ")"
                        X1.Cells(II, 2) = dtable.Rows(I).Item("單據日期") & ""

                        ' Only values above zero count as an increase. A zero, such as a document
                        ' whose lines cancel out, falls into the decrease column and adds nothing
                        ' to Amt(3) or Amt(4).
                        If CDBL_X(dtable.Rows(I).Item("點數")) > 0 Then '積點增加
                            X1.Cells(II, 3) = dtable.Rows(I).Item("點數") & ""
                            X1.Cells(II, 4) = ""
                            Amt(3) += CDBL_X(dtable.Rows(I).Item("點數"))
                        Else '積點減少
                            X1.Cells(II, 3) = ""
                            X1.Cells(II, 4) = dtable.Rows(I).Item("點數") & ""
                            Amt(4) += CDBL_X(dtable.Rows(I).Item("點數"))
                        End If

                        X1.Cells(II, 5) = fw(dtable.Rows(I).Item("單據名稱") & "")
                        X1.Cells(II, 6) = dtable.Rows(I).Item("修改人") & ""
                        X1.Cells(II, 7) = dtable.Rows(I).Item("來源單號") & ""
                        If Trim(dtable.Rows(I).Item("說明") & "") <> "" Then
                            X1.Cells(II, H8) = Trim(dtable.Rows(I).Item("說明") & "")
                        End If

                        X1.Range("A" & II & ":" & "Z" & II).HorizontalAlignment = -4108  'xlCenter 靠中對齊
                        X1.Range("A" & II & ":" & "Z" & II).Font.Size = 10
                        X1.Range("H" & II & ":" & "H" & II).HorizontalAlignment = -4131  'xlLeft 靠左對齊
                        X += 1
                        II += 1
                        Me.ProgressBar1.Value += 1
                    Next

                    X1.Range("A" & II & ":" & "Z" & II).HorizontalAlignment = -4108  'xlCenter 靠中對齊
                    X1.Range("A" & II & ":" & "Z" & II).Font.Size = 10
                    X1.Range("A" & II & ":" & "Z" & II).Font.Bold = True
                    X1.Cells(II, 1) = fw("合計")
                    X1.Cells(II, 3) = Amt(3)
                    X1.Cells(II, 4) = Amt(4)
                    ' The net total, Amt(3) plus Amt(4), is written under the 類別 heading. For
                    ' example, +20 and -5 give 15 in column E.
                    X1.Cells(II, 5) = Amt(3) + Amt(4)
                    II += 1

                    Try
                        X1.Range("A" & 5 & ":" & XR1 & II - 1).Select()
                        X1.Selection.Borders(7).LineStyle = 1
                        X1.Selection.Borders(7).Weight = 2
                        X1.Selection.Borders(8).LineStyle = 1
                        X1.Selection.Borders(8).Weight = 2
                        X1.Selection.Borders(9).LineStyle = 1
                        X1.Selection.Borders(9).Weight = 2
                        X1.Selection.Borders(10).LineStyle = 1
                        X1.Selection.Borders(10).Weight = 2
                        X1.Selection.Borders(11).LineStyle = 1
                        X1.Selection.Borders(11).Weight = 2
                        X1.Selection.Borders(12).LineStyle = 1
                        X1.Selection.Borders(12).Weight = 2
                    Catch ex As Exception
                    End Try

                    X1.Rows("6:6").Select()
                    X1.ActiveWindow.FreezePanes = True

                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    X1.Visible = True : System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Only prnCardEditDiff was created here, so only that table is dropped, whether the
            ' run succeeded, found nothing or failed.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnCardEditDiff"), 0, False, "")
            Me.Button1.Visible = True : Me.Button2.Visible = True : Me.ProgressBar1.Visible = False

            dtable.Dispose() : GC.Collect()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The radio button chooses the report. Any state other than RbtnD checked produces the
    ''' summary.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If RbtnD.Checked Then
            '明細表
            subDetail()
        Else
            subTotal()
        End If
    End Sub

    Private Sub TxtCardNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCardNo.DoubleClick
        Dim IDs() As String = Nothing, Values() As Double = Nothing, Texts() As String = Nothing
        Dim DTLIDs() As String = Nothing
        Dim dtable As New DataTable
        Dim Endok As Boolean = False
        Dim ClassName As String = ""
        Dim Qset As String = ""
        ' cusqryhead fills the arrays by reference. Endok is True only when a customer was
        ' actually picked, so canceling leaves both boxes unchanged.
        cusqryhead(IDs, Values, Texts, DTLIDs, Endok, ClassName, Qset, Nothing, Nothing, Nothing, "", False, False, "")
        If Endok = True Then
            ' Texts(5) supplies the card number and Texts(2) the name shown in TL. A customer with
            ' a blank Texts(5) is rejected with a message, and both boxes are cleared.
            If Trim(Texts(5) & "") = "" Then
                MsgBox_fw(fw("此顧客無「") & Pub_ValueCard_name & "」!!" & vbCrLf & vbCrLf & fw("可供查詢修改紀錄。"), MsgBoxStyle.OkOnly, "")
                TxtCardNo.Text = "" : TL.Text = ""
            Else
                TxtCardNo.Text = Texts(5) : TL.Text = Texts(2)
            End If
        End If
        dtable.Dispose()
    End Sub

    ''' <summary>
    ''' Clearing the card number also clears TL, so no stale name is left next to an empty filter.
    ''' </summary>
    Private Sub TxtCardNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCardNo.TextChanged
        If TxtCardNo.Text.Trim = "" Then
            TL.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' This is reachable only when Load found edit rights. It passes the trimmed card number, which
    ''' may be blank, to frmCardAdd2.g_Help and closes that form once the call returns.
    ''' </summary>
    Private Sub LinkC01L_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkC01L.LinkClicked
        Dim frms As New frmCardAdd2
        frms.g_Help(TxtCardNo.Text.Trim)
        frms.Close()
    End Sub
End Class
