' Exports a receivables list held in a DataTable to a spreadsheet after opening book2.xlsx under
' the application path, writing a title block, a column heading row, one row per record and a
' closing totals row. The heading block is written on the first pass through the record loop and
' is built from the form's filter boxes, radio choice and type selection. Those controls should
' therefore still hold the values the table was queried with. Amount columns are summed as rows
' are written, and the Finally block shows and releases X1 whether the export succeeds or fails.
Imports System.Runtime.InteropServices
Partial Public Class prnARListP2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes cTitle1 and cTitle as the first two title lines, each spanning columns 1 to k9, above
    ''' the filtered record rows.
    ''' </summary>
    Private Sub open_excel_spr(ByRef sdtRS As DataTable, ByRef cTitle1 As String, ByRef cTitle As String)
        ' jj has nine slots but only 6, 7 and 8 are used, so each total shares its index with the
        ' column it is printed in; for example, C37 values of 100 and 250 give jj(6) = 350 under
        ' column 6.
        Dim jj(8) As Double
        Dim cs As String
        Dim xx As Integer, yy As Integer, k9 As Integer
        Dim aa As Boolean
        Dim my_a As Integer
        Try
            PubOpenExcelApplication(X1)
            PubOpenExcel(X1, Apppath & "\Excel\book2.xlsx", False, "")
            X1.Visible = False
            '******************************************************************************
            jj(6) = 0
            jj(7) = 0
            jj(8) = 0
            xx = 1      '序號
            yy = 1      '起始列
            k9 = 8      '結束欄(H)
            ' aa starts True so the heading block runs for the first record only; with an empty
            ' table the loop never runs, and only a totals row of 0 is written, at row 1.
            aa = True
            Dim r3 As String
            r3 = GetExcelCol(k9)
            ' The existing columns are deleted first, so the widths and text format set below
            ' apply to fresh columns.
            X1.Columns.Delete()
            X1.Columns.Font.Size = 10
            X1.Columns(GetExcelCol(1) & ":" & GetExcelCol(1)).ColumnWidth = 10
            X1.Columns(GetExcelCol(2) & ":" & GetExcelCol(2)).ColumnWidth = 8
            X1.Columns(GetExcelCol(3) & ":" & GetExcelCol(3)).ColumnWidth = 12
            X1.Columns(GetExcelCol(4) & ":" & GetExcelCol(4)).ColumnWidth = 9
            X1.Columns(GetExcelCol(5) & ":" & GetExcelCol(5)).ColumnWidth = 17
            X1.Columns(GetExcelCol(6) & ":" & GetExcelCol(8)).ColumnWidth = 10
            '* and the select format as text
            X1.Columns("A:Z").NumberFormatLocal = "@"
            ' Row trace: titles go on rows 1 and 2, the print date on 3, the date range on 4 and
            ' the column headings on 5, so the first record lands on row 6, and three records put
            ' the totals on row 9.
            For i3 As Integer = 0 To sdtRS.Rows.Count - 1
                If aa = True Then
                    Dsp_cell(X1, 1, yy, k9, yy, cTitle1, "", 0, "", 14, False, True, 0, False, "", False, -4108)
                    yy = yy + 1
                    Dsp_cell(X1, 1, yy, k9, yy, cTitle, "", 0, "", 14, False, True, 0, False, "", False, -4108)
                    yy = yy + 1
                    ' When PuC109 is "B", the warehouse is left out of the print-date line; any
                    ' other value appends ComboWarehouse.Text.
                    If PuC109 = "B" Then
                        cs = fw("列印日期:") & Cdays()
                    Else
                        cs = fw("列印日期:") & Cdays() & fw(" 據點:") & ComboWarehouse.Text
                    End If
                    Dsp_cell(X1, 1, yy, k9, yy, cs, "L", 0, "", 12, False, True, 0, False, "", False, -4108)
                    yy = yy + 1
                    Dim My_Title As String
                    My_Title = ""
                    ' Each non-empty filter box adds its own segment in customer, supplier,
                    ' keyword order, and an empty box adds nothing, so with no filters the line
                    ' shows only the TxtDay1 to TxtDay2 range.
                    If txtC04.Text.Trim = "" Then
                        My_Title = My_Title & ""
                    Else
                        My_Title = My_Title & fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim & ""
                    End If
                    If txtC02.Text.Trim = "" Then
                        My_Title = My_Title & ""
                    Else
                        My_Title = My_Title & fw("，廠商: [") & txtC02.Text.Trim & "] " & LabC02.Text.Trim & ""
                    End If
                    If txtKW.Text.Trim = "" Then
                        My_Title = My_Title & ""
                    Else
                        My_Title = My_Title & fw("，關鍵字: ") & txtKW.Text.Trim & ""
                    End If
                    cs = fw("日期區間:") & TxtDay1.Text & "~" & TxtDay2.Text & My_Title
                    Dsp_cell(X1, 1, yy, k9, yy, cs, "L", 0, "", 12, False, True, 0, False, "", False, -4108)
                    Excel_boder_line(X1, "A", yy, r3, yy, -4119, -4138, 9)
                    yy = yy + 1
                    ' rbC04 only changes the headings of columns 1 and 3; the data rows read A01
                    ' and C04N either way.
                    If rbC04.Checked = True Then
                        X1.Cells(yy, 1) = fw("銷售單號")
                        X1.Cells(yy, 3) = fw("顧客名稱")
                    Else
                        X1.Cells(yy, 1) = fw("退貨單號")
                        X1.Cells(yy, 3) = fw("廠商名稱")
                    End If
                    X1.Cells(yy, 2) = "日期"
                    X1.Cells(yy, 4) = "收款方式"
                    X1.Cells(yy, 5) = "聯絡資料"
                    ' Column 6 gets a type-specific heading only when rbC04 is checked and the
                    ' selected type is not "00003"; every other case keeps the generic heading.
                    If ComType.SelectedValue <> "" And rbC04.Checked = True Then
                        If ComType.SelectedValue = "00003" Then
                            X1.Cells(yy, 6) = fw("應收帳款")
                        Else
                            X1.Cells(yy, 6) = fw("應收 ") & ComType.Text.Trim
                        End If
                    Else
                        X1.Cells(yy, 6) = fw("應收帳款")
                    End If
                    X1.Cells(yy, 7) = fw("已收帳款")
                    X1.Cells(yy, 8) = fw("未收帳款")
                    X1.Range(GetExcelCol(1) & CStr(yy) & ":" & GetExcelCol(8) & CStr(yy)).HorizontalAlignment = -4108
                    X1.Range(GetExcelCol(1) & CStr(yy) & ":" & GetExcelCol(8) & CStr(yy)).Font.Bold = True
                    X1.Range(GetExcelCol(1) & CStr(yy) & ":" & GetExcelCol(8) & CStr(yy)).Font.Size = 10
                    Excel_boder_line(X1, "A", yy, r3, yy, -4119, -4138, 9)
                    yy = yy + 1
                    xx = xx + 1
                    my_a = 5
                    aa = False
                End If
                X1.Cells(yy, 1) = sdtRS.Rows(i3).Item("A01")
                X1.Cells(yy, 2) = sdtRS.Rows(i3).Item("C01")
                X1.Cells(yy, 3) = sdtRS.Rows(i3).Item("C04N")
                ' CInt rounds, so a C37 of 0.4 also counts as zero and leaves the payment-method
                ' cell blank.
                If CInt(sdtRS.Rows(i3).Item("C37")) = 0 Then
                    X1.Cells(yy, 4) = ""
                Else
                    X1.Cells(yy, 4) = sdtRS.Rows(i3).Item("ARType")
                End If
                X1.Cells(yy, 5) = sdtRS.Rows(i3).Item("cellphone")
                X1.Cells(yy, 6) = FormatRound(sdtRS.Rows(i3).Item("C37"), False, False)
                X1.Cells(yy, 7) = FormatRound(sdtRS.Rows(i3).Item("C38"), False, False)
                X1.Cells(yy, 8) = FormatRound(sdtRS.Rows(i3).Item("Balance"), False, False)
                ' The remark goes in column 9, past k9, so it lies outside the heading row and the
                ' borders drawn up to column k9.
                If ckPrnPs.Checked Then
                    X1.Cells(yy, 9) = Trim(sdtRS.Rows(i3).Item("Ps"))
                End If
                X1.Cells(yy, 6).HorizontalAlignment = -4152
                X1.Cells(yy, 7).HorizontalAlignment = -4152
                X1.Cells(yy, 8).HorizontalAlignment = -4152
                Excel_boder_line(X1, "A", yy, r3, yy, -4142, 1, 9)
                ' The totals add the raw DataTable values, not the formatted text written to the
                ' cells above.
                jj(6) = jj(6) + sdtRS.Rows(i3).Item("C37")
                jj(7) = jj(7) + sdtRS.Rows(i3).Item("C38")
                jj(8) = jj(8) + sdtRS.Rows(i3).Item("Balance")
                X1.Range("A" & yy & ":" & "Z" & yy).Font.Size = 10
                my_a = my_a + 1
                yy = yy + 1
                ' The bar advances once per record, so its Maximum must be at least the row count
                ' or the assignment throws ArgumentOutOfRangeException.
                ProgressBar1.Value = ProgressBar1.Value + 1
            Next
            '***********************************************
            Excel_boder_line(X1, "A", yy, r3, yy, 1, 2, 8)
            ' yy already points one past the last record, so the totals sit directly below the
            ' data, with the label in column 4 and the jj sums in columns 6 to 8.
            X1.Cells(yy, 4) = fw("合  計 :")
            X1.Cells(yy, 6) = FormatRound(jj(6), False, False)
            X1.Cells(yy, 7) = FormatRound(jj(7), False, False)
            X1.Cells(yy, 8) = FormatRound(jj(8), False, False)
            X1.Cells(yy, 6).HorizontalAlignment = -4152
            X1.Cells(yy, 7).HorizontalAlignment = -4152
            X1.Cells(yy, 8).HorizontalAlignment = -4152
            X1.Range("B" & yy & ":" & "J" & yy).Font.Size = 10
            X1.Cells(1, 1).Select()
        Catch ex As Exception
            Err.Description = Err.Description
            ' Raising error 1 passes the failure to the caller, and the Finally block still runs
            ' first, so X1 is shown and released on both paths.
            Err.Raise(1)
            Exit Sub
        Finally
            X1.Visible = True
            ' X1 is made visible before its COM wrapper reference is released, because the release
            ' ends this method's use of it.
            Marshal.ReleaseComObject(X1)
        End Try
    End Sub
End Class
