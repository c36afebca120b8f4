' Builds a daily business summary in Excel, with one worksheet for each A02 group found in the
' prnDaySaleSum temp table. The click handler rebuilds that table with CreateTemp and reads its
' distinct A02/A02Name pairs. It makes sure the workbook has a sheet for each pair, then, group by
' group, calls PrintSql and writes the sumHand5 rows as a bordered, paged list followed by an
' in/out total row and a signature line. Page headers come from salehead1 whenever lcol is True,
' and the per-group temp tables are dropped after each sheet. Errors reach ShowMsg, and the
' Finally blocks restore the form's controls and drop prnDaySaleSum.
Imports System.Reflection
Imports System.Runtime.InteropServices

Partial Public Class prnDaySaleSumX
    Inherits System.Windows.Forms.Form

    '設定A4最大列數,超過就跳頁印

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Sheet counter. As an Integer it starts at 0, and both loops address sheets by the
        ' one-based index nFile + 1.
        Dim nFile As Integer
        ' Slot 8 sums the Ins column and slot 10 sums the Outs column for the current sheet.
        Dim nAmt(10) As Double
        Dim A02Tab As New DataTable
        Dim Dt2, PaidTab, A02POSTab As New DataTable
        Dim cSql, ls, ls1 As String
        Dim nLine As Int16  '列數
        Dim nR As Int16
        Dim cA02Name As String
        Dim cQCDN01 As Double
        Dim cQCDN02 As Double

        ' Rows used on the current page, compared with nMaxLine to decide when to reprint the
        ' header and how far to pad before the signature line.
        Dim LnLine As Integer '每頁已使用列數
        ' True means the next data row must be preceded by a fresh header from salehead1.
        Dim lcol As Boolean
        Dim cTitle1 As String

        Dim tt = ""
        Dim NieHead As String
        ' nP02 is the current worksheet row and nP03 the last column number; nP01 is passed to
        ' salehead1 alongside them.
        Dim nP01, nP02, nP03 As Integer
        Dim cColr As String

        Dim PuName As String

        Try
            Button1.Visible = False
            Button2.Visible = False
            LinkLabel1.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            cPrnNum = FormatData() '傳票號 + 1

            cTitle1 = ""
            TIT_AD(ComboWarehouse, cTitle1)

            ' Dropped before CreateTemp rebuilds it, so each run starts from a fresh table.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnDaySaleSum"), 0, False, "")

            CreateTemp(AdoConn1) '貨品銷貨
            PuName = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) '抬頭


            ' Each distinct A02/A02Name pair becomes one worksheet, in A02 order.
            cSql = "select A02,A02Name From " & Ft_TableTemp("prnDaySaleSum") & " Group by A02,A02Name order by 1"
            AdoConn1.objCmd.CommandText = cSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(A02Tab)
            '====================================================================================
            '抓值
            If A02Tab.Rows.Count > 0 Then

                ' Each group advances the bar twice, after PrintSql and after its temp tables are
                ' dropped, so 3 groups give a maximum of 7 and the bar ends at 6.
                ProgressBar1.Maximum = A02Tab.Rows.Count * 2 + 1
                ProgressBar1.Value = 0

                Try
                    PubOpenExcelApplication(X1)

                    PubOpenExcel(X1, Apppath & "\Excel\Book1.xlsx", False, "")

                    ExcelCLS()
                    ' Excel stays hidden while the sheets are filled; the inner Finally makes it
                    ' visible again.
                    X1.Visible = False

                    ' Ensures a sheet exists for every group: the first three groups reuse sheets
                    ' 1 to 3 of the opened workbook, and from the fourth group on a worksheet is
                    ' added before sheet nFile + 1 is selected.
                    For nR = 0 To A02Tab.Rows.Count - 1
                        If nFile <= 2 Then
                            X1.Sheets(nFile + 1).Select()
                            X1.Sheets(nFile + 1).Activate()
                        Else
                            X1.Worksheets.Add()
                            X1.Sheets(nFile + 1).Select()
                            X1.Sheets(nFile + 1).Activate()
                        End If

                        nFile = nFile + 1
                    Next

                    ' Reset so the fill loop walks the same sheet indexes the first loop prepared.
                    nFile = 0
                    For nR = 0 To A02Tab.Rows.Count - 1
                        ' Totals restart for each group, so a group with no rows prints 0 for
                        ' both.
                        nAmt(8) = 0 '頁面入金合計
                        nAmt(10) = 0 '頁面出金合計
                        ls = ""
                        ls1 = ""

                        ' Called once per group with the day and this group's A02 before sumHand5
                        ' is read; the SumHand and t tables are dropped at the end of each
                        ' iteration.
                        PrintSql(AdoConn1, TxtDay1.Text, A02Tab.Rows(nR)("A02"))

                        ProgressBar1.Value += 1

                        PuName = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) '抬頭
                        '設定工作表名
                        cA02Name = fw("《 營 業 日 報 總 表 》") & cTitle1

                        X1.Sheets(nFile + 1).Select()
                        ' Sheet name is the A02 code followed by its name.
                        X1.Sheets(nFile + 1).Name = A02Tab.Rows(nR)("A02") & A02Tab.Rows(nR)("A02Name")
                        X1.Sheets(nFile + 1).Activate()


                        ' Deleting every column clears whatever the sheet held before the 16
                        ' widths for columns A to P are set below.
                        X1.Columns.Delete()
                        X1.Columns.Font.Size = 10

                        '直行寬
                        X1.Columns("A:A").ColumnWidth = 3.15
                        X1.Columns("B:B").ColumnWidth = 3.75
                        X1.Columns("C:C").ColumnWidth = 4.5
                        X1.Columns("D:D").ColumnWidth = 6
                        X1.Columns("E:E").ColumnWidth = 4
                        X1.Columns("F:F").ColumnWidth = 6
                        X1.Columns("G:G").ColumnWidth = 4.5
                        X1.Columns("H:H").ColumnWidth = 6
                        X1.Columns("I:I").ColumnWidth = 4
                        X1.Columns("J:J").ColumnWidth = 6
                        X1.Columns("K:K").ColumnWidth = 4.5
                        X1.Columns("L:L").ColumnWidth = 6
                        X1.Columns("M:M").ColumnWidth = 4
                        X1.Columns("N:N").ColumnWidth = 5
                        X1.Columns("O:O").ColumnWidth = 4.5
                        X1.Columns("P:P").ColumnWidth = 4.25

                        nP01 = 1
                        nP02 = 1
                        nP03 = 16
                        ' Forces the header before the first data row.
                        lcol = True

                        ' With nP03 = 16 this gives Chr(80) = "P", the right edge used by every
                        ' border line.
                        cColr = Chr(64 + nP03)

                        '====================================================================================
                        cSql = "select * From " & Ft_TableTemp("sumHand5") & " order by Sno,Dsno"
                        AdoConn1.objCmd.CommandText = cSql
                        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                        ' Dt2 is reset at the end of each group, so this Fill takes both the
                        ' columns and the rows of sumHand5 as they are now.
                        AdoConn1.objAdapt.Fill(Dt2)

                        If Dt2.Rows.Count > 0 Then
                            For nLine = 0 To Dt2.Rows.Count - 1

                                If lcol Then
                                    '列印抬頭
                                    NieHead = ""
                                    ' salehead1 returns False with its error text in NieHead,
                                    ' which is raised so the inner Catch passes it on.
                                    If Not salehead1(ComboWarehouse.SelectedValue, Me, NieHead, nP02, nP03, PuName, cA02Name, nP01, tt, cSql, PaidTab, A02POSTab, ls, ls1, cQCDN01, cQCDN02, cColr, LnLine, lcol, TxtDay1.Text, TxtDay1.Text, TxtC04L.Text, TxtC04R.Text) Then
                                        Err.Description = NieHead
                                        Err.Raise(1)
                                    End If
                                End If

                                ' The leading apostrophe makes Excel keep Sno as text, so leading
                                ' zeros survive.
                                Dsp_cell(X1, 1, nP02, 3, nP02, "'" + Dt2.Rows(nLine)("Sno"), "L", 0, "", 10, False, False, 0, False, "", False, -4108)

                                ' Code is trimmed and separated from CodeName by two spaces.
                                tt = (Trim(Dt2.Rows(nLine)("Code")) & Space(2)) + Dt2.Rows(nLine)("CodeName")
                                Dsp_cell(X1, 4, nP02, 7, nP02, tt, "L", 0, "", 10, False, False, 0, False, "", False, -4108)

                                ' Column spans: Ins in H–I, Outs in J–K, Flag in L–P.
                                Dsp_cell(X1, 8, nP02, 9, nP02, Dt2.Rows(nLine)("Ins"), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                                Dsp_cell(X1, 10, nP02, 11, nP02, Dt2.Rows(nLine)("Outs"), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                                Dsp_cell(X1, 12, nP02, 16, nP02, Dt2.Rows(nLine)("Flag"), "L", 0, "", 10, False, False, 0, False, "", False, -4108)

                                '累計入金
                                nAmt(8) += CDbl(Dt2.Rows(nLine)("Ins")) '入金合計
                                ' CDbl throws on a DBNull Ins or Outs, which ends the whole export
                                ' through the Catch blocks.
                                nAmt(10) += CDbl(Dt2.Rows(nLine)("Outs")) '出金合計

                                LnLine += 1
                                ' nP02 now points to the next free row, which Excel_boder_line
                                ' outlines from A to cColr.
                                nP02 += 1
                                '印外框線
                                Excel_boder_line(X1, "A", nP02, cColr, nP02, 1, 2, 8)

                                '合計
                                If nLine = Dt2.Rows.Count - 1 Then
                                    ' After the last data row, the totals row goes on the next
                                    ' free row.
                                    Dsp_cell(X1, 4, nP02, 7, nP02, fw("合計:"), "R", 0, "", 10, False, False, 0, False, "", False, -4108)

                                    Dsp_cell(X1, 8, nP02, 9, nP02, nAmt(8), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                                    Dsp_cell(X1, 10, nP02, 11, nP02, nAmt(10), "", 0, "", 10, False, False, 0, False, "", False, -4108)

                                    tt = ""
                                    Dsp_cell(X1, 12, nP02, 16, nP02, tt, "L", 0, "", 10, False, False, 0, False, "", False, -4108)

                                    ' Bolds columns A through Z of the totals row.
                                    X1.Range("A" & nP02 & ":" & "Z" & nP02, Missing.Value).Font.Bold = True

                                    LnLine += 1
                                    nP02 += 1
                                    '印外框線
                                    Excel_boder_line(X1, "A", nP02, cColr, nP02, 1, 2, 8)

                                    ' Pads so the signature line falls past the page's row budget.
                                    ' For example, with nMaxLine 40 and LnLine 25, nP02 jumps 16
                                    ' rows.
                                    If nMaxLine > LnLine Then
                                        nP02 += Math.Abs(nMaxLine - LnLine) + 1
                                    End If

                                    Dsp_cell(X1, 1, nP02, 5, nP02, fw("經理:"), "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    ' -4131 is Excel's left-alignment constant, applied to the
                                    ' first cell of each label span.
                                    X1.Cells(nP02, 1).HorizontalAlignment = -4131
                                    Dsp_cell(X1, 6, nP02, 10, nP02, fw("店長:"), "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    X1.Cells(nP02, 6).HorizontalAlignment = -4131
                                    Dsp_cell(X1, 11, nP02, 15, nP02, fw("製單:"), "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    X1.Cells(nP02, 11).HorizontalAlignment = -4131
                                End If

                                ' Page full: the next row triggers a new header, and unless this
                                ' was the last row, three blank rows separate the pages.
                                If LnLine >= nMaxLine Then
                                    lcol = True

                                    If nLine <> Dt2.Rows.Count - 1 Then
                                        nP02 += 3
                                    End If
                                End If
                            Next

                            X1.Cells(1, 1).Select()

                        Else
                            '空表
                            NieHead = ""
                            If Not salehead1(ComboWarehouse.SelectedValue, Me, NieHead, nP02, nP03, PuName, cA02Name, nP01, tt, cSql, PaidTab, A02POSTab, ls, ls1, cQCDN01, cQCDN02, cColr, LnLine, lcol, TxtDay1.Text, TxtDay1.Text, TxtC04L.Text, TxtC04R.Text) Then
                                Err.Description = NieHead
                                Err.Raise(1)
                            End If

                            '不管有無資料都印合計列
                            Dsp_cell(X1, 4, nP02, 7, nP02, fw("合計:"), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                            ' -4152 is Excel's right-alignment constant.
                            X1.Cells(nP02, 4).HorizontalAlignment = -4152

                            Dsp_cell(X1, 8, nP02, 9, nP02, nAmt(8), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                            Dsp_cell(X1, 10, nP02, 11, nP02, nAmt(10), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                            Dsp_cell(X1, 12, nP02, 16, nP02, "", "", 0, "", 10, False, False, 0, False, "", False, -4108)
                            X1.Cells(nP02, 12).HorizontalAlignment = -4131

                            X1.Range("A" & nP02 & ":" & "Z" & nP02, Missing.Value).Font.Bold = True

                            LnLine += 1
                            nP02 += 1
                            '印外框線
                            Excel_boder_line(X1, "A", nP02, cColr, nP02, 1, 2, 8)

                            If nMaxLine > LnLine Then
                                ' Same padding rule as the data branch: the row jumps by nMaxLine
                                ' - LnLine + 1 when the page is not yet full.
                                nP02 = nP02 + Math.Abs(nMaxLine - LnLine) + 1
                            End If

                            Dsp_cell(X1, 1, nP02, 5, nP02, fw("經理:"), "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                            Dsp_cell(X1, 6, nP02, 10, nP02, fw("店長:"), "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                            Dsp_cell(X1, 11, nP02, 15, nP02, fw("製單:"), "L", 0, "", 10, False, True, 0, False, "", False, -4108)

                            X1.Cells(1, 1).Select()
                        End If


                        ' Reset drops Dt2's columns as well as its rows, so the next group's Fill
                        ' builds a fresh schema.
                        Dt2.Clear()
                        Dt2.Reset()

                        ' Per-group work tables are dropped so the next group starts without them.
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("SumHand1"), 0, False, "")
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("SumHand2"), 0, False, "")
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("SumHand3"), 0, False, "")
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("SumHand4"), 0, False, "")
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("SumHand5"), 0, False, "")
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("t1"), 0, False, "")
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("t2"), 0, False, "")
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("t3"), 0, False, "")
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("t4"), 0, False, "")
                        ' Second progress step for this group.
                        ProgressBar1.Value = ProgressBar1.Value + 1

                        nFile = nFile + 1

                    Next

                Catch ex As Exception
                    ' Re-raises with the current Err description so the outer Catch reports it
                    ' through ShowMsg.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    '顯示Excel
                    X1.Visible = True
                    '釋放對象
                    Marshal.ReleaseComObject(X1)
                End Try
            Else
                ' Raised when CreateTemp produced no groups; the outer Catch shows this message.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
            '====================================================================================
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Runs on every exit path, success or error, so the temp table never outlives the
            ' click.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnDaySaleSum"), 0, False, "")

            Button1.Visible = True
            Button2.Visible = True

            ProgressBar1.Visible = False


            Dt2.Dispose()
            LinkLabel1.Visible = True
            ' Forced collection at the end of every run.
            GC.Collect()
        End Try
    End Sub


End Class
