''' <summary>
''' Builds a stored-value card activity report in Excel for a date range and an optional single
''' card, as either one line per transaction or one line per card. Button1 calls subDetail or
''' subTotal; each drops and refills a work table through CreateTemp (subTotal also runs CreateTempT
''' to group it by card), reads it into a DataTable, writes title, header, data and total rows into
''' the workbook X1, then draws borders and freezes panes. Both report paths share the cPrnNum
''' number format and drop their work tables in Finally, so the tables exist only while one report
''' is being built. The card text box can be filled from a customer search, and the card link is
''' enabled only when the EZ_POWER check on "1018" leaves its flag True.
''' </summary>
Public Class prnCardEditDiff
    Private cPrnNum As String
    Private Const nMaxLine As Integer = 48

    Private Sub prnCardEditDiff_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        '解決 Me.Dispose() 造成的 Memory Leak
        MyBase.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay1.DoubleClick
        ' Double-clicking opens the date picker seeded with the current text and writes the chosen
        ' date back into the box.
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    Private Sub prnCardEditDiff_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim bEz As Boolean

        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" + Me.Name + "]", "") & fw("儲值異動紀錄")
        SetFontSize(Me)
        Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtCardNo", ImeMode.Disable)
        Call ComboLists(ComboStore, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboStore.SelectedValue = "A"
        ' The default range starts the day before the date six months before Cdays() and ends on
        ' Cdays(), both in yyyy/MM/dd form, which is the text form the SQL in CreateTemp compares
        ' against.
        TxtDay1.Text = FormatDay(DateAdd("d", -1, DateAdd("m", -6, CDate(Cdays()))), "yyyy/MM/dd")
        TxtDay2.Text = FormatDay(CDate(Cdays), "yyyy/MM/dd")
        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor
        TxtCardNo.BackColor = SelectColor
        ' The card number and name are cleared only when the form has no owner, so an owning form
        ' can set them before the form loads.
        If IsNothing(Me.Owner) Then
            TxtCardNo.Text = ""
            TL.Text = ""
        End If

        ' bEz is preset to True and passed to EZ_POWER, which can turn it False. The link stays
        ' enabled only if it comes back True.
        bEz = True
        Call EZ_POWER("1018", True, True, True, True, Nothing, Nothing, Nothing, Nothing, bEz)
        If Not bEz Then
            LinkC01L.Enabled = False
        Else
            LinkC01L.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the work table with one row per nonzero balance movement in the date range. Type A is
    ''' column C26, D is C47, B is the negated C25 and E is C49, all from TBB009. C is the change
    ''' C05 minus C04 from TBB146, and F is C25 from TBB009R. The first statement is a SELECT INTO
    ''' that creates the table, so the caller must drop any earlier copy first, and the five INSERTs
    ''' must run after it.
    ''' </summary>
    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB)
        Dim sqlstr As String
        ' Single quotes are doubled so each typed value stays inside its SQL string literal.
        Dim cDay1 As String = TxtDay1.Text.Replace("'", "''")
        Dim cDay2 As String = TxtDay2.Text.Replace("'", "''")
        Dim cCardNo As String = TxtCardNo.Text.Trim.Replace("'", "''")

        sqlstr = " Select a.A01,a.C01+' '+a.C02 as Days,a.C24,a.C26 as Amt,b.C02 as Emp,'A' as Type,a.C04 as 顧客編號"
        sqlstr = sqlstr + " into " + Ft_Tb("prnCardEditDiff") + " from TBB009 a  "
        sqlstr = sqlstr + " left join TBA007 b on a.C05=b.A01"
        sqlstr = sqlstr + " where a.C26<>0"
        sqlstr = sqlstr + " And a.C01 between '" + cDay1 + "' and '" + cDay2 + "'"
        ' With a blank card box no card filter is added, and every card in the date range is
        ' collected. The same rule is repeated in each statement below.
        If TxtCardNo.Text.Trim <> "" Then
            sqlstr = sqlstr + " and a.C24='" + cCardNo + "'"
        End If
        DB.objCmd.CommandText = sqlstr
        DB.objCmd.ExecuteNonQuery()

        sqlstr = " insert into " + Ft_Tb("prnCardEditDiff")
        sqlstr = sqlstr + " Select a.A01,a.C01+' '+a.C02 as Days,a.C24,a.C47 as Amt,b.C02 as Emp,'D' as Type,a.C04 as 顧客編號 from TBB009 a  "
        sqlstr = sqlstr + " left join TBA007 b On a.C05=b.A01"
        sqlstr = sqlstr + " where a.C47<>0"
        sqlstr = sqlstr + " And a.C01 between '" + cDay1 + "' and '" + cDay2 + "'"
        If TxtCardNo.Text.Trim <> "" Then
            sqlstr = sqlstr + " and a.C24='" + cCardNo + "'"
        End If
        DB.objCmd.CommandText = sqlstr
        DB.objCmd.ExecuteNonQuery()

        sqlstr = " insert into " + Ft_Tb("prnCardEditDiff")
        ' Column C25 is negated here so type B rows come out as decreases. In subDetail they go to
        ' the decrease column, and in CreateTempT they count toward Amt2.
        sqlstr = sqlstr + " Select a.A01,a.C01+' '+a.C02 as Days,a.C24,-a.C25 as Amt,b.C02 as Emp,'B' as Type,a.C04 as 顧客編號 from TBB009 a  "
        sqlstr = sqlstr + " left join TBA007 b On a.C05=b.A01"
        sqlstr = sqlstr + " where  a.C25<>0"
        sqlstr = sqlstr + " And a.C01 between '" + cDay1 + "' and '" + cDay2 + "'"
        If TxtCardNo.Text.Trim <> "" Then
            sqlstr = sqlstr + " and a.C24='" + cCardNo + "'"
        End If
        DB.objCmd.CommandText = sqlstr
        DB.objCmd.ExecuteNonQuery()

        sqlstr = " insert into " + Ft_Tb("prnCardEditDiff")
        ' Manual changes come from TBB146, which keeps the card number in C03 and the staff value
        ' in C06. The amount is the new value minus the old one: for example C04 = 100 and C05 =
        ' 150 gives 50. The customer number is the empty string, which sends these rows to the
        ' TBB144 branch of the detail query.
        sqlstr = sqlstr + " Select a.A01,a.C01+' '+a.C02 as Days,a.C03 as C24,(a.C05-a.C04) as Amt,a.C06 as Emp,'C' as Type,'' as 顧客編號  from TBB146 a "
        sqlstr = sqlstr + " where a.C05<>a.C04"
        sqlstr = sqlstr + " and a.C01 between '" + cDay1 + "' and '" + cDay2 + "'"
        If TxtCardNo.Text.Trim <> "" Then
            sqlstr = sqlstr + " and a.C03='" + cCardNo + "'"
        End If
        DB.objCmd.CommandText = sqlstr
        DB.objCmd.ExecuteNonQuery()

        sqlstr = " insert into " + Ft_Tb("prnCardEditDiff")
        sqlstr = sqlstr + " Select a.A01,a.C01+' '+a.C02 as Days,a.C24,a.C49 as Amt,b.C02 as Emp,'E' as Type,a.C04 as 顧客編號 from TBB009 a  "
        sqlstr = sqlstr + " left join TBA007 b On a.C05=b.A01"
        sqlstr = sqlstr + " where  a.C49<>0"
        sqlstr = sqlstr + " And a.C01 between '" + cDay1 + "' and '" + cDay2 + "'"
        If TxtCardNo.Text.Trim <> "" Then
            sqlstr = sqlstr + " and a.C24='" + cCardNo + "'"
        End If
        DB.objCmd.CommandText = sqlstr
        DB.objCmd.ExecuteNonQuery()

        sqlstr = " insert into " + Ft_Tb("prnCardEditDiff")
        sqlstr = sqlstr + " Select a.A01,a.C01+' '+a.C02 as Days,a.C24,a.C25 as Amt,b.C02 as Emp,'F' as Type,a.C04 as 顧客編號 from TBB009R a  "
        sqlstr = sqlstr + " left join TBA007 b On a.C05=b.A01"
        sqlstr = sqlstr + " where  a.C25<>0"
        sqlstr = sqlstr + " And a.C01 between '" + cDay1 + "' and '" + cDay2 + "'"
        If TxtCardNo.Text.Trim <> "" Then
            sqlstr = sqlstr + " and a.C24='" + cCardNo + "'"
        End If
        DB.objCmd.CommandText = sqlstr
        DB.objCmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Groups the CreateTemp rows by card. Amt1 sums the amounts of zero or more, Amt2 sums the
    ''' negative ones, and Amt3 sums them all. For example, amounts +500, -200 and +100 on one card
    ''' give Amt1 600, Amt2 -200 and Amt3 400. Fday and Lday are the smallest and largest Days text.
    ''' It must run after CreateTemp.
    ''' </summary>
    Private Sub CreateTempT(ByRef DB As EZTSlogic.ClassDB)
        Dim sqlstr As String

        sqlstr = "select a.C24,min(Days) as Fday,max(Days) as Lday, " + Ft_IIF_ISnull_Sum(Ft_IIF("a.Amt >= 0", "a.Amt", "0")) + " as Amt1," + Ft_IIF_ISnull_Sum(Ft_IIF("a.Amt < 0", "a.Amt", "0")) + " as Amt2," + Ft_IIF_ISnull_Sum("a.Amt") + " AS Amt3"
        sqlstr = sqlstr + " into " + Ft_Tb("prnCardEditDiffTotal") + " from " + Ft_Tb("prnCardEditDiff") + " a group by a.C24"
        DB.objCmd.CommandText = sqlstr
        DB.objCmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Writes the per-card summary: one sheet row per card ordered by first day, followed by a
    ''' total row. Any failure, including an empty result, is shown through ShowMsg, and the work
    ''' tables are dropped in Finally.
    ''' </summary>
    Private Sub subTotal()
        Dim sqlstr As String, prnLine As String, SP As Integer, K As Integer
        Dim Adp As New DataTable()
        Dim tmp2, rtmpf As String, rAmt(6) As Double, sql As String, Rec As Long
        Dim tmp1 As String = ""

        Try
            ' The buttons are hidden while the report is built, so it cannot be started twice.
            ' Finally shows them again on every exit path.
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData()
            prnLine = fw("《 儲值紀錄 統計表 》")
            ' Both tables are dropped before CreateTemp and CreateTempT, because their SELECT INTO
            ' statements create the tables and cannot target existing ones.
            Call Exec_Sql(AdoConn1, "Drop table " + Ft_Tb("prnCardEditDiff"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " + Ft_Tb("prnCardEditDiffTotal"), 0, False, "")

            CreateTemp(AdoConn1)
            CreateTempT(AdoConn1)

            tmp2 = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            ' The card label is the trimmed card number followed by the TBB144 C01 value in
            ' parentheses. The left join keeps cards that have no TBB144 row.
            sqlstr = "select a.*,rtrim(a.C24)+' ('+b.C01+')' as CuName" +
              " from " + Ft_Tb("prnCardEditDiffTotal") + " a left join TBB144 b on a.C24=b.A01"
            sqlstr += " order by FDay"
            With AdoConn1
                .objCmd.CommandText = sqlstr
                .objAdapt.SelectCommand = .objCmd
                .objAdapt.Fill(Adp)
                If Adp.Rows.Count > 0 Then
                    ' The maximum is the row count plus one, so the one step per row never goes
                    ' past it.
                    ProgressBar1.Maximum = Adp.Rows.Count + 1
                    ProgressBar1.Value = 0

                    Try
                        PubOpenExcelApplication(X1)
                        PubOpenExcel(X1, Apppath + "\Excel\Book1.xlsx", False, "")
                        ' Columns.Delete wipes the template sheet, and the widths and formats
                        ' below are set again. Text format "@" is applied to A:Z first, and the
                        ' amount columns are then overridden with the numeric format from
                        ' FormatData.
                        ExcelCLS()
                        X1.Visible = False
                        K = 1
                        SP = 1
                        Dim nStartRow, iRow As Integer
                        nStartRow = 6
                        Dim bFile = True
                        ' Chr(64 + 6) is "F", the last column of this 6-column report. The border
                        ' range below uses it.
                        Dim cEndRow As String = Chr(64 + nStartRow)
                        X1.Columns.Delete()
                        X1.Columns("A:A").ColumnWidth = 20
                        X1.Columns("B:B").ColumnWidth = 12
                        X1.Columns("C:C").ColumnWidth = 12
                        X1.Columns("D:D").ColumnWidth = 10
                        X1.Columns("E:E").ColumnWidth = 10
                        X1.Columns("F:F").ColumnWidth = 10
                        X1.Columns("A:Z").NumberFormatLocal = "@"
                        X1.Columns("D:F").NumberFormatLocal = cPrnNum + "_ "

                        For I As Integer = 0 To Adp.Rows.Count - 1

                            ' bFile is set False at the end of this block and never reset, so the
                            ' title, print date, range line and header go out once. They fill
                            ' sheet rows 2 to 5, and data starts at row 6.
                            If bFile = True Then
                                SP += 1
                                Dsp_cell(X1, 1, SP, nStartRow, SP, prnLine, "C", 0, "", 14, False, True, 0, False, "", False, -4108)
                                SP += 1
                                tmp1 = fw("列印日期:") + Cdays()
                                Dsp_cell(X1, 1, SP, nStartRow, SP, tmp1, "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                                SP += 1
                                tmp1 = fw("日期區間:") + TxtDay1.Text + " ~ " + TxtDay2.Text
                                Dsp_cell(X1, 1, SP, nStartRow, SP, tmp1, "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                                SP += 1
                                X1.Cells(SP, 1) = fw("卡號")
                                X1.Cells(SP, 2) = fw("起始日期")
                                X1.Cells(SP, 3) = fw("結束日期")
                                X1.Cells(SP, 4) = fw("餘額增加")
                                X1.Cells(SP, 5) = fw("餘額減少")
                                X1.Cells(SP, 6) = fw("餘額小計")

                                X1.Range("A" + SP.ToString + ":Z" + SP.ToString).HorizontalAlignment = -4108
                                X1.Range("A" + SP.ToString + ":Z" + SP.ToString).Font.Size = 10
                                X1.Range("A" + SP.ToString + ":Z" + SP.ToString).Font.Bold = True
                                SP += 1
                                K += 1
                                iRow = 6
                                bFile = False
                            End If

                            X1.Cells(SP, 1) = Adp.Rows(I)("CuName") & ""
                            X1.Cells(SP, 2) = Adp.Rows(I)("FDay") & ""
                            X1.Cells(SP, 3) = Adp.Rows(I)("LDay") & ""
                            X1.Cells(SP, 4) = Adp.Rows(I)("Amt1") & ""
                            X1.Cells(SP, 5) = Adp.Rows(I)("Amt2") & ""
                            X1.Cells(SP, 6) = Adp.Rows(I)("Amt3") & ""
                            ' Only Amt1 and Amt2 are accumulated, and the grand subtotal is
                            ' derived from them. With rows (600, -200) and (50, 0), the total row
                            ' shows 650, -200 and 450.
                            rAmt(4) += Adp.Rows(I)("Amt1")
                            rAmt(5) += Adp.Rows(I)("Amt2")
                            X1.Range("A" + SP.ToString + ":Z" + SP.ToString).HorizontalAlignment = -4108
                            X1.Range("A" + SP.ToString + ":Z" + SP.ToString).Font.Size = 10

                            iRow += 1
                            SP += 1
                            ProgressBar1.Value += 1
                        Next
                        ' SP now points at the row after the last card, and that row becomes the
                        ' bold total row.
                        X1.Range("A" + SP.ToString + ":Z" + SP.ToString).HorizontalAlignment = -4108
                        X1.Range("A" + SP.ToString + ":Z" + SP.ToString).Font.Size = 10
                        X1.Range("A" + SP.ToString + ":Z" + SP.ToString).Font.Bold = True
                        X1.Cells(SP, 1) = fw("合計")
                        X1.Cells(SP, 4) = rAmt(4)
                        X1.Cells(SP, 5) = rAmt(5)
                        X1.Cells(SP, 6) = rAmt(4) + rAmt(5)
                        SP += 1
                        Try
                            ' Borders cover A5, the header, through column F of the total row.
                            ' With 3 cards the data fills rows 6 to 8, the total is row 9 and the
                            ' range is A5:F9. Indexes 7 to 12 are the left, top, bottom, right,
                            ' inside vertical and inside horizontal edges, with a thin continuous
                            ' line. A failure here is ignored so the rest of the sheet still
                            ' finishes.
                            X1.Range("A" + 5.ToString + ":" + cEndRow + (SP - 1).ToString).Select()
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

                        ' Freezing at row 6 keeps the title and header rows 1 to 5 on screen while
                        ' scrolling.
                        X1.Rows("6:6").Select()
                        X1.ActiveWindow.FreezePanes = True
                    Catch ex As Exception
                        ' Any Excel error is raised again as error 1 with its description, so the
                        ' outer Catch reports it.
                        Err.Description = Err.Description
                        Err.Raise(1)
                    Finally
                        ' Excel is made visible and the COM reference is released even when
                        ' building the sheet failed.
                        X1.Visible = True
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                    End Try
                Else
                    ' An empty result is turned into an error so it reaches ShowMsg with the
                    ' no-data message.
                    Err.Description = "無符合資料 !!"
                    Err.Raise(1)
                End If
            End With
            ' Exit Sub leaves on success without entering Catch. Finally still runs and drops the
            ' tables.
            Exit Sub
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' These drops name the tables through Ft_TableTemp, while the drops before CreateTemp
            ' use Ft_Tb.
            Call Exec_Sql(AdoConn1, "Drop table " + Ft_TableTemp("prnCardEditDiff"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " + Ft_TableTemp("prnCardEditDiffTotal"), 0, False, "")

            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            Adp.Dispose()
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Writes one sheet row per movement with its date, increase or decrease, type label, staff and
    ''' document number, followed by a total row. It uses the same layout, error and cleanup flow as
    ''' subTotal, but with 7 columns and only the CreateTemp table.
    ''' </summary>
    Private Sub subDetail()
        Dim sqlstr As String, prnLine As String, SP As Integer, K As Integer
        Dim Adp As New DataTable()
        Dim tmp2, rtmpf As String, rAmt(6) As Double, sql As String, Rec As Long
        Dim tmp1 As String = ""

        Try
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData()
            prnLine = fw("《  儲值紀錄 明細表  》")
            Call Exec_Sql(AdoConn1, "Drop table " + Ft_Tb("prnCardEditDiff"), 0, False, "")

            CreateTemp(AdoConn1)

            tmp2 = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
            ' Rows with a customer number take their name from TBA037 C02. Rows without one, such
            ' as every type C row, take it from TBB144 C01 by card. ORDER BY 2,6 sorts by Days,
            ' then by Type.
            sqlstr = " select a.A01,a.Days,a.C24,a.Amt,a.Emp,a.Type"
            sqlstr += ",rtrim(a.C24)+' ('+b.C02+')' as CuName"
            sqlstr += " from " + Ft_Tb("prnCardEditDiff") + " a "
            sqlstr += " left join TBA037 b on a.顧客編號=b.A01"
            sqlstr += " where a.顧客編號<>''"
            sqlstr += " union all"
            sqlstr += " select a.A01,a.Days,a.C24,a.Amt,a.Emp,a.Type"
            sqlstr += ",rtrim(a.C24)+' ('+b.C01+')' as CuName"
            sqlstr += " from " + Ft_Tb("prnCardEditDiff") + " a "
            sqlstr += " left join TBB144 b on a.C24=b.A01"
            sqlstr += " where a.顧客編號=''"
            sqlstr += " order by 2,6"

            With AdoConn1
                .objCmd.CommandText = sqlstr
                .objAdapt.SelectCommand = .objCmd
                .objAdapt.Fill(Adp)
                If Adp.Rows.Count > 0 Then
                    ProgressBar1.Maximum = Adp.Rows.Count + 1
                    ProgressBar1.Value = 0

                    Try
                        PubOpenExcelApplication(X1)
                        PubOpenExcel(X1, Apppath + "\Excel\Book1.xlsx", False, "")
                        ExcelCLS()
                        X1.Visible = False
                        K = 1
                        SP = 1
                        Dim nStartRow, iRow As Integer
                        nStartRow = 7
                        Dim bFile = True
                        ' Chr(64 + 7) is "G", the last of the 7 report columns.
                        Dim cEndRow As String = Chr(64 + nStartRow)
                        X1.Columns.Delete()
                        X1.Columns("A:A").ColumnWidth = 20
                        X1.Columns("B:B").ColumnWidth = 11
                        X1.Columns("C:C").ColumnWidth = 10
                        X1.Columns("D:D").ColumnWidth = 10
                        X1.Columns("E:E").ColumnWidth = 10
                        X1.Columns("F:F").ColumnWidth = 10
                        X1.Columns("G:G").ColumnWidth = 10
                        X1.Columns("A:Z").NumberFormatLocal = "@"
                        X1.Columns("C:D").NumberFormatLocal = cPrnNum + "_ "

                        For I As Integer = 0 To Adp.Rows.Count - 1

                            If bFile = True Then
                                SP += 1
                                Dsp_cell(X1, 1, SP, nStartRow, SP, prnLine, "C", 0, "", 14, False, True, 0, False, "", False, -4108)
                                SP += 1
                                tmp1 = fw("列印日期:") + Cdays()
                                Dsp_cell(X1, 1, SP, nStartRow, SP, tmp1, "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                                SP += 1
                                tmp1 = fw("日期區間:") + TxtDay1.Text + " ~ " + TxtDay2.Text
                                Dsp_cell(X1, 1, SP, nStartRow, SP, tmp1, "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                                SP += 1
                                X1.Cells(SP, 1) = fw("卡號")
                                X1.Cells(SP, 2) = fw("日期")
                                X1.Cells(SP, 3) = fw("餘額增加")
                                X1.Cells(SP, 4) = fw("餘額減少")
                                X1.Cells(SP, 5) = fw("類別")
                                X1.Cells(SP, 6) = fw("修改人")
                                X1.Cells(SP, 7) = fw("銷售單號")
                                X1.Range("A" + SP.ToString + ":Z" + SP.ToString).HorizontalAlignment = -4108
                                X1.Range("A" + SP.ToString + ":Z" + SP.ToString).Font.Size = 10
                                X1.Range("A" + SP.ToString + ":Z" + SP.ToString).Font.Bold = True
                                SP += 1
                                K += 1
                                iRow = 6
                                bFile = False
                            End If

                            X1.Cells(SP, 1) = Adp.Rows(I)("CuName") & ""
                            X1.Cells(SP, 2) = Adp.Rows(I)("Days") & ""
                            ' Positive amounts go to the increase column. Zero and negative
                            ' amounts go to the decrease column, so a zero amount counts toward
                            ' rAmt(4).
                            If CDbl(Adp.Rows(I)("Amt")) > 0 Then
                                X1.Cells(SP, 3) = Adp.Rows(I)("Amt") & ""
                                X1.Cells(SP, 4) = ""
                                rAmt(3) += Adp.Rows(I)("Amt")
                            Else
                                X1.Cells(SP, 3) = ""
                                X1.Cells(SP, 4) = Adp.Rows(I)("Amt") & ""
                                rAmt(4) += Adp.Rows(I)("Amt")
                            End If
                            ' Each type code set in CreateTemp maps to its label: A deposit, B
                            ' deduction, C manual change, D top-up reward, E spending reward, F
                            ' sales refund. Every type except C also writes its A01 value as the
                            ' document number in column 7.
                            Select Case Trim(Adp.Rows(I)("Type"))
                                Case "A"
                                    X1.Cells(SP, 5) = fw("儲值存入")
                                    X1.Cells(SP, 7) = Adp.Rows(I)("A01").ToString.Trim
                                Case "B"
                                    X1.Cells(SP, 5) = fw("儲值抵扣")
                                    X1.Cells(SP, 7) = Adp.Rows(I)("A01").ToString.Trim
                                Case "C"
                                    X1.Cells(SP, 5) = fw("手動變更")
                                Case "D"
                                    X1.Cells(SP, 5) = fw("儲值回饋")
                                    X1.Cells(SP, 7) = Adp.Rows(I)("A01").ToString.Trim
                                Case "E"
                                    X1.Cells(SP, 5) = fw("消費回饋")
                                    X1.Cells(SP, 7) = Adp.Rows(I)("A01").ToString.Trim
                                Case "F"
                                    X1.Cells(SP, 5) = fw("銷售退款")
                                    X1.Cells(SP, 7) = Adp.Rows(I)("A01").ToString.Trim
                            End Select
                            X1.Cells(SP, 6) = Adp.Rows(I)("Emp") & ""
                            X1.Range("A" + SP.ToString + ":Z" + SP.ToString).HorizontalAlignment = -4108
                            X1.Range("A" + SP.ToString + ":Z" + SP.ToString).Font.Size = 10

                            iRow += 1
                            SP += 1
                            ProgressBar1.Value += 1
                        Next
                        X1.Range("A" + SP.ToString + ":Z" + SP.ToString).HorizontalAlignment = -4108
                        X1.Range("A" + SP.ToString + ":Z" + SP.ToString).Font.Size = 10
                        X1.Range("A" + SP.ToString + ":Z" + SP.ToString).Font.Bold = True
                        X1.Cells(SP, 1) = fw("合計")
                        X1.Cells(SP, 3) = rAmt(3)
                        X1.Cells(SP, 4) = rAmt(4)
                        ' The net of increases and decreases goes into column 5, under the type
                        ' header. For example, +500 and -200 give 300.
                        X1.Cells(SP, 5) = rAmt(3) + rAmt(4)
                        SP += 1
                        Try
                            X1.Range("A" + 5.ToString + ":" + cEndRow + (SP - 1).ToString).Select()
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
                        X1.Visible = True
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                    End Try
                Else
                    Err.Description = "無符合資料 !!"
                    Err.Raise(1)
                End If
            End With
            Exit Sub
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            Call Exec_Sql(AdoConn1, "Drop table " + Ft_Tb("prnCardEditDiff"), 0, False, "")
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            Adp.Dispose()
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' The detail option picks the per-movement report. Any other choice builds the per-card
    ''' summary.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If RbtnD.Checked Then
            subDetail()
        Else
            subTotal()
        End If
    End Sub

    Private Sub TxtCardNo_DoubleClick(sender As Object, e As EventArgs) Handles TxtCardNo.DoubleClick
        Dim bData As Boolean, cA3() As String, nAmt() As Double, cA03() As String, cA20() As String, Adp As New DataTable()
        Dim cKey As String = "", cText As String = ""

        ' cusqryhead fills cA03 with the selected customer's values. Element 5 is used as the card
        ' number and element 2 as the name shown in TL.
        Call cusqryhead(cA3, nAmt, cA03, cA20, bData, cKey, cText, Nothing, Nothing, Nothing, "", False, False, "")
        If bData = True Then
            ' A customer whose card entry is empty gets a message, and both boxes are cleared, so
            ' no earlier card remains as the filter.
            If Trim(cA03(5) & "") = "" Then
                MsgBox_fw(fw("此顧客無「") + Pub_ValueCard_name + "」!!" + vbCrLf + vbCrLf + fw("可供查詢修改紀錄。"), MsgBoxStyle.OkOnly, "")
                TxtCardNo.Text = ""
                TL.Text = ""
            Else
                TxtCardNo.Text = cA03(5)
                TL.Text = cA03(2)
            End If
        End If
        Adp.Dispose()
    End Sub

    Private Sub TxtCardNo_TextChanged(sender As Object, e As EventArgs) Handles TxtCardNo.TextChanged
        ' Emptying the card box also clears the name, so TL never names a card that is no longer
        ' entered.
        If TxtCardNo.Text.Trim = "" Then
            TL.Text = ""
        End If
    End Sub

    Private Sub LinkC01L_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkC01L.LinkClicked
        ' A frmCardAdd instance is created only to run g_Help for the entered card number, and it
        ' is closed once g_Help returns.
        Dim frmCardAddA As New frmCardAdd

        frmCardAddA.g_Help(TxtCardNo.Text.Trim)
        frmCardAddA.Close()
    End Sub
End Class
