' Provides a dialog that reports ticket quantity movements for customers as an Excel sheet, in
' either a per-transaction detail layout or a per-customer, per-ticket summary layout. A caller
' opens it through gHelp, which stores the customer, name, ticket code and optional date range in
' fields that the Load handler then copies into the controls. Pressing Button1 runs subDetail or
' subTotal. Each of these rebuilds the temporary table prnCardhankEditDiff through CreateTemp,
' from three sources: purchases, deductions and edits. subTotal also aggregates that table into
' prnCardhankEditDiffTotal through CreateTempT. Each report then fills a workbook opened from
' Book1.xlsx and drops its temporary tables when it finishes.
Imports System.Drawing
Imports System.Data
Imports EZTSlogic
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Public Class prnCardhankEditDiff
    Private cPrnNum As String
    Const nMaxLine = 48
    Private myTxtCardNo As String = ""
    Private myTL As String = ""
    Private myLabCode As String = ""
    Private myfrmName As String = ""
    ''' <summary>
    ''' Optional start and end dates from the caller; Load uses them only when both are non-blank,
    ''' otherwise it computes a default range.
    ''' </summary>
    Private myday1 As String = ""
    Private myday2 As String = ""

    Private Sub prnCardhankEditDiff_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Fields must be assigned before ShowDialog because the Load handler raised by ShowDialog
    ''' reads them. Returns True once the modal dialog closes and False only if an exception escapes
    ''' while showing it.
    ''' </summary>
    Public Function gHelp(ByVal strfrmName As String, ByVal strTxtCardNo As String, ByVal strTL As String, ByVal strLabCode As String, Optional op_s日期起 As String = "", Optional op_s日期訖 As String = "") As Boolean
        Try
            myfrmName = strfrmName
            myTxtCardNo = strTxtCardNo
            myTL = strTL
            myLabCode = strLabCode
            myday1 = op_s日期起
            myday2 = op_s日期訖
            Me.ShowDialog()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub prnCardhankEditDiff_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim dt As New DataTable

        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Fun_frmAuto.fw("回數券異動紀錄")

        Fun_frmAuto.SetFontSize(Me)
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtCardNo", ImeMode.Disable)
        ' Fills the store combo from TBA004, with A01 as the value and A01 joined to C01 as the
        ' text, and then preselects the entry whose value is "A".
        Fun_Days.ComboLists(ComboStore, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboStore.SelectedValue = "A"
        ' The caller's range is used only if both dates are filled in. If either is blank, the
        ' range runs from six months before today minus one more day up to today; for example, a
        ' today on the 15th gives a start on the 14th six months earlier, in yyyy/MM/dd format.
        If Trim(myday1) <> "" And Trim(myday2) <> "" Then
            TxtDay1.Text = myday1
            TxtDay2.Text = myday2
        Else
            TxtDay1.Text = FormatDay(DateAdd("d", -1, DateAdd("m", -6, CDate(Cdays()))), "yyyy/MM/dd")
            TxtDay2.Text = FormatDay(CDate(Cdays()), "yyyy/MM/dd")
        End If
        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor
        TxtCardNo.BackColor = SelectColor
        TxtCode.BackColor = SelectColor

        ' Both sides are lower-cased, so caller names match regardless of case. Only the three
        ' listed callers get their customer, name and ticket code prefilled, along with the code's
        ' description looked up from TBA015.C03. Any other caller starts with these fields blank.
        Select Case myfrmName.Trim.ToLower
            Case "frmCusomer".ToLower(), "frmItemWHALL".ToLower(), "frmPosHelp".ToLower()
                Me.TxtCardNo.Text = myTxtCardNo
                Me.TL.Text = myTL
                Me.TxtCode.Text = myLabCode
                Me.LabCode.Text = Fun_GetData(AdoConn1, String.Format("select C03 from TBA015 where A01={0}", Fun_Days.SqlInsert(Me.TxtCode.Text, False)), False)
            Case Else
                Me.TxtCardNo.Text = ""
                Me.TL.Text = ""
                Me.LabCode.Text = ""
        End Select

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Builds the detail temp table in three passes that must run in this order. The first SELECT
    ''' ... INTO creates the table and fixes its column layout (A01, Days, C04, SCode, Qty, Type,
    ''' Emp, 類別), so the table must not already exist. The two INSERTs that follow rely on that same
    ''' column order.
    ''' </summary>
    Private Sub CreateTemp(ByRef DB As ClassDB)
        Dim sql As String

        '回數券總數量 購買
        sql = " Select a.A01,d.C01+' '+d.C02 as Days,"
        ' Purchase quantity is the product of c.C02 and a.C02; for example, 5 times 2 records 10.
        ' These rows are tagged Type 'A' and get a blank 類別.
        sql &= " d.C04,c.A02 as SCode,(c.C02*a.C02) as Qty,'A' as Type,e.C02 as Emp,' ' as 類別"
        sql &= " into " & Ft_TableTemp("prnCardhankEditDiff") & " from ((((TBB011 a "
        sql &= " inner join TBA151 b on a.C10=b.A01)"
        sql &= " inner join TBA153 c on b.A01=c.A01)"
        sql &= " inner join TBB009 d on a.A01=d.A01 and a.A02=d.A02)"
        sql &= " left join TBA007 e on d.C05=e.A01)"
        sql &= " where 1=1"
        ' Dates are compared as text. This gives the right order only while both boxes and the
        ' stored C01 values use the same zero-padded yyyy/MM/dd form. Embedded quotes are doubled
        ' so the literal stays intact.
        sql &= " and d.C01 between '" & TxtDay1.Text.Replace("'", "''") & "' and '" & TxtDay2.Text.Replace("'", "''") & "'"
        If TxtCardNo.Text.Trim <> "" Then
            ' The customer filter is built by Ft_Like, while the ticket code filter that follows
            ' is an exact match.
            sql &= Ft_Like("and", "d.C04", TxtCardNo.Text)
        End If
        If Trim(TxtCode.Text) <> "" Then
            sql &= " and c.A02='" & TxtCode.Text.Replace("'", "''") & "'"
        End If
        DB.objCmd.CommandText = sql
        DB.objCmd.ExecuteNonQuery()

        '回數券總數量 抵扣
        sql = " insert into " & Ft_TableTemp("prnCardhankEditDiff")
        sql &= " select a.A01,b.C01+' '+b.C02  as Days,"
        ' Deductions enter the table as negative quantities (the negated C22) tagged Type 'B'.
        ' Only rows whose C15 is not empty are taken.
        sql &= " b.C04,a.C17 as SCode,-a.C22 as Qty,'B' as Type,c.C02 as Emp,' ' as 類別 from ((TBB010 a "
        sql &= " inner join TBB009 b on a.A01=b.A01 and a.A02=b.A02)"
        sql &= " left join TBA007 c on b.C05=c.A01)"
        sql &= " where a.C15<>''"
        sql &= " and b.C01 between '" & TxtDay1.Text.Replace("'", "''") & "' and '" & TxtDay2.Text.Replace("'", "''") & "'"
        If TxtCardNo.Text.Trim <> "" Then
            sql &= Ft_Like("and", "b.C04", TxtCardNo.Text)
        End If
        If Trim(TxtCode.Text) <> "" Then
            sql &= " and a.C17='" & TxtCode.Text.Replace("'", "''") & "'"
        End If
        DB.objCmd.CommandText = sql
        DB.objCmd.ExecuteNonQuery()

        '回數券總數量 異動
        sql = " insert into " & Ft_TableTemp("prnCardhankEditDiff")
        sql &= " Select a.A01,a.C01+' '+a.C02  as Days,"
        ' Edits record the change from C08 to C09, tagged Type 'C', and carry their own 類別 value.
        ' For example, C08 = 10 and C09 = 7 gives Qty -3. Rows where the two values are equal are
        ' skipped, so no zero-quantity edit rows are added.
        sql &= " a.C03 as C04,a.C05 as SCode,(a.C09-a.C08) as Qty,'C' as Type,a.C10 as Emp,a.C11 as 類別"
        sql &= " from TBB148 a "
        sql &= " where a.C08<>a.C09"
        sql &= " and a.C01 between '" & TxtDay1.Text.Replace("'", "''") & "' and '" & TxtDay2.Text.Replace("'", "''") & "'"
        If TxtCardNo.Text.Trim <> "" Then
            sql &= Ft_Like("and", "a.C03", TxtCardNo.Text)
        End If
        If Trim(TxtCode.Text) <> "" Then
            sql &= " and a.C05='" & TxtCode.Text.Replace("'", "''") & "'"
        End If
        DB.objCmd.CommandText = sql
        DB.objCmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Requires prnCardhankEditDiff to exist, so it runs only after CreateTemp. Produces one row
    ''' per customer (C04) and ticket code (SCode). Fday and Lday are the earliest and latest Days
    ''' strings. Qty1 sums the non-negative quantities, Qty2 sums the negative ones, and Qty3 is the
    ''' net. For example, rows of +10, -3 and -2 give Qty1 = 10, Qty2 = -5 and Qty3 = 5.
    ''' </summary>
    Private Sub CreateTempT(ByRef DB As ClassDB)
        Dim sql As String

        sql = "select max(a.C04) as C04,max(a.SCode) as SCode,min(Days) as Fday,max(Days) as Lday, " & _
              Ft_IIF_ISnull_Sum(Ft_IIF("a.Qty >= 0", "a.Qty", "0")) & " as Qty1," & _
              Ft_IIF_ISnull_Sum(Ft_IIF("a.Qty < 0", "a.Qty", "0")) & " as Qty2," & _
              Ft_IIF_ISnull_Sum("a.Qty") & " AS Qty3" & _
              " into " & Ft_TableTemp("prnCardhankEditDiffTotal") & _
              " from " & Ft_TableTemp("prnCardhankEditDiff") & " a group by C04,SCode"
        DB.objCmd.CommandText = sql
        DB.objCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Summary report. It hides the buttons while it runs, rebuilds both temporary tables, writes
    ''' one sheet row per customer and ticket pair ordered by first date, and appends a totals row.
    ''' The Finally block drops the tables and restores the buttons whether or not it succeeds.
    ''' </summary>
    Private Sub subTotal()
        Dim xx1 As Integer
        Dim dt As New DataTable
        Dim sql, tTitle, cDay, tmpstr1, cnumName As String
        Dim i As Integer
        Dim cSum(7) As Double

        Try
            ' Overwrites the start date with 2000/01/01 before building the tables. The summary
            ' therefore covers everything up to TxtDay2, and the sheet's date-range line shows
            ' this start date.
            TxtDay1.Text = "2000/01/01"
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData() '產生時間
            tTitle = Fun_frmAuto.fw("《 回數券 統計表 》")
            ' Both tables are dropped first because SELECT ... INTO in CreateTemp and CreateTempT
            ' fails if the target table already exists.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCardhankEditDiff"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCardhankEditDiffTotal"), 0, False, "")
            CreateTemp(AdoConn1)
            CreateTempT(AdoConn1)
            cnumName = IIf(PuStoreName.Trim = "", Fun_frmAuto.fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            sql = " select a.*,"
            ' CuN shows the TBA037.C02 name with the customer key in parentheses. Left joins keep
            ' rows that have no customer or code match.
            sql &= " rtrim(b.C02)+'('+rtrim(a.C04)+')' as CuN,"
            sql &= " c.C03 as CodeName"
            sql &= " from ((" & Ft_TableTemp("prnCardhankEditDiffTotal") & " a "
            sql &= " left join TBA037 b on a.C04=b.A01)"
            sql &= " left join TBA015 c on a.SCode=c.A01)"
            sql &= " order by a.Fday"
            AdoConn1.objCmd.CommandText = sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)
            If dt.Rows.Count > 0 Then
                ' The maximum is one above the row count, so the one-per-row increments stay
                ' within range.
                ProgressBar1.Maximum = dt.Rows.Count + 1
                ProgressBar1.Value = 0
                Try
                    PubOpenExcelApplication(X1)
                    ' The sheet comes from the Book1.xlsx template and stays hidden while it is
                    ' filled, then is shown in the Finally block.
                    PubOpenExcel(X1, Apppath & "\Excel\Book1.xlsx", False, "")
                    ExcelCLS() '把原本印表機的設定存檔下來以便之後再用
                    X1.Visible = False

                    Dim xmaxcol As Integer = 7
                    Dim xx3 As Integer = 1
                    Dim xline As Integer = 1
                    Dim xcolEnd As Integer = xmaxcol
                    Dim xEndCell As String = ""
                    Dim xMyPrint As Boolean = True
                    ' Column letter from its number: 64 + 7 = 71 gives "G", the last column that
                    ' gets borders.
                    xEndCell = Chr(64 + xcolEnd) ' 尾端位置
                    X1.Columns.Delete()
                    X1.Columns("A:A").ColumnWidth = 12
                    X1.Columns("B:B").ColumnWidth = 24
                    X1.Columns("C:C").ColumnWidth = 12
                    X1.Columns("D:D").ColumnWidth = 12
                    X1.Columns("E:E").ColumnWidth = 8.5
                    X1.Columns("F:F").ColumnWidth = 8.5
                    X1.Columns("G:G").ColumnWidth = 8.5
                    ' Text format is applied to all columns first, then the three quantity columns
                    ' are switched to a numeric format.
                    X1.Columns("A:Z").NumberFormatLocal = "@"
                    X1.Columns("E:G").NumberFormatLocal = "##,##0.0_ "

                    cSum(5) = 0
                    cSum(6) = 0
                    cSum(7) = 0
                    For i = 0 To dt.Rows.Count - 1
                        ' xMyPrint is true only on the first pass, so the page header is written
                        ' once. It takes rows 1 to 4 (company name, title, print date, date range)
                        ' merged across A to G, plus column captions on row 5. Data starts on row
                        ' 6.
                        If xMyPrint Then
                            Dsp_cell(X1, 1, xline, xcolEnd, xline, cnumName, "C", 0, "", 14, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            xline += 1
                            Dsp_cell(X1, 1, xline, xcolEnd, xline, tTitle, "C", 0, "", 14, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            xline += 1
                            cDay = Fun_frmAuto.fw("列印日期:") & Cdays()
                            Dsp_cell(X1, 1, xline, xcolEnd, xline, cDay, "L", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            xline += 1
                            cDay = Fun_frmAuto.fw("日期區間:") & TxtDay1.Text & " ~ " & TxtDay2.Text
                            Dsp_cell(X1, 1, xline, xcolEnd, xline, cDay, "L", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            xline += 1
                            X1.Cells(xline, 1) = Fun_frmAuto.fw("顧客")
                            X1.Cells(xline, 2) = Fun_frmAuto.fw("回數券")
                            X1.Cells(xline, 3) = Fun_frmAuto.fw("起始日期")
                            X1.Cells(xline, 4) = Fun_frmAuto.fw("結束日期")
                            X1.Cells(xline, 5) = Fun_frmAuto.fw("購買(增加)")
                            X1.Cells(xline, 6) = Fun_frmAuto.fw("抵扣(減少)")
                            X1.Cells(xline, 7) = Fun_frmAuto.fw("剩餘次數")

                            X1.Range("A" & xline & ":" & "Z" & xline).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                            X1.Range("A" & xline & ":" & "Z" & xline).Font.Size = 10
                            X1.Range("A" & xline & ":" & "Z" & xline).Font.Bold = True
                            xline = xline + 1 '到下一個印列
                            xx3 += 1 '是第2頁以後一定有表頭欄位
                            xx1 = 6
                            xMyPrint = False
                        End If

                        X1.Cells(xline, 1) = dt.Rows(i)("CuN") & ""

                        tmpstr1 = dt.Rows(i)("CodeName") & ""
                        ' Removes the pub_抵扣 and pub_抵扣def substrings from the ticket name before
                        ' showing it.
                        tmpstr1 = tmpstr1.Replace(pub_抵扣, "")
                        tmpstr1 = tmpstr1.Replace(pub_抵扣def, "")
                        X1.Cells(xline, 2) = tmpstr1
                        X1.Cells(xline, 3) = dt.Rows(i)("Fday")
                        X1.Cells(xline, 4) = dt.Rows(i)("Lday")
                        X1.Cells(xline, 5) = dt.Rows(i)("Qty1")
                        X1.Cells(xline, 6) = dt.Rows(i)("Qty2")
                        X1.Cells(xline, 7) = dt.Rows(i)("Qty3")
                        ' Running totals for the purchase and deduction columns; the totals row
                        ' takes its net from their sum.
                        cSum(5) += dt.Rows(i)("Qty1")
                        cSum(6) += dt.Rows(i)("Qty2")
                        X1.Range("A" & xline & ":" & "Z" & xline).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                        X1.Range("C" & xline & ":" & "G" & xline).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

                        X1.Range("A" & xline & ":" & "Z" & xline).Font.Size = 10
                        xx1 += 1
                        xline += 1
                        ProgressBar1.Value = ProgressBar1.Value + 1
                    Next

                    X1.Range("A" & xline & ":" & "Z" & xline).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    X1.Range("A" & xline & ":" & "Z" & xline).Font.Size = 10
                    X1.Range("A" & xline & ":" & "Z" & xline).Font.Bold = True
                    X1.Cells(xline, 1) = Fun_frmAuto.fw("合計")
                    X1.Cells(xline, 5) = cSum(5)
                    X1.Cells(xline, 6) = cSum(6)
                    ' The net is purchases plus deductions; deductions are already negative.
                    X1.Cells(xline, 7) = cSum(5) + cSum(6)
                    xline += 1

                    Try
                        ' Borders cover the caption row (5) down to the totals row. Any failure
                        ' while drawing borders is ignored so the sheet still gets shown.
                        X1.Range("A" & "5" & ":" & xEndCell & xline - 1).Select() '設定選取範圍
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = 1 '左邊
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).Weight = 2
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1 '上邊
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = 2
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1 '下邊
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = 2
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = 1 '右邊
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeRight).Weight = 2
                        X1.Selection.Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = 1 '中間線直的
                        X1.Selection.Borders(Excel.XlBordersIndex.xlInsideVertical).Weight = 2
                        X1.Selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = 1 '中間線橫的
                        X1.Selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).Weight = 2
                    Catch ex As Exception

                    End Try

                    ' Selecting row 6 before freezing keeps the title and caption rows in view
                    ' while scrolling.
                    X1.Rows("6:6").Select()
                    X1.ActiveWindow.FreezePanes = True
                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    X1.Visible = True
                    Marshal.ReleaseComObject(X1)
                End Try

            Else
                ' With no rows, no workbook is opened; the raised error goes straight to the outer
                ' handler, which shows the no-data message.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCardhankEditDiff"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCardhankEditDiffTotal"), 0, False, "")
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            dt.Dispose()
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Detail report. It rebuilds only prnCardhankEditDiff and writes one sheet row per purchase,
    ''' deduction or edit, ordered by date and time text. Apart from the columns used, its flow
    ''' matches subTotal: drop, build, fill, format, then drop again in Finally.
    ''' </summary>
    Private Sub subDetail()
        Dim xx1 As Integer
        Dim dt As New DataTable
        Dim sql, tTitle, cDay, tmpstr1, tkind, cnumName As String
        Dim i As Integer
        Dim cSum(5) As Double

        Try
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData() '產生時間
            tTitle = Fun_frmAuto.fw("《 回數券 明細表 》")
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCardhankEditDiff"), 0, False, "")
            CreateTemp(AdoConn1)
            cnumName = IIf(PuStoreName.Trim = "", Fun_frmAuto.fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            sql = " select a.*,"
            sql &= " rtrim(b.C02)+'('+rtrim(a.C04)+')' as CuN,"
            sql &= " c.C03 as CodeName"
            sql &= " from ((" & Ft_TableTemp("prnCardhankEditDiff") & " a "
            sql &= " left join TBA037 b on a.C04=b.A01)"
            sql &= " left join TBA015 c on a.SCode=c.A01)"
            sql &= " order by a.Days"
            AdoConn1.objCmd.CommandText = sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)
            If dt.Rows.Count > 0 Then
                ProgressBar1.Maximum = dt.Rows.Count + 1
                ProgressBar1.Value = 0
                Try
                    PubOpenExcelApplication(X1)
                    PubOpenExcel(X1, Apppath & "\Excel\Book1.xlsx", False, "")
                    ExcelCLS() '把原本印表機的設定存檔下來以便之後再用
                    X1.Visible = False

                    Dim xmaxcol As Integer = 8
                    Dim xx3 As Integer = 1
                    Dim xline As Integer = 1
                    Dim xcolEnd As Integer = xmaxcol
                    Dim xEndCell As String = ""
                    Dim xMyPrint As Boolean = True
                    ' 64 + 8 = 72 gives "H", because this layout has eight columns.
                    xEndCell = Chr(64 + xcolEnd) ' 尾端位置
                    X1.Columns.Delete()
                    X1.Columns("A:A").ColumnWidth = 12
                    X1.Columns("B:B").ColumnWidth = 24
                    X1.Columns("C:C").ColumnWidth = 12
                    X1.Columns("D:D").ColumnWidth = 8.5
                    X1.Columns("E:E").ColumnWidth = 8.5
                    X1.Columns("F:F").ColumnWidth = 4
                    X1.Columns("G:G").ColumnWidth = 8
                    X1.Columns("H:H").ColumnWidth = 10
                    X1.Columns("A:Z").NumberFormatLocal = "@"
                    X1.Columns("D:E").NumberFormatLocal = "##,##0.0_ "

                    cSum(4) = 0
                    cSum(5) = 0
                    For i = 0 To dt.Rows.Count - 1
                        If xMyPrint Then
                            Dsp_cell(X1, 1, xline, xcolEnd, xline, cnumName, "C", 0, "", 14, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            xline += 1
                            Dsp_cell(X1, 1, xline, xcolEnd, xline, tTitle, "C", 0, "", 14, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            xline += 1
                            cDay = Fun_frmAuto.fw("列印日期:") & Cdays()
                            Dsp_cell(X1, 1, xline, xcolEnd, xline, cDay, "L", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            xline += 1
                            cDay = Fun_frmAuto.fw("日期區間:") & TxtDay1.Text & " ~ " & TxtDay2.Text
                            Dsp_cell(X1, 1, xline, xcolEnd, xline, cDay, "L", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            xline += 1
                            X1.Cells(xline, 1) = Fun_frmAuto.fw("顧客")
                            X1.Cells(xline, 2) = Fun_frmAuto.fw("回數券")
                            X1.Cells(xline, 3) = Fun_frmAuto.fw("日期")
                            X1.Cells(xline, 4) = Fun_frmAuto.fw("購買(增加)")
                            X1.Cells(xline, 5) = Fun_frmAuto.fw("抵扣(減少)")
                            X1.Cells(xline, 6) = Fun_frmAuto.fw("類別")
                            X1.Cells(xline, 7) = Fun_frmAuto.fw("修改人")
                            X1.Cells(xline, 8) = Fun_frmAuto.fw("銷售單號")

                            X1.Range("A" & xline & ":" & "Z" & xline).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                            X1.Range("A" & xline & ":" & "Z" & xline).Font.Size = 10
                            X1.Range("A" & xline & ":" & "Z" & xline).Font.Bold = True
                            xline = xline + 1 '到下一個印列
                            xx3 += 1 '是第2頁以後一定有表頭欄位
                            xx1 = 6
                            xMyPrint = False
                        End If

                        X1.Cells(xline, 1) = dt.Rows(i)("CuN") & ""

                        tmpstr1 = dt.Rows(i)("CodeName") & ""
                        tmpstr1 = tmpstr1.Replace(pub_抵扣, "")
                        tmpstr1 = tmpstr1.Replace(pub_抵扣def, "")
                        X1.Cells(xline, 2) = tmpstr1
                        X1.Cells(xline, 3) = dt.Rows(i)("Days")
                        ' Only positive quantities go into the purchase column. Zero and negative
                        ' quantities go into the deduction column and are added to cSum(5); for
                        ' example, an edit of -3 shows in column E.
                        If CDbl(dt.Rows(i)("Qty")) > 0 Then
                            X1.Cells(xline, 4) = dt.Rows(i)("Qty") & ""
                            X1.Cells(xline, 5) = ""
                            cSum(4) += dt.Rows(i)("Qty")
                        Else
                            X1.Cells(xline, 4) = ""
                            X1.Cells(xline, 5) = dt.Rows(i)("Qty") & ""
                            cSum(5) += dt.Rows(i)("Qty")
                        End If
                        ' Purchases and deductions show their source document key A01 in column H.
                        ' Edits leave column H empty and are labelled 到期 when 類別 is "S", otherwise
                        ' 修改.
                        tkind = Trim(dt.Rows(i)("Type"))
                        Select Case tkind
                            Case "A"
                                X1.Cells(xline, 6) = Fun_frmAuto.fw("購買")
                                X1.Cells(xline, 8) = dt.Rows(i)("A01") & ""
                            Case "B"
                                X1.Cells(xline, 6) = Fun_frmAuto.fw("抵扣")
                                X1.Cells(xline, 8) = dt.Rows(i)("A01") & ""
                            Case "C"
                                If Trim(dt.Rows(i)("類別") & "") = "S" Then
                                    X1.Cells(xline, 6) = Fun_frmAuto.fw("到期")
                                Else
                                    X1.Cells(xline, 6) = Fun_frmAuto.fw("修改")
                                End If

                        End Select
                        X1.Cells(xline, 7) = dt.Rows(i)("EMP") & ""

                        X1.Range("A" & xline & ":" & "Z" & xline).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                        X1.Range("C" & xline & ":" & "F" & xline).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

                        X1.Range("A" & xline & ":" & "Z" & xline).Font.Size = 10
                        xx1 += 1
                        xline += 1
                        ProgressBar1.Value = ProgressBar1.Value + 1
                    Next

                    X1.Range("A" & xline & ":" & "Z" & xline).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    X1.Range("A" & xline & ":" & "Z" & xline).Font.Size = 10
                    X1.Range("A" & xline & ":" & "Z" & xline).Font.Bold = True
                    X1.Cells(xline, 1) = Fun_frmAuto.fw("合計")
                    X1.Cells(xline, 4) = cSum(4)
                    X1.Cells(xline, 5) = cSum(5)
                    ' The net total is written into column F, the type column, because this layout
                    ' has no remaining-balance column.
                    X1.Cells(xline, 6) = cSum(4) + cSum(5)
                    xline += 1

                    Try
                        X1.Range("A" & "5" & ":" & xEndCell & xline - 1).Select() '設定選取範圍
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = 1 '左邊
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).Weight = 2
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1 '上邊
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = 2
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1 '下邊
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = 2
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = 1 '右邊
                        X1.Selection.Borders(Excel.XlBordersIndex.xlEdgeRight).Weight = 2
                        X1.Selection.Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = 1 '中間線直的
                        X1.Selection.Borders(Excel.XlBordersIndex.xlInsideVertical).Weight = 2
                        X1.Selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = 1 '中間線橫的
                        X1.Selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).Weight = 2
                    Catch ex As Exception

                    End Try

                    X1.Rows("6:6").Select()
                    X1.ActiveWindow.FreezePanes = True
                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    X1.Visible = True
                    Marshal.ReleaseComObject(X1)
                End Try

            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnCardhankEditDiff"), 0, False, "")
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            dt.Dispose()
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' RbtnD selects the detail layout; any other choice runs the summary.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If RbtnD.Checked Then
            subDetail()
        Else
            subTotal()
        End If
    End Sub

    Private Sub TxtCardNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCardNo.DoubleClick
        Dim strRet1() As String = Nothing
        Dim dblRet() As Double = Nothing
        Dim strRet2() As String = Nothing
        Dim strRet3() As String = Nothing
        Dim dt As New DataTable
        Dim isOK As Boolean = False
        Dim strRet4 As String = ""
        Dim strRet5 As String = ""
        Dim frmRet As Form = Nothing

        ' Opens the customer picker, prefiltered with the current text. On confirmation, elements
        ' 1 and 2 of strRet2 supply the customer key and name.
        Call cusqryhead(strRet1, dblRet, strRet2, strRet3, isOK, strRet4, strRet5, frmRet, Nothing, Nothing, "", False, False, TxtCardNo.Text.Trim)
        If isOK Then
            TxtCardNo.Text = strRet2(1)
            TL.Text = strRet2(2)
        End If
        dt.Dispose()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp("B35", "", "")
    End Sub

    ''' <summary>
    ''' Clearing the customer box also clears the shown name, so a stale name cannot stay next to an
    ''' empty key.
    ''' </summary>
    Private Sub TxtCardNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCardNo.TextChanged
        If TxtCardNo.Text.Trim = "" Then
            TL.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' On Enter, searches TBA037 for keys containing the typed text. Exactly one match fills the
    ''' key and name. Several matches open the picker through the double-click handler. No match
    ''' clears both boxes and raises an error so the Catch can show a message.
    ''' </summary>
    Private Sub TxtCardNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCardNo.KeyPress
        If e.KeyChar = ChrW(13) Then
            Dim sql As String
            Dim dt As New DataTable

            Try
                sql = "select A01,C02 from TBA037 where A01 like '%" & TxtCardNo.Text.Trim.Replace("'", "''") & "%'"
                If Fun_GetData(AdoConn1, sql, dt, False) Then
                    If dt.Rows.Count = 1 Then
                        TxtCardNo.Text = Trim(dt.Rows(0)("A01") & "")
                        TL.Text = Trim(dt.Rows(0)("C02") & "")
                    ElseIf dt.Rows.Count > 1 Then
                        TxtCardNo_DoubleClick(TxtCardNo, System.EventArgs.Empty)
                    Else
                        Err.Description = Fun_frmAuto.fw("無此顧客【" & TxtCardNo.Text & "】")
                        TxtCardNo.Text = ""
                        TL.Text = ""
                        Err.Raise(1)
                    End If
                End If
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the ticket code picker for TBA015_RES. Element 0 of the result is the code and element
    ''' 1 is its description.
    ''' </summary>
    Private Sub TxtCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCode.DoubleClick
        Dim strHelp() As String = Nothing
        Dim showH As New sHelpSEL

        If showH.gHelp("TBA015_RES", "", strHelp, "", "", "", "") Then
            TxtCode.Text = strHelp(0)
            LabCode.Text = strHelp(1)
        End If
    End Sub

    ''' <summary>
    ''' Ignored when the box is read-only or blank. On Enter, the typed code is passed to the same
    ''' picker as a filter, and the box is filled only if the picker returns a choice.
    ''' </summary>
    Private Sub TxtCode_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCode.KeyPress
        If TxtCode.ReadOnly Then Exit Sub
        If TxtCode.Text.Trim = "" Then Exit Sub
        If e.KeyChar = ChrW(13) Then
            Dim strHelp() As String = Nothing
            Dim showH As New sHelpSEL
            If showH.gHelp("TBA015_RES", "", strHelp, TxtCode.Text.Trim, "", "", "") Then
                TxtCode.Text = strHelp(0)
                LabCode.Text = strHelp(1)
            End If
        End If

    End Sub

End Class
