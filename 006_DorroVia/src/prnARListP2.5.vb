' Fills an Excel worksheet with a receivables listing built from a DataTable of sales and returns.
' It adds a text column drawn either from a second table of per-order product lines or from
' customer phone numbers. The single method opens the book4 template through the shared X1 object
' and writes one header block. It then writes one row per source row with six amount columns, and
' finishes with a totals row. Form controls decide the filters shown in the header, the content
' and width of the text column, and whether only due rows with an unpaid balance are listed (ck1).
' Excel is made visible and the COM reference released whether the export succeeds or fails.
Partial Public Class prnARListP2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are read from sdtRS in order, and sdtRS is changed in place because its six amount
    ''' columns are overwritten with numeric values. dt supplies product lines matched on its 單號
    ''' column against A01. Rows sharing an A01 value are expected to be adjacent, since the
    ''' descriptive columns are written only when A01 differs from the last nonblank A01 seen.
    ''' </summary>
    Private Sub open_excel_cus(ByRef sdtRS As DataTable, ByRef cTitle1 As String, ByRef cTitle As String, ByVal dt As DataTable)
        Try
            ' b keeps running totals in slots 6 to 11, matching the worksheet columns they sum.
            ' cmy remembers the last nonblank A01 so each order's text is built once, and cb7
            ' holds that text.
            Dim b(12) As Double, cmy As String = "", cb1 As String = "", cb2 As String = "", cb3 As String = "", cb5 As String = "", cb6 As String = "", cb7 As String = ""
            Dim colMax As Integer, r As Integer, pa6 As Boolean, i As Integer, cub As String
            Dim j As Integer, mm As Integer, cs As String, csDate As Date
            Dim msg As String
            PubOpenExcelApplication(X1)
            PubOpenExcel(X1, Apppath & "\Excel\book4.xlsx", False, "")
            ' Excel stays hidden while cells are written; the Finally block shows it again.
            X1.Visible = False

            b(6) = 0 : b(7) = 0 : b(8) = 0

            j = 1
            r = 1
            colMax = 12
            pa6 = True
            cub = GetExcelCol(colMax)
            ' Deleting all columns clears the template's content, so the widths and formats below
            ' apply to an empty sheet.
            X1.Columns.Delete()

            X1.Columns.Font.Size = 10
            X1.Columns(GetExcelCol(1) & ":" & GetExcelCol(1)).ColumnWidth = 10
            X1.Columns(GetExcelCol(2) & ":" & GetExcelCol(2)).ColumnWidth = 10
            X1.Columns(GetExcelCol(3) & ":" & GetExcelCol(3)).ColumnWidth = 8
            X1.Columns(GetExcelCol(4) & ":" & GetExcelCol(4)).ColumnWidth = 12 '客戶名稱
            X1.Columns(GetExcelCol(5) & ":" & GetExcelCol(5)).ColumnWidth = 11
            X1.Columns(GetExcelCol(6) & ":" & GetExcelCol(11)).ColumnWidth = 10
            ' The text column is widened when product summaries are printed, since they span
            ' several lines per cell.
            If ckMemo.Checked Then
                X1.Columns(GetExcelCol(12) & ":" & GetExcelCol(12)).ColumnWidth = 40
            Else
                X1.Columns(GetExcelCol(12) & ":" & GetExcelCol(12)).ColumnWidth = 17
            End If
            ' Every column starts as text ("@") so order numbers and dates are stored as written;
            ' F:K, the six amount columns, then get the numeric format from cPrnNum.
            X1.Columns("A:Z").NumberFormatLocal = "@"
            X1.Columns("F:K").NumberFormatLocal = cPrnNum & "_ "

            For i = 0 To sdtRS.Rows.Count - 1
                ' pa6 starts True and is cleared at the end of this block, so the header is
                ' written once, before the first row. With an empty sdtRS only the totals row is
                ' written, at row 1.
                If pa6 Then
                    Dsp_cell(X1, 1, r, colMax, r, cTitle1, "", 0, "", 14, False, True, 0, False, "", False, -4108)
                    r = r + 1
                    Dsp_cell(X1, 1, r, colMax, r, cTitle, "", 0, "", 14, False, True, 0, False, "", False, -4108)
                    r = r + 1

                    ' The warehouse name is left out of the print-date line when PuC109 is "B".
                    If PuC109 = "B" Then
                        msg = Fun_frmAuto.fw("列印日期:") & Cdays()
                    Else
                        msg = Fun_frmAuto.fw("列印日期:") & Cdays() & Fun_frmAuto.fw(" 據點:") & ComboWarehouse.Text
                    End If
                    Dsp_cell(X1, 1, r, colMax, r, msg, "L", 0, "", 12, False, True, 0, False, "", False, -4108)
                    r = r + 1

                    ' L collects only the criteria actually entered, each with a leading
                    ' full-width comma, so empty filters add nothing to the date-range line.
                    Dim L As String = ""
                    If txtC04.Text.Trim = "" Then
                        L &= ""
                    Else
                        L &= Fun_frmAuto.fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim
                    End If

                    If txtC02.Text.Trim = "" Then
                        L &= ""
                    Else
                        L &= Fun_frmAuto.fw("，廠商: [") & txtC02.Text.Trim & "] " & LabC02.Text.Trim
                    End If
                    If txtKW.Text.Trim = "" Then
                        L &= ""
                    Else
                        L &= Fun_frmAuto.fw("，關鍵字: ") & txtKW.Text.Trim
                    End If
                    msg = Fun_frmAuto.fw("日期區間:") & TxtDay1.Text & "~" & TxtDay2.Text & L
                    Dsp_cell(X1, 1, r, colMax, r, msg, "L", 0, "", 12, False, True, 0, False, "", False, -4108)
                    Excel_boder_line(X1, "A", r, cub, r, -4119, -4138, 9)
                    r = r + 1
                    X1.Cells(r, 1) = Fun_frmAuto.fw("銷售單號")
                    X1.Cells(r, 2) = Fun_frmAuto.fw("銷退單號")
                    X1.Cells(r, 4) = Fun_frmAuto.fw("顧客名稱")
                    X1.Cells(r, 3) = Fun_frmAuto.fw("日期")
                    X1.Cells(r, 5) = Fun_frmAuto.fw("收款方式")

                    If ckMemo.Checked Then
                        If ck1 Then
                            X1.Cells(r, 12) = Fun_frmAuto.fw("購買摘要│收款期限")
                        Else
                            X1.Cells(r, 12) = Fun_frmAuto.fw("購買摘要")
                        End If
                    Else
                        If ck1 Then
                            X1.Cells(r, 12) = Fun_frmAuto.fw("連絡方式│收款期限")
                        Else
                            X1.Cells(r, 12) = Fun_frmAuto.fw("連絡方式")
                        End If
                    End If


                    ' Column 6's header names the selected type when a type is chosen and rbC04 is
                    ' checked, except for "00003", which keeps the generic receivables heading.
                    If ComType.SelectedValue <> "" And rbC04.Checked = True Then
                        If ComType.SelectedValue = "00003" Then
                            X1.Cells(r, 6) = Fun_frmAuto.fw("應收帳款")
                        Else
                            X1.Cells(r, 6) = Fun_frmAuto.fw("應收 ") & ComType.Text.Trim
                        End If
                    Else
                        X1.Cells(r, 6) = Fun_frmAuto.fw("應收帳款")
                    End If

                    X1.Cells(r, 7) = Fun_frmAuto.fw("應退帳款")
                    X1.Cells(r, 8) = Fun_frmAuto.fw("應收已結清")
                    X1.Cells(r, 9) = Fun_frmAuto.fw("應收未結清")
                    X1.Cells(r, 10) = Fun_frmAuto.fw("應退己結清")
                    X1.Cells(r, 11) = Fun_frmAuto.fw("應退未結清")

                    X1.Range(GetExcelCol(1) & r & ":" & GetExcelCol(12) & r).HorizontalAlignment = -4108
                    X1.Range(GetExcelCol(1) & r & ":" & GetExcelCol(12) & r).Font.Bold = True
                    X1.Range(GetExcelCol(1) & r & ":" & GetExcelCol(12) & r).Font.Size = 10
                    Excel_boder_line(X1, "A", r, cub, r, -4119, -4138, 9)
                    r = r + 1
                    j = j + 1
                    mm = 5
                    pa6 = False
                End If

                cs = ""
                ' With ck1, a row is skipped entirely (no cells, no totals, no progress step) in
                ' five cases. These are: datei is -1, C01 is not a date, Balance is zero, the due
                ' date is still in the future, or C04N is blank.
                If ck1 Then
                    Dim I1 As Integer = 0

                    If CDBL_X(sdtRS.Rows(i)("datei")) = -1 Then Continue For

                    ' A datei of 0 falls back to the default term PuC746. For example, datei 30
                    ' gives a due date 30 days after C01, and the row prints only once that day is
                    ' today or earlier.
                    If CDBL_X(sdtRS.Rows(i)("datei")) = 0 Then
                        I1 = PuC746
                    Else
                        I1 = CDBL_X(sdtRS.Rows(i)("datei"))
                    End If

                    If IsDate(sdtRS.Rows(i)("C01")) = False Then Continue For
                    If CDBL_X(sdtRS.Rows(i)("Balance")) = 0 Then Continue For
                    csDate = DateAdd(DateInterval.Day, I1, Convert.ToDateTime(sdtRS.Rows(i)("C01")))
                    If csDate > Today Then Continue For
                    If sdtRS.Rows(i)("C04N") & "" = "" Then
                        cs = "" : Continue For
                    End If
                    ' cs carries the due date after a separator; it is appended to the text
                    ' column, matching the header's second part.
                    cs = "│" & csDate.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
                End If
                ' Overwriting with CDBL_X turns blank or null amounts into numbers, so the cell
                ' writes and the additions into b below work on doubles.
                sdtRS.Rows(i)("C37") = CDBL_X(sdtRS.Rows(i)("C37"))
                sdtRS.Rows(i)("C38") = CDBL_X(sdtRS.Rows(i)("C38"))
                sdtRS.Rows(i)("re1") = CDBL_X(sdtRS.Rows(i)("re1"))
                sdtRS.Rows(i)("re2") = CDBL_X(sdtRS.Rows(i)("re2"))
                sdtRS.Rows(i)("re3") = CDBL_X(sdtRS.Rows(i)("re3"))
                sdtRS.Rows(i)("Balance") = CDBL_X(sdtRS.Rows(i)("Balance"))
                ' The payment method cell stays blank when the receivable amount C37 is zero.
                If CDBL_X(sdtRS.Rows(i)("C37")) = 0 Then
                    X1.Cells(r, 5) = ""
                Else
                    X1.Cells(r, 5) = sdtRS.Rows(i)("ARType")
                End If

                Dim a1 As String = CStr(sdtRS.Rows(i)("A01") & "")
                Dim a2 As String = CStr(sdtRS.Rows(i)("reno") & "")
                Dim a3 As String = CStr(sdtRS.Rows(i)("C01") & "")
                Dim a4 As String = ""
                ' a4 starts with the customer name; with ckMemo, the phone numbers follow on new
                ' lines inside the same cell.
                If Fun_App10.Trim(sdtRS.Rows(i)("C04N") & "") <> "" Then
                    a4 &= Fun_App10.Trim(sdtRS.Rows(i)("C04N") & "")
                End If
                If ckMemo.Checked Then
                    If Fun_App10.Trim(sdtRS.Rows(i)("cellphone1") & "") <> "" Then
                        a4 &= vbCrLf & Fun_App10.Trim(sdtRS.Rows(i)("cellphone1") & "")
                    End If
                    If Fun_App10.Trim(sdtRS.Rows(i)("cellphone2") & "") <> "" Then
                        a4 &= vbCrLf & Fun_App10.Trim(sdtRS.Rows(i)("cellphone2") & "")
                    End If
                End If

                ' Runs only on the first row of each new nonblank A01. Later rows of the same
                ' order skip it and receive only amount columns, so the order's descriptive cells
                ' appear once.
                If cmy <> sdtRS.Rows(i)("A01").ToString.Trim And sdtRS.Rows(i)("A01").ToString.Trim <> "" Then
                    cb7 = ""
                    cmy = sdtRS.Rows(i)("A01").ToString.Trim
                    Dim rows As EnumerableRowCollection(Of DataRow) = dt.AsEnumerable().Where(Function(row) row.Field(Of String)("單號") = cmy)
                    If ckMemo.Checked Then
                        ' Each product becomes one line. For example, quantity 2, price 50, amount
                        ' 100 and discount 90 give "[code]name 2*50=100(90%)"; a discount of 100
                        ' or blank adds no percentage.
                        For Each row As DataRow In rows
                            If cb7 <> "" Then
                                cb7 = cb7 & vbCrLf
                            End If
                            cb7 = cb7 & "[" & row("產品代號").ToString.Trim & "]" & row("產品名稱").ToString.Trim & " " & Fun_Days.FormatRound(row("數量").ToString.Trim, False, False) & "*" & Fun_Days.FormatRound(row("單價").ToString.Trim, False, False) & "=" & Fun_Days.FormatRound(row("金額").ToString.Trim, False, False)
                            If row("折扣數").ToString.Trim <> "" AndAlso CDBL_X(row("折扣數").ToString.Trim) <> 100 Then
                                cb7 = cb7 & "(" & Fun_Days.FormatRound(row("折扣數").ToString.Trim, False, False) & "%)"
                            End If
                            ' Freight, total discount, untaxed and tax amounts are reassigned on
                            ' every pass, so the values from the last matching dt row are the ones
                            ' printed.
                            cb1 = Fun_Days.FormatRound(row("運費").ToString.Trim, False, False)
                            cb2 = Fun_Days.FormatRound(row("折扣金額").ToString.Trim, False, False)
                            cb5 = Fun_Days.FormatRound(row("未稅額").ToString.Trim, False, False)
                            cb6 = Fun_Days.FormatRound(row("稅額").ToString.Trim, False, False)
                        Next
                        If CDBL_X(cb1) <> 0 Then
                            cb7 = cb7 & vbCrLf & Fun_frmAuto.fw("運費收入") & ":" & cb1
                        End If
                        ' The discount goes on its own line when there is no freight; when freight
                        ' is nonzero, it is appended to the freight line after a comma.
                        If CDBL_X(cb2) <> 0 And CDBL_X(cb1) = 0 Then
                            cb7 = cb7 & vbCrLf & Fun_frmAuto.fw("總額折扣") & ":" & cb2
                        ElseIf CDBL_X(cb1) <> 0 Or CDBL_X(cb1) <> 0 Then
                            cb7 = cb7 & "，" & Fun_frmAuto.fw("總額折扣") & ":" & cb2
                        End If
                        If CDBL_X(cb5) <> 0 Then
                            ' The tax-included amount is untaxed plus tax, e.g. 1000 + 50 gives
                            ' 1050.
                            cb3 = Convert.ToString(CDBL_X(cb5) + CDBL_X(cb6))
                            cb7 = cb7 & vbCrLf & Fun_frmAuto.fw("未稅額:") & cb5
                            cb7 = cb7 & Fun_frmAuto.fw(" 稅額:") & cb6
                            cb7 = cb7 & Fun_frmAuto.fw(" 含稅額:") & cb3
                        End If
                    Else
                        ' Without ckMemo the text column holds the row's phone numbers, separated
                        ' by a space.
                        If Fun_App10.Trim(sdtRS.Rows(i)("cellphone1") & "") <> "" Then
                            cb7 = cb7 & Fun_App10.Trim(sdtRS.Rows(i)("cellphone1") & "")
                        End If
                        If Fun_App10.Trim(sdtRS.Rows(i)("cellphone2") & "") <> "" Then
                            If cb7 <> "" Then cb7 = cb7 & " "
                            cb7 = cb7 & Fun_App10.Trim(sdtRS.Rows(i)("cellphone2") & "")
                        End If
                    End If
                    ' cs is empty unless ck1 is set, so the due date is added only in that
                    ' listing.
                    cb7 = cb7 & cs

                    ' rows2 counts every sdtRS row with this A01, including rows ck1 may later
                    ' skip, and sizes the range that gets alignment and font. For example, three
                    ' rows starting at row 10 format A10:D12 and L10:L12.
                    Dim rows2 As EnumerableRowCollection(Of DataRow) = sdtRS.AsEnumerable().Where(Function(row) row("A01").ToString.Trim = cmy)
                    If rows2.Count = 1 Then
                        X1.Cells(r, 1) = a1
                        X1.Cells(r, 2) = a2
                        X1.Cells(r, 3) = a3
                        X1.Cells(r, 4) = a4
                        X1.Cells(r, 12) = cb7
                        X1.Range(GetExcelCol(1) & r & ":" & GetExcelCol(4) & r).HorizontalAlignment = -4131
                        X1.Range(GetExcelCol(1) & r & ":" & GetExcelCol(4) & r).VerticalAlignment = -4107
                        X1.Range(GetExcelCol(1) & r & ":" & GetExcelCol(4) & r).Font.Size = 10
                        X1.Range(GetExcelCol(12) & r & ":" & GetExcelCol(12) & r).HorizontalAlignment = -4131
                        X1.Range(GetExcelCol(12) & r & ":" & GetExcelCol(12) & r).VerticalAlignment = -4107
                        X1.Range(GetExcelCol(12) & r & ":" & GetExcelCol(12) & r).Font.Size = 10
                    Else
                        X1.Cells(r, 1) = a1
                        X1.Cells(r, 2) = a2
                        X1.Cells(r, 3) = a3
                        X1.Cells(r, 4) = a4
                        X1.Cells(r, 12) = cb7
                        X1.Range(GetExcelCol(1) & r & ":" & GetExcelCol(4) & r + rows2.Count - 1).HorizontalAlignment = -4131
                        X1.Range(GetExcelCol(1) & r & ":" & GetExcelCol(4) & r + rows2.Count - 1).VerticalAlignment = -4107
                        X1.Range(GetExcelCol(1) & r & ":" & GetExcelCol(4) & r + rows2.Count - 1).Font.Size = 10

                        X1.Range(GetExcelCol(12) & r & ":" & GetExcelCol(12) & r + rows2.Count - 1).HorizontalAlignment = -4131
                        X1.Range(GetExcelCol(12) & r & ":" & GetExcelCol(12) & r + rows2.Count - 1).VerticalAlignment = -4107
                        X1.Range(GetExcelCol(12) & r & ":" & GetExcelCol(12) & r + rows2.Count - 1).Font.Size = 10


                        ' Wrapping is turned on only for orders that span more than one row.
                        X1.Range(GetExcelCol(12) & r & ":" & GetExcelCol(12) & r + rows2.Count - 1).WrapText = True

                    End If
                End If

                ' cmy stays blank only until the first nonblank A01, so this branch writes
                ' descriptive cells for blank-A01 rows that come before it. Blank-A01 rows after
                ' that point get only the amount columns.
                If cmy = "" Then
                    ' With ckMemo a row without an order number has no product lines, so its text
                    ' is emptied; otherwise its phone numbers are used.
                    If ckMemo.Checked Then
                        cb7 = ""
                    Else
                        If Fun_App10.Trim(sdtRS.Rows(i)("cellphone1") & "") <> "" Then
                            cb7 = Fun_App10.Trim(sdtRS.Rows(i)("cellphone1") & "")
                        End If
                        If Fun_App10.Trim(sdtRS.Rows(i)("cellphone2") & "") <> "" Then
                            If cb7 <> "" Then cb7 = cb7 & " "
                            cb7 = cb7 & Fun_App10.Trim(sdtRS.Rows(i)("cellphone2") & "")
                        End If
                    End If

                    X1.Cells(r, 1) = a1
                    X1.Cells(r, 2) = a2
                    X1.Cells(r, 3) = a3
                    X1.Cells(r, 4) = a4
                    X1.Cells(r, 12) = cb7
                    X1.Range(GetExcelCol(1) & r & ":" & GetExcelCol(4) & r).HorizontalAlignment = -4131
                    X1.Range(GetExcelCol(1) & r & ":" & GetExcelCol(4) & r).VerticalAlignment = -4107
                    X1.Range(GetExcelCol(1) & r & ":" & GetExcelCol(4) & r).Font.Size = 10
                    X1.Range(GetExcelCol(12) & r & ":" & GetExcelCol(12) & r).HorizontalAlignment = -4131
                    X1.Range(GetExcelCol(12) & r & ":" & GetExcelCol(12) & r).VerticalAlignment = -4107
                    X1.Range(GetExcelCol(12) & r & ":" & GetExcelCol(12) & r).Font.Size = 10
                End If


                ' Amount columns follow the header order: C37, re1, C38, Balance, re2, re3. b uses
                ' the same column numbers for the totals.
                X1.Cells(r, 6) = sdtRS.Rows(i)("C37")
                X1.Cells(r, 7) = sdtRS.Rows(i)("re1")
                X1.Cells(r, 8) = sdtRS.Rows(i)("C38")
                X1.Cells(r, 9) = sdtRS.Rows(i)("Balance")
                X1.Cells(r, 10) = sdtRS.Rows(i)("re2")
                X1.Cells(r, 11) = sdtRS.Rows(i)("re3")

                ' The remark goes into column 13, past colMax, so it lies outside the bordered
                ' range A to cub.
                If ckPrnPs.Checked = True Then
                    X1.Cells(r, 13) = Fun_App10.Trim(sdtRS.Rows(i)("Ps") & "")
                End If

                Excel_boder_line(X1, "A", r, cub, r, -4142, 1, 9)

                ' These additions rely on the CDBL_X overwrite above having made every amount
                ' numeric.
                b(6) = b(6) + sdtRS.Rows(i)("C37")
                b(7) = b(7) + sdtRS.Rows(i)("re1")
                b(8) = b(8) + sdtRS.Rows(i)("C38")
                b(9) = b(9) + sdtRS.Rows(i)("Balance")
                b(10) = b(10) + sdtRS.Rows(i)("re2")
                b(11) = b(11) + sdtRS.Rows(i)("re3")
                X1.Range("A" & r & ":Z" & r).Font.Size = 10
                mm = mm + 1
                r = r + 1

                ' Progress advances once per written row; rows skipped by Continue For do not
                ' advance it.
                ProgressBar1.Value = ProgressBar1.Value + 1
                If ProgressBar1.Value Mod 10 = 0 Then Application.DoEvents()  '勿刪
            Next i



            ' The totals row sits directly under the last data row, and each b slot is written to
            ' the column its amounts came from.
            Excel_boder_line(X1, "A", r, cub, r, 1, 2, 8)

            X1.Cells(r, 4) = Fun_frmAuto.fw("合  計 :")
            X1.Cells(r, 6) = b(6)
            X1.Cells(r, 7) = b(7)
            X1.Cells(r, 8) = b(8)
            X1.Cells(r, 9) = b(9)
            X1.Cells(r, 10) = b(10)
            X1.Cells(r, 11) = b(11)
            ' Selecting A1 leaves the view at the top of the sheet once Excel is shown.
            X1.Cells(1, 1).Select()
        Catch ex As Exception
            ' Any failure is raised again to the caller as error 1; the Finally block still runs
            ' before the error leaves this method.
            Err.Description = Err.Description
            Err.Raise(1)
        Finally
            ' Runs on both success and failure, so Excel is never left hidden. X1's COM reference
            ' is released here, so X1 must not be used again until it is reopened.
            X1.Visible = True
            Runtime.InteropServices.Marshal.ReleaseComObject(X1)
        End Try
    End Sub

End Class
