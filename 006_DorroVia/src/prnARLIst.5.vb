' Builds a receivables report as an Excel sheet from the rows of sdtRS, using the shared X1 Excel
' object and the form's filter controls. The sheet is opened from a template under Apppath and
' hidden while it is filled. Before the first data row a header block is written: titles, print
' date, filter summary and column headings. Each row then fills amounts in columns F–K, and only
' the first row of each A01 group gets its identity cells and a column-12 text built from dt. A
' totals row follows the data, and Finally shows Excel and releases X1 whether or not filling
' succeeded.
Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' sdtRS holds the report rows and is changed in place, because its numeric columns are written
    ''' back as Doubles. cTitle1 and cTitle become the two title rows. dt supplies the product
    ''' detail lines, matched on A01, for the memo text.
    ''' </summary>
    Private Sub open_excel_cus(ByRef sdtRS As DataTable, ByRef cTitle1 As String, ByRef cTitle As String, ByVal dt As DataTable)
        Try
            Dim rs1 As Integer
            Dim cExcelFileName01 As String

            ' Only slots 6–11 are used, one per sheet column F–K, and they hold that column's
            ' running total for the final row.
            Dim x2(12) As Double
            Dim oldA01 As String = ""
            ' True until the header block is written, so the block appears once, above the first
            ' row that survives the filters.
            Dim old01 As Boolean = True
            Dim aa01 As String
            Dim bb1 As String
            Dim cc1 As String
            Dim i As Integer
            Dim m As Integer

            Dim mNext As String
            Dim str10 As String = ""
            Dim str6 As String = ""
            Dim str7 As String = ""
            Dim str8 As String = ""
            Dim c3 As String = ""
            mNext = ""
            ' The template workbook opened into X1; its existing columns are cleared just below.
            cExcelFileName01 = Apppath + "\Excel\book4.xlsx"
            PubOpenExcelApplication(X1)
            PubOpenExcel(X1, cExcelFileName01, False, "")
            ' Kept hidden during the many cell writes; the Finally block makes it visible again
            ' even after an error.
            X1.Visible = False
            Dim n1 As Integer
            x2(6) = 0 : x2(7) = 0 : x2(8) = 0
            Dim V0 As String
            i = 1 : m = 1
            ' Column 12 (L) is the report's last column, and V0 is its letter for the border calls
            ' that span A to L.
            n1 = 12
            V0 = GetExcelCol(n1)
            X1.Columns.Delete()
            X1.Columns.Font.Size = 10
            X1.Columns(GetExcelCol(1) & ":" & GetExcelCol(1)).ColumnWidth = 10
            X1.Columns(GetExcelCol(2) & ":" & GetExcelCol(2)).ColumnWidth = 10
            X1.Columns(GetExcelCol(3) & ":" & GetExcelCol(3)).ColumnWidth = 8
            X1.Columns(GetExcelCol(4) & ":" & GetExcelCol(4)).ColumnWidth = 12
            X1.Columns(GetExcelCol(5) & ":" & GetExcelCol(5)).ColumnWidth = 11
            X1.Columns(GetExcelCol(6) & ":" & GetExcelCol(11)).ColumnWidth = 10
            If ckMemo.Checked Then
                X1.Columns(GetExcelCol(12) & ":" & GetExcelCol(12)).ColumnWidth = 40
            Else
                X1.Columns(GetExcelCol(12) & ":" & GetExcelCol(12)).ColumnWidth = 17
            End If
            ' Every column is set to text first, then the amount columns F:K are switched to the
            ' numeric format cPrnNum.
            X1.Columns("A:Z").NumberFormatLocal = "@" : X1.Columns("F:K").NumberFormatLocal = cPrnNum & "_ "
            Dim cc12 As String
            Dim cc As String
            For m2 = 0 To sdtRS.Rows.Count - 1
                ' The header block fills rows 1 to 5 when m starts at 1: title1, title, print
                ' date, filter line, headings. That leaves m = 6 for the first data row.
                If old01 Then
                    Dsp_cell(X1, 1, m, n1, m, cTitle1, "", 0, "", 14)
                    m = m + 1
                    Dsp_cell(X1, 1, m, n1, m, cTitle, "", 0, "", 14)
                    m = m + 1
                    ' When PuC109 is "B" the warehouse name is left off the print-date line.
                    If PuC109 = "B" Then
                        cc = fw("列印日期:") & Cdays()
                    Else
                        cc = fw("列印日期:") & Cdays & fw(" 據點:") & ComboWarehouse.Text
                    End If
                    Dsp_cell(X1, 1, m, n1, m, cc, "L", 0, "", 12)
                    m = m + 1
                    ' Each non-empty filter adds a segment starting with a full-width comma, so
                    ' the segments join directly after the date range.
                    cc12 = ""
                    If txtC04.Text.Trim = "" Then
                        cc12 += ""
                    Else
                        cc12 += fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim
                    End If
                    If txtC02.Text.Trim = "" Then
                        cc12 += ""
                    Else
                        cc12 += fw("，廠商: [") & txtC02.Text.Trim & "] " & LabC02.Text.Trim
                    End If

                    If txtKW.Text.Trim = "" Then
                        cc12 += ""
                    Else
                        cc12 += fw("，關鍵字: ") & txtKW.Text.Trim
                    End If

                    cc = fw("日期區間:") & TxtDay1.Text & "~" & TxtDay2.Text & cc12
                    Dsp_cell(X1, 1, m, n1, m, cc, "L", 0, "", 12)
                    Excel_boder_line(X1, "A", m, V0, m, -4119, -4138, 9)
                    m = m + 1
                    X1.Cells(m, 1) = fw("銷售單號")
                    X1.Cells(m, 2) = fw("銷退單號")
                    X1.Cells(m, 4) = fw("顧客名稱")
                    X1.Cells(m, 3) = fw("日期")
                    X1.Cells(m, 5) = fw("收款方式")
                    ' The column-12 heading follows the content written later: product summary
                    ' when ckMemo is on, contacts otherwise. With ck1 the due-date part is added
                    ' too.
                    If ckMemo.Checked Then
                        If ck1 Then
                            X1.Cells(m, 12) = fw("購買摘要│收款期限")
                        Else
                            X1.Cells(m, 12) = fw("購買摘要")
                        End If
                    Else
                        If ck1 Then
                            X1.Cells(m, 12) = fw("連絡方式│收款期限")
                        Else
                            X1.Cells(m, 12) = fw("連絡方式")
                        End If
                    End If
                    ' When a type is selected with rbC04, the receivable heading names that type,
                    ' except for code "00003", which keeps the generic heading.
                    If ComType.SelectedValue <> "" And rbC04.Checked Then
                        If ComType.SelectedValue = "00003" Then
                            X1.Cells(m, 6) = fw("應收帳款")
                        Else
                            X1.Cells(m, 6) = fw("應收 ") & ComType.Text.Trim
                        End If
                    Else
                        X1.Cells(m, 6) = fw("應收帳款")
                    End If
                    X1.Cells(m, 7) = fw("應退帳款")
                    X1.Cells(m, 8) = fw("應收已結清")
                    X1.Cells(m, 9) = fw("應收未結清")
                    X1.Cells(m, 10) = fw("應退己結清")
                    X1.Cells(m, 11) = fw("應退未結清")
                    X1.Range(GetExcelCol(1) & m & ":" & GetExcelCol(12) & m).HorizontalAlignment = -4108
                    X1.Range(GetExcelCol(1) & m & ":" & GetExcelCol(12) & m).Font.Bold = True
                    X1.Range(GetExcelCol(1) & m & ":" & GetExcelCol(12) & m).Font.Size = 10
                    Excel_boder_line(X1, "A", m, V0, m, -4119, -4138, 9)
                    m = m + 1
                    i = i + 1
                    rs1 = 5
                    old01 = False
                End If
                bb1 = ""
                ' In ck1 mode only overdue open rows are printed. A row is skipped when datei is
                ' -1, C01 is not a date, Balance is zero, the due date is after today, or C04N is
                ' empty. Skipped rows do not advance m or the progress bar.
                If ck1 Then
                    Dim datei1 As Integer
                    datei1 = 0
                    If CDBL_X(sdtRS.Rows(m2).Item("datei")) = -1 Then Continue For
                    ' A datei of 0 falls back to PuC746 days. For example, datei 30 sets the due
                    ' date to C01 plus 30 days, and the row prints only once that day is today or
                    ' past.
                    If CDBL_X(sdtRS.Rows(m2).Item("datei")) = 0 Then
                        datei1 = PuC746
                    Else
                        datei1 = CDBL_X(sdtRS.Rows(m2).Item("datei"))
                    End If
                    If Not IsDate(sdtRS.Rows(m2).Item("C01")) OrElse CDBL_X(sdtRS.Rows(m2).Item("Balance")) = 0 Then Continue For
                    Dim dateLast As DateTime = DateAdd(DateInterval.Day, datei1, Convert.ToDateTime(sdtRS.Rows(m2).Item("C01")))
                    If dateLast > Today Then Continue For
                    If sdtRS.Rows(m2).Item("C04N") & "" = "" Then
                        bb1 = ""
                        Continue For
                    End If
                    ' The due date is appended to the column-12 text, matching the "│" part of the
                    ' heading.
                    bb1 = "│" & dateLast.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                End If
                ' These columns are normalised to numbers in the table itself, so the cell writes
                ' and the x2 sums below work on Doubles instead of nulls or text.
                sdtRS.Rows(m2).Item("C37") = CDBL_X(sdtRS.Rows(m2).Item("C37"))
                sdtRS.Rows(m2).Item("C38") = CDBL_X(sdtRS.Rows(m2).Item("C38"))
                sdtRS.Rows(m2).Item("re1") = CDBL_X(sdtRS.Rows(m2).Item("re1"))
                sdtRS.Rows(m2).Item("re2") = CDBL_X(sdtRS.Rows(m2).Item("re2"))
                sdtRS.Rows(m2).Item("re3") = CDBL_X(sdtRS.Rows(m2).Item("re3"))
                sdtRS.Rows(m2).Item("Balance") = CDBL_X(sdtRS.Rows(m2).Item("Balance"))
                ' The payment method is blank for rows with no receivable amount.
                If CDBL_X(sdtRS.Rows(m2).Item("C37")) = 0 Then
                    X1.Cells(m, 5) = ""
                Else
                    X1.Cells(m, 5) = (sdtRS.Rows(m2).Item("ARType"))
                End If
                aa01 = sdtRS.Rows(m2).Item("A01") & ""
                Dim a02 As String = sdtRS.Rows(m2).Item("reno") & ""
                Dim a05 As String = sdtRS.Rows(m2).Item("C01") & ""
                cc1 = ""
                ' Column 4 text is the customer name, and with ckMemo on each non-empty phone goes
                ' on its own line below it.
                If Trim(sdtRS.Rows(m2).Item("C04N") & "") <> "" Then
                    cc1 += Trim(sdtRS.Rows(m2).Item("C04N") & "")
                End If
                If ckMemo.Checked Then
                    If Trim(sdtRS.Rows(m2).Item("cellphone1") & "") <> "" Then
                        cc1 += vbCrLf & Trim(sdtRS.Rows(m2).Item("cellphone1") & "")
                    End If
                    If Trim(sdtRS.Rows(m2).Item("cellphone2") & "") <> "" Then
                        cc1 += vbCrLf & Trim(sdtRS.Rows(m2).Item("cellphone2") & "")
                    End If
                End If
                ' Runs only on the first row of a new non-blank A01. Later rows with the same A01
                ' skip this block and leave columns 1–4 and 12 empty, so the group reads as one
                ' entry.
                If oldA01 <> sdtRS.Rows(m2).Item("A01").ToString.Trim And sdtRS.Rows(m2).Item("A01").ToString.Trim <> "" Then
                    mNext = ""
                    oldA01 = sdtRS.Rows(m2).Item("A01").ToString.Trim
                    Dim query3 = From data0 In dt
                                        Where Trim(data0.Field(Of String)("A01")) = oldA01
                                        Select data0
                    If ckMemo.Checked Then
                        ' Each detail line becomes "[code]name qty*price=amount", plus the
                        ' discount percent when it is given and not 100. The freight, discount,
                        ' net and tax strings are overwritten on each line, so the last detail
                        ' line's values are used.
                        For Each data0 In query3
                            If mNext <> "" Then
                                mNext += vbCrLf
                            End If
                            mNext += "[" & data0!產品代號.ToString.Trim & "]" & data0!產品名稱.ToString.Trim & " " &
                                     FormatRound(data0!數量.ToString.Trim) & "*" & FormatRound(data0!單價.ToString.Trim) & "=" & FormatRound(data0!金額.ToString.Trim)
                            If data0.Item("折扣數").ToString.Trim <> "" AndAlso CDBL_X(data0.Item("折扣數").ToString.Trim) <> 100 Then
                                mNext += "(" & FormatRound(data0.Item("折扣數").ToString.Trim) & "%)"
                            End If
                            str10 = FormatRound(data0.Item("運費").ToString.Trim)
                            str6 = FormatRound(data0.Item("折扣金額").ToString.Trim)  '折扣
                            str7 = FormatRound(data0.Item("未稅額").ToString.Trim)  '折扣後前之未稅銷售額
                            str8 = FormatRound(data0.Item("稅額").ToString.Trim)
                        Next
                        ' Freight gets its own line. The discount goes on a new line when there is
                        ' no freight, and is otherwise appended to the freight line after a comma.
                        If CDBL_X(str10) <> 0 Then
                            mNext += vbCrLf & fw("運費收入") & ":" & str10
                        End If
                        If (CDBL_X(str6) <> 0 And CDBL_X(str10) = 0) Then
                            mNext += vbCrLf & fw("總額折扣") & ":" & str6
                        ElseIf CDBL_X(str10) <> 0 Or CDBL_X(str10) <> 0 Then
                            mNext += "，" & fw("總額折扣") & ":" & str6
                        End If
                        ' The tax-included figure is net plus tax; for example str7 "100" and str8
                        ' "5" give c3 "105".
                        If CDBL_X(str7) <> 0 Then
                            c3 = Convert.ToString(CDBL_X(str7) + CDBL_X(str8))
                            mNext += vbCrLf & fw("未稅額:") & str7
                            mNext += fw(" 稅額:") & str8
                            mNext += fw(" 含稅額:") & c3
                        End If
                    Else
                        ' Without ckMemo, column 12 holds the two phones joined by a space instead
                        ' of product details.
                        If Trim(sdtRS.Rows(m2).Item("cellphone1") & "") <> "" Then
                            mNext += Trim(sdtRS.Rows(m2).Item("cellphone1") & "")
                        End If
                        If Trim(sdtRS.Rows(m2).Item("cellphone2") & "") <> "" Then
                            If mNext <> "" Then
                                mNext += " "
                            End If
                            mNext += Trim(sdtRS.Rows(m2).Item("cellphone2") & "")
                        End If
                    End If
                    mNext += bb1
                    ' The number of sdtRS rows sharing this A01 sets how far down the formatting
                    ' below reaches. The range matches the group only when those rows are adjacent
                    ' in sdtRS.
                    Dim query2 = From data1 In sdtRS
                                        Where data1.Item("A01") = oldA01
                                        Select data1
                    If query2.Count = 1 Then
                        X1.Cells(m, 1) = aa01 : X1.Cells(m, 2) = a02 : X1.Cells(m, 3) = a05
                        X1.Cells(m, 4) = cc1
                        X1.Cells(m, 12) = mNext
                        X1.Range(GetExcelCol(1) & m & ":" & GetExcelCol(4) & m).HorizontalAlignment = -4131
                        X1.Range(GetExcelCol(1) & m & ":" & GetExcelCol(4) & m).VerticalAlignment = -4107
                        X1.Range(GetExcelCol(1) & m & ":" & GetExcelCol(4) & m).Font.Size = 10
                        X1.Range(GetExcelCol(12) & m & ":" & GetExcelCol(12) & m).HorizontalAlignment = -4131
                        X1.Range(GetExcelCol(12) & m & ":" & GetExcelCol(12) & m).VerticalAlignment = -4107
                        X1.Range(GetExcelCol(12) & m & ":" & GetExcelCol(12) & m).Font.Size = 10
                    Else
                        X1.Cells(m, 1) = aa01 : X1.Cells(m, 2) = a02 : X1.Cells(m, 3) = a05
                        X1.Cells(m, 4) = cc1
                        X1.Cells(m, 12) = mNext
                        ' With the group starting at m = 6 and 3 matching rows, the ranges become
                        ' A6:D8 and L6:L8. Column L also wraps text so the multi-line memo stays
                        ' readable.
                        X1.Range(GetExcelCol(1) & m & ":" & GetExcelCol(4) & m + query2.Count - 1).HorizontalAlignment = -4131
                        X1.Range(GetExcelCol(1) & m & ":" & GetExcelCol(4) & m + query2.Count - 1).VerticalAlignment = -4107
                        X1.Range(GetExcelCol(1) & m & ":" & GetExcelCol(4) & m + query2.Count - 1).Font.Size = 10
                        X1.Range(GetExcelCol(12) & m & ":" & GetExcelCol(12) & m + query2.Count - 1).HorizontalAlignment = -4131
                        X1.Range(GetExcelCol(12) & m & ":" & GetExcelCol(12) & m + query2.Count - 1).VerticalAlignment = -4107
                        X1.Range(GetExcelCol(12) & m & ":" & GetExcelCol(12) & m + query2.Count - 1).Font.Size = 10
                        X1.Range(GetExcelCol(12) & m & ":" & GetExcelCol(12) & m + query2.Count - 1).WrapText = True
                    End If
                End If
                ' oldA01 stays "" only until the first non-blank A01 is met. Blank-A01 rows before
                ' that point are written as stand-alone entries, without the due-date suffix.
                If oldA01 = "" Then
                    If ckMemo.Checked Then
                        mNext = ""
                    Else
                        If Trim(sdtRS.Rows(m2).Item("cellphone1") & "") <> "" Then
                            mNext = Trim(sdtRS.Rows(m2).Item("cellphone1") & "")
                        End If
                        If Trim(sdtRS.Rows(m2).Item("cellphone2") & "") <> "" Then
                            If mNext <> "" Then
                                mNext += " "
                            End If
                            mNext += Trim(sdtRS.Rows(m2).Item("cellphone2") & "")
                        End If
                    End If
                    X1.Cells(m, 1) = aa01 : X1.Cells(m, 2) = a02 : X1.Cells(m, 3) = a05
                    X1.Cells(m, 4) = cc1
                    X1.Cells(m, 12) = mNext
                    X1.Range(GetExcelCol(1) & m & ":" & GetExcelCol(4) & m).HorizontalAlignment = -4131
                    X1.Range(GetExcelCol(1) & m & ":" & GetExcelCol(4) & m).VerticalAlignment = -4107
                    X1.Range(GetExcelCol(1) & m & ":" & GetExcelCol(4) & m).Font.Size = 10
                    X1.Range(GetExcelCol(12) & m & ":" & GetExcelCol(12) & m).HorizontalAlignment = -4131
                    X1.Range(GetExcelCol(12) & m & ":" & GetExcelCol(12) & m).VerticalAlignment = -4107
                    X1.Range(GetExcelCol(12) & m & ":" & GetExcelCol(12) & m).Font.Size = 10
                End If
                ' The amount columns are written on every printed row, including rows inside a
                ' group.
                X1.Cells(m, 6) = sdtRS.Rows(m2).Item("C37")     '應收
                X1.Cells(m, 7) = sdtRS.Rows(m2).Item("re1")   '應退
                X1.Cells(m, 8) = sdtRS.Rows(m2).Item("C38")     '累進應收已結清
                X1.Cells(m, 9) = sdtRS.Rows(m2).Item("Balance")     '累進應收未結清
                X1.Cells(m, 10) = sdtRS.Rows(m2).Item("re2")   '累進應退已結清
                X1.Cells(m, 11) = sdtRS.Rows(m2).Item("re3")   '累進應退未結清
                ' With ckPrnPs the remark goes to column 13 (M), outside the A–L border and
                ' heading range.
                If ckPrnPs.Checked Then X1.Cells(m, 13) = Trim(sdtRS.Rows(m2).Item("Ps") & "")
                Excel_boder_line(X1, "A", m, V0, m, -4142, 1, 9)
                ' Running totals for the final row, added after normalisation so each term is
                ' numeric.
                x2(6) += sdtRS.Rows(m2).Item("C37")
                x2(7) += sdtRS.Rows(m2).Item("re1")
                x2(8) += sdtRS.Rows(m2).Item("C38")
                x2(9) += sdtRS.Rows(m2).Item("Balance")
                x2(10) += sdtRS.Rows(m2).Item("re2")
                x2(11) += sdtRS.Rows(m2).Item("re3")
                X1.Range("A" & m & ":" & "Z" & m).Font.Size = 10
                rs1 = rs1 + 1
                m = m + 1
                ' Advances once per printed row, and UI messages are pumped every 10 rows so the
                ' form stays responsive during a long export.
                ProgressBar1.Value += 1
                If ProgressBar1.Value Mod 10 = 0 Then Application.DoEvents()
            Next
            ' The totals row goes directly below the last data row, with x2(6..11) placed under
            ' their matching columns F–K.
            Excel_boder_line(X1, "A", m, V0, m, 1, 2, 8)
            X1.Cells(m, 4) = fw("合  計 :")
            X1.Cells(m, 6) = x2(6)
            X1.Cells(m, 7) = x2(7)
            X1.Cells(m, 8) = x2(8)
            X1.Cells(m, 9) = x2(9)
            X1.Cells(m, 10) = x2(10)
            X1.Cells(m, 11) = x2(11)
            ' Selects A1 so the workbook shows its top when made visible.
            X1.Cells(1, 1).Select()
        Catch ex As Exception
            ' Any failure is rethrown to the caller through Err.Raise; the Finally block still
            ' runs first.
            Err.Description = Err.Description
            Err.Raise(1)
        Finally
            ' Shows the sheet to the user and releases the COM reference on both the success path
            ' and the error path.
            X1.Visible = True
            System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
        End Try

    End Sub


End Class
