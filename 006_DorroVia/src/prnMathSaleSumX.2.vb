' Builds a monthly sales summary report in Excel for the warehouse chosen in ComboWarehouse, with
' one section per distinct A02 value found in the prnMathSaleSum temp table. The click handler
' recreates that temp table and opens a hidden Excel workbook. For each A02 group it calls
' PrintSql, reads in and out quantities grouped by Code from sumHand5, and writes detail rows, a
' bold total row and a signature line through Dsp_cell. Page headers come from salehead1, which is
' called whenever isFirst is set, and paging compares PrintCount with nMaxLine. Temp tables are
' dropped after each group and again in the final Finally, and Excel is shown and released whether
' or not an error occurs.
Partial Public Class prnMathSaleSumX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every failure, including a failed header or an empty source, is raised through the VB Err
    ''' object so the outer Catch reports it with ShowMsg. Both buttons stay hidden until the outer
    ''' Finally, so the report cannot be started again while it runs.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim PuShopHead As String, cBuff As String = ""
        ' Indices 8 and 10 hold the running in and out totals, matching Excel columns 8 and 10
        ' where those totals are written.
        Dim PuFoot() As Double = New Double(10) {}
        Dim PuDate, PuDate2 As String
        Dim PuSum1, PuSum2 As Double
        Dim L As Integer
        Dim Bu As New DataTable
        Dim oTB1 As New DataTable
        Dim oTB2 As New DataTable
        Dim oTB3 As New DataTable
        Dim Sql, cTit1 As String
        Dim PrintCount As Integer = 0
        Dim nDone As Integer = 0


        Try
            Button1.Visible = False
            Button2.Visible = False

            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            cPrnNum = FormatData()
            Dim compName As String = ""

            TIT_AD(ComboWarehouse, compName)

            '刪除暫存檔
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnMathSaleSum"), 0, False, "")
            ' The temp table is dropped first so that CreateTemp rebuilds it from scratch for this
            ' run.
            CreateTemp(AdoConn1)

            ' Falls back to a prompt text from fw when PuStoreName is blank or only spaces. The
            ' same value is recomputed for every group.
            PuShopHead = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            ' Grouping by A02 and A02Name gives one row per distinct pair, and each row becomes
            ' its own report section in the loop below.
            Sql = "select A02,A02Name From " & Ft_TableTemp("prnMathSaleSum")
            Sql &= " Group by A02,A02Name order by 1"
            AdoConn1.objCmd.CommandText = Sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Bu)
            If Bu.Rows.Count > 0 Then
                ' Each group advances the bar twice, once after PrintSql and once after cleanup.
                ' With 3 groups the maximum is 7 and the bar ends at 6.
                ProgressBar1.Maximum = Bu.Rows.Count * 2 + 1
                ProgressBar1.Value = 0
                Try
                    PubOpenExcelApplication(X1)
                    ' Book1.xlsx in the Excel folder under Apppath is opened as the workbook. The
                    ' window stays hidden while cells are written and is shown only in the
                    ' Finally.
                    PubOpenExcel(X1, Apppath & "\Excel\Book1.xlsx", False, "")
                    X1.Visible = False
                    ExcelCLS()
                    For MKey As Int16 = 0 To Bu.Rows.Count - 1
                        ' The totals are reset for each group so that a section's total row covers
                        ' only that A02 value.
                        PuFoot(8) = 0          '進貨
                        PuFoot(10) = 0          '出貨

                        PuDate = ""
                        PuDate2 = ""
                        ' PrintSql gets the current A02 value and runs just before the sumHand5
                        ' query that supplies this section's rows.
                        PrintSql(AdoConn1, Bu.Rows(MKey)("A02"))
                        ProgressBar1.Value += 1
                        PuShopHead = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
                        cTit1 = fw("《 營 業 月 報 總 表 》") & compName


                        ' Deleting the columns clears the previous group's layout before the
                        ' sixteen widths, A through P, are set.
                        X1.Columns.Delete()
                        X1.Columns.Font.Size = 10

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

                        Dim nPage = 1            '計頁數
                        L = 1               '總列數
                        ' With KeyNumber 16, cKey is Chr(64 + 16) = "P", the last report column
                        ' used for the border lines.
                        Dim KeyNumber As Integer = 16
                        ' Starting with isFirst True makes the first detail row print the page
                        ' header through salehead1.
                        Dim isFirst As Boolean = True
                        Dim cKey As String = Chr(64 + KeyNumber) '總欄數



                        'sumHand5
                        Sql = " select '' as Sno,Code,max(CodeName) as CodeName,sum(Outs) as Outs,sum(Ins) as Ins,'' as Flag from " & Ft_TableTemp("sumHand5") & " Group by "
                        Sql &= " Code order by Code"
                        AdoConn1.objCmd.CommandText = Sql
                        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                        ' oTB2 is reused for every group, so it is emptied after each section.
                        ' Otherwise Fill would add to the earlier rows.
                        AdoConn1.objAdapt.Fill(oTB2)
                        If oTB2.Rows.Count > 0 Then

                            For nSno As Int16 = 0 To oTB2.Rows.Count - 1

                                If isFirst Then
                                    Dim strSum As String = ""
                                    ' salehead1 receives the row cursor L, the page count,
                                    ' PrintCount and isFirst. When it returns False, its reason in
                                    ' strSum becomes the raised error's description.
                                    If Not salehead1(ComboWarehouse.SelectedValue, Me, strSum, L, KeyNumber, PuShopHead, cTit1, nPage, cBuff, Sql, oTB1, oTB3, PuDate, PuDate2, PuSum1, PuSum2, cKey, PrintCount, isFirst, TxtDay1.Text, TxtDay2.Text, "", "") Then
                                        Err.Description = strSum
                                        Err.Raise(1)
                                    End If
                                End If

                                ' The leading apostrophe makes Excel store Sno as text. The query
                                ' always returns '' for Sno.
                                Dsp_cell(X1, 1, L, 3, L, "'" + oTB2.Rows(nSno)("Sno"), "L", 0, "", 10, False, False, 0, False, "", False, -4108)
                                ' The trimmed Code is joined to CodeName with two spaces across
                                ' the merged columns 4 to 7.
                                cBuff = Trim(oTB2.Rows(nSno)("Code")) + Space(2) + oTB2.Rows(nSno)("CodeName")
                                Dsp_cell(X1, 4, L, 7, L, cBuff, "L", 0, "", 10, False, False, 0, False, "", False, -4108)

                                Dsp_cell(X1, 8, L, 9, L, oTB2.Rows(nSno)("Ins"), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                                Dsp_cell(X1, 10, L, 11, L, oTB2.Rows(nSno)("Outs"), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                                Dsp_cell(X1, 12, L, 16, L, oTB2.Rows(nSno)("Flag"), "L", 0, "", 10, False, False, 0, False, "", False, -4108)

                                PuFoot(8) += CDbl(oTB2.Rows(nSno)("Ins"))
                                PuFoot(10) += CDbl(oTB2.Rows(nSno)("Outs"))

                                PrintCount += 1
                                L += 1
                                ' The border is drawn from column A to cKey on the new row L,
                                ' after the cursor has moved past the line just written.
                                Excel_boder_line(X1, "A", L, cKey, L, 1, 2, 8)

                                ' The bold total row and the signature line are written only after
                                ' the last detail row.
                                If nSno = oTB2.Rows.Count - 1 Then
                                    Dsp_cell(X1, 4, L, 7, L, fw("合計:"), "R", 0, "", 10, False, False, 0, False, "", False, -4108)
                                    Dsp_cell(X1, 8, L, 9, L, PuFoot(8), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                                    Dsp_cell(X1, 10, L, 11, L, PuFoot(10), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                                    cBuff = ""
                                    Dsp_cell(X1, 12, L, 16, L, cBuff, "L", 0, "", 10, False, False, 0, False, "", False, -4108)

                                    X1.Range("A" & L & ":" & "Z" & L).Font.Bold = True

                                    PrintCount += 1
                                    L += 1
                                    Excel_boder_line(X1, "A", L, cKey, L, 1, 2, 8)
                                    ' Blank rows pad the section out to nMaxLine before the
                                    ' signature line. For example, with nMaxLine 40 and PrintCount
                                    ' 12, L moves down by 29.
                                    If nMaxLine > PrintCount Then
                                        L += Math.Abs(nMaxLine - PrintCount) + 1
                                    End If
                                    Dsp_cell(X1, 1, L, 5, L, fw("經理:"), "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    X1.Cells(L, 1).HorizontalAlignment = -4131
                                    Dsp_cell(X1, 6, L, 10, L, fw("店長:"), "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    X1.Cells(L, 6).HorizontalAlignment = -4131
                                    Dsp_cell(X1, 11, L, 15, L, fw("製單:"), "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                                    X1.Cells(L, 11).HorizontalAlignment = -4131

                                End If

                                ' Reaching nMaxLine sets isFirst, so the next detail row prints a
                                ' new page header. A three-row gap is added unless this was the
                                ' final row. PrintCount is not reset here; it is only passed to
                                ' salehead1.
                                If PrintCount >= nMaxLine Then
                                    isFirst = True
                                    If nSno <> oTB2.Rows.Count - 1 Then
                                        L += 3
                                    End If
                                End If
                            Next


                            X1.Cells(1, 1).Select()

                        Else
                            ' With no sumHand5 rows the section still gets a header and the
                            ' signature line. Its total row shows zeros because the totals were
                            ' reset for this group.
                            Dim strSum As String = ""
                            If Not salehead1(ComboWarehouse.SelectedValue, Me, strSum, L, KeyNumber, PuShopHead, cTit1, nPage, cBuff, Sql, oTB1, oTB3, PuDate, PuDate2, PuSum1, PuSum2, cKey, PrintCount, isFirst, TxtDay1.Text, TxtDay2.Text, "", "") Then
                                Err.Description = strSum
                                Err.Raise(1)
                            End If
                            Dsp_cell(X1, 4, L, 7, L, fw("合計:"), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                            X1.Cells(L, 4).HorizontalAlignment = -4152


                            Dsp_cell(X1, 8, L, 9, L, PuFoot(8), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                            Dsp_cell(X1, 10, L, 11, L, PuFoot(10), "", 0, "", 10, False, False, 0, False, "", False, -4108)
                            Dsp_cell(X1, 12, L, 16, L, "", "", 0, "", 0, False, False, 0, False, "", False, -4108)
                            X1.Cells(L, 12).HorizontalAlignment = -4131
                            X1.Range("A" & L & ":" & "Z" & L).Font.Bold = True

                            PrintCount += 1
                            L += 1
                            Excel_boder_line(X1, "A", L, cKey, L, 1, 2, 8)

                            If nMaxLine > PrintCount Then
                                L += Math.Abs(nMaxLine - PrintCount) + 1
                            End If
                            Dsp_cell(X1, 1, L, 5, L, fw("經理:"), "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                            Dsp_cell(X1, 6, L, 10, L, fw("店長:"), "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                            Dsp_cell(X1, 11, L, 15, L, fw("製單:"), "L", 0, "", 10, False, True, 0, False, "", False, -4108)
                            X1.Cells(1, 1).Select()

                        End If

                        ' Clear removes the rows, and Reset also drops the columns. The next
                        ' group's Fill then rebuilds the schema from its own query.
                        oTB2.Clear()
                        oTB2.Reset()


                        '刪除暫存檔
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("SumHand1"), 0, False, "")
                        '刪除暫存檔
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("SumHand2"), 0, False, "")
                        '刪除暫存檔
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("SumHand3"), 0, False, "")
                        '刪除暫存檔
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("SumHand4"), 0, False, "")
                        '刪除暫存檔
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("SumHand5"), 0, False, "")

                        '刪除暫存檔
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("t1"), 0, False, "")
                        ' Together with the drops just above, this removes SumHand1 to SumHand5
                        ' and t1 to t4 so that the next A02 value starts without them.
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("t2"), 0, False, "")
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("t3"), 0, False, "")
                        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("t4"), 0, False, "")

                        ProgressBar1.Value += 1
                        nDone += 1
                    Next


                Catch ex As Exception
                    ' Raising again through Err passes the failure to the outer Catch, which shows
                    ' it with ShowMsg. This Finally still runs first.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' Excel is shown and its COM reference released whether the loop completed or
                    ' failed, so a partly written report stays open.
                    X1.Visible = True
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                End Try
            Else
                ' An empty grouping query raises this message, and the outer Catch displays it.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If


        Catch ex As Exception
            ' ShowMsg receives both the exception and the VB Err object, so messages set through
            ' Err.Description reach the user.
            ShowMsg(Me, ex, Err(), "", True)
        Finally
            '刪除暫存檔
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnMathSaleSum"), 0, False, "")

            ' On every path, including errors, prnMathSaleSum is dropped again and the buttons are
            ' restored.
            Button1.Visible = True
            Button2.Visible = True

            ProgressBar1.Visible = False

            oTB2.Dispose()
            ' GC.Collect runs after the COM object has been released and oTB2 has been disposed.
            GC.Collect()

        End Try

    End Sub
End Class
