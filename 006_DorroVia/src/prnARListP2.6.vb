' Builds an .xls receivables listing with NPOI from the rows of sdtRS. It writes the file to a
' timestamped path under Apppath's TEMP folder and passes that path, with X1, to
' pub_open_prnExcel. The first pass of the row loop writes the title, print-date, filter and
' column-header rows. After that, each row of sdtRS is either dropped by the ck1 due-date filter
' or becomes one sheet row: amounts go in columns 6 to 11, running totals build up in iXt, and the
' memo column is built from the matching lines of dt. A totals row, an optional sign-off row,
' column widths and print settings follow, and the form's controls decide labels, filtering and
' widths.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.POIFS.FileSystem
Imports NPOI.SS.UserModel
Imports System.IO
Imports NPOI.SS.Util
Imports NPOI.Util

Partial Public Class prnARListP2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sdtRS gives one sheet row per kept record and is changed in place, because six amount fields
    ''' are overwritten with their CDBL_X results. dt supplies the detail lines that are matched to
    ''' each record by 單號 for column 12. cTitle1 and cTitle fill the first two title rows. Any
    ''' exception, including a failed open, ends in a message box instead of reaching the caller.
    ''' </summary>
    Private Sub open_excel_cus_new(ByRef sdtRS As DataTable, ByRef cTitle1 As String, ByRef cTitle As String, dt As DataTable)
        ' iXt has 13 slots, but only indices 6 to 11 are filled; each one sums the amount shown in
        ' the sheet column with the same number. bwv holds the last nonblank A01 seen, so
        ' identifying cells and the memo are written once per change of A01.
        Dim iXt(12) As Double, bwv As String = "", dmy As String, It As String, prs As String = "", totamt As String = "", tratio As String = "", tratio2 As String = "", tratio3 As String = ""
        ' longCheckMemo stays True until the header block has run once inside the loop. With an
        ' empty sdtRS no title or header rows are written, and the totals row lands on row 0.
        Dim longCheckMemo As Boolean = True, am As String = ""

        Try
            Dim row_idx As Integer = 0
            ' COL_MARGIN is the last column index, and every row gets cells 0 through COL_MARGIN.
            ' A value of 13 adds column 13 for the Ps remark when ckPrnPs is checked; otherwise it
            ' is 12.
            Dim COL_MARGIN As Integer = 13

            If ckPrnPs.Checked Then
                COL_MARGIN = 13
            Else
                COL_MARGIN = 12
            End If

            Dim wb As New HSSFWorkbook()
            Dim ms As New MemoryStream
            Dim sheet As HSSFSheet = wb.CreateSheet()
            Dim FontA As HSSFFont = wb.CreateFont
            Dim FontAA As HSSFFont = wb.CreateFont
            Dim FontB As HSSFFont = wb.CreateFont
            Dim FontC As HSSFFont = wb.CreateFont
            fun_excel_font(FontA, 10, False, 0)
            fun_excel_font(FontAA, 10, True, 0)
            fun_excel_font(FontB, 12, True, 0)
            fun_excel_font(FontC, 14, True, 0)

            ' Each style is created once and shared by many cells. C2 centres the titles, D
            ' left-aligns the date and filter lines, F is the bordered header style, and C1 wraps
            ' text so multi-line names and memos show. N and H apply FormatData, and G and H carry
            ' the top border of the totals row.
            Dim dataStyleA As HSSFCellStyle = wb.CreateCellStyle
            Dim dataStyleF As HSSFCellStyle = wb.CreateCellStyle
            Dim dataStyleG As HSSFCellStyle = wb.CreateCellStyle
            Dim dataStyleC2 As HSSFCellStyle = wb.CreateCellStyle
            Dim dataStyleD As HSSFCellStyle = wb.CreateCellStyle
            Dim dataStyleF1 As HSSFCellStyle = wb.CreateCellStyle
            Dim dataStyleC As HSSFCellStyle = wb.CreateCellStyle
            Dim dataStyleE As HSSFCellStyle = wb.CreateCellStyle
            Dim dataStyleC1 As HSSFCellStyle = wb.CreateCellStyle
            Dim dataStyleN As HSSFCellStyle = wb.CreateCellStyle
            Dim dataStyleF2 As HSSFCellStyle = wb.CreateCellStyle
            Dim dataStyleH As HSSFCellStyle = wb.CreateCellStyle
            Dim format As HSSFDataFormat = wb.CreateDataFormat()

            dataStyleC2.VerticalAlignment = VerticalAlignment.Center
            dataStyleC2.Alignment = HorizontalAlignment.Center
            dataStyleC2.SetFont(FontC)
            dataStyleD.VerticalAlignment = VerticalAlignment.Center
            dataStyleD.Alignment = HorizontalAlignment.Left
            dataStyleD.SetFont(FontB)

            dataStyleF.BorderTop = BorderStyle.Thin
            dataStyleF.BorderBottom = BorderStyle.Thin
            dataStyleF.VerticalAlignment = VerticalAlignment.Center
            dataStyleF.Alignment = HorizontalAlignment.Center
            dataStyleF.SetFont(FontAA)
            dataStyleG.BorderTop = BorderStyle.Thin
            dataStyleG.VerticalAlignment = VerticalAlignment.Center
            dataStyleG.Alignment = HorizontalAlignment.Center
            dataStyleG.SetFont(FontAA)

            dataStyleA.VerticalAlignment = VerticalAlignment.Center
            dataStyleA.Alignment = HorizontalAlignment.Center
            dataStyleA.SetFont(FontA)
            dataStyleC.VerticalAlignment = VerticalAlignment.Center
            dataStyleC.Alignment = HorizontalAlignment.Left
            dataStyleC.SetFont(FontA)
            dataStyleC1.VerticalAlignment = VerticalAlignment.Center
            dataStyleC1.Alignment = HorizontalAlignment.Left
            dataStyleC1.WrapText = True
            dataStyleC1.SetFont(FontA)
            dataStyleE.VerticalAlignment = VerticalAlignment.Center
            dataStyleE.Alignment = HorizontalAlignment.Right
            dataStyleE.SetFont(FontA)
            dataStyleN.VerticalAlignment = VerticalAlignment.Center
            dataStyleN.Alignment = HorizontalAlignment.Center
            dataStyleN.SetFont(FontA)
            dataStyleN.DataFormat = format.GetFormat(FormatData)
            dataStyleH.BorderTop = BorderStyle.Thin
            dataStyleH.VerticalAlignment = VerticalAlignment.Center
            dataStyleH.Alignment = HorizontalAlignment.Center
            dataStyleH.SetFont(FontA)
            dataStyleH.DataFormat = format.GetFormat(FormatData)

            ' Row 0 is created before the loop and reused by the first title. Every later row is
            ' created fresh after row_idx advances.
            Dim row As HSSFRow = CType(sheet.CreateRow(row_idx), HSSFRow)
            For ii As Int32 = 0 To sdtRS.Rows.Count - 1
                ' The header block runs on the first pass only and writes five rows: two titles,
                ' the print date, the filter line and the column headers. This takes row_idx from
                ' 0 to 5, so the first data row is row 5.
                If longCheckMemo Then
                    For i1 As Integer = 0 To COL_MARGIN
                        row.CreateCell(i1)
                    Next
                    Dim cell As HSSFCell = CType(row.GetCell(0), HSSFCell)
                    cell.CellStyle = dataStyleC2
                    cell.SetCellValue(cTitle1)
                    ' 合併 dataStyle
                    setCellDataType(sheet, row_idx, 0, row_idx, COL_MARGIN)

                    row_idx += 1
                    row = CType(sheet.CreateRow(row_idx), HSSFRow)
                    For i1 As Integer = 0 To COL_MARGIN
                        row.CreateCell(i1)
                    Next
                    Dim cell1 As HSSFCell = CType(row.GetCell(0), HSSFCell)
                    cell1.CellStyle = dataStyleC2
                    cell1.SetCellValue(cTitle)
                    ' 合併 dataStyle
                    setCellDataType(sheet, row_idx, 0, row_idx, COL_MARGIN)
                    row_idx += 1

                    ' When PuC109 is "B", the ComboWarehouse text is left out of the print-date
                    ' line.
                    If PuC109 = "B" Then
                        dmy = fw("列印日期:") & Cdays()
                    Else
                        dmy = fw("列印日期:") & Cdays() & fw(" 據點:") & ComboWarehouse.Text
                    End If
                    row = CType(sheet.CreateRow(row_idx), HSSFRow)
                    For i1 As Integer = 0 To COL_MARGIN
                        row.CreateCell(i1)
                    Next
                    Dim cell2 As HSSFCell = CType(row.GetCell(0), HSSFCell)
                    cell2.CellStyle = dataStyleD
                    cell2.SetCellValue(dmy)
                    ' 合併 dataStyle
                    setCellDataType(sheet, row_idx, 0, row_idx, COL_MARGIN)
                    row_idx += 1
                    ' cd collects only the filters that are filled in, each starting with a
                    ' full-width comma. For example, a customer code plus a keyword yields the
                    ' date range, then the customer code with its label, then the keyword. Empty
                    ' boxes add nothing.
                    Dim cd As String = ""
                    If txtC04.Text.Trim = "" Then
                        cd = cd & ""
                    Else
                        cd = cd & fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim & ""
                    End If
                    If txtC02.Text.Trim = "" Then
                        cd = cd & ""
                    Else
                        cd = cd & fw("，廠商: [") & txtC02.Text.Trim & "] " & LabC02.Text.Trim & ""
                    End If
                    If txtKW.Text.Trim = "" Then
                        cd = cd & ""
                    Else
                        cd = cd & fw("，關鍵字: ") & txtKW.Text.Trim & ""
                    End If
                    dmy = fw("日期區間:") & TxtDay1.Text & "~" & TxtDay2.Text & cd
                    row = CType(sheet.CreateRow(row_idx), HSSFRow)
                    For i1 As Integer = 0 To COL_MARGIN
                        row.CreateCell(i1)
                    Next
                    Dim cell3 As HSSFCell = CType(row.GetCell(0), HSSFCell)
                    cell3.CellStyle = dataStyleD
                    cell3.SetCellValue(dmy)
                    ' 合併 dataStyle
                    setCellDataType(sheet, row_idx, 0, row_idx, COL_MARGIN)
                    row_idx += 1

                    row = CType(sheet.CreateRow(row_idx), HSSFRow)
                    For i1 As Integer = 0 To COL_MARGIN
                        row.CreateCell(i1)
                    Next
                    ' The headers go in columns 0 to 12; the date is in column 2 and the customer
                    ' in column 3. Column 13 gets no header text, even when ckPrnPs adds it.
                    dmy = fw("銷售單號")
                    Dim cell4 As HSSFCell = CType(row.GetCell(0), HSSFCell)
                    cell4.CellStyle = dataStyleF
                    cell4.SetCellValue(dmy)

                    dmy = fw("銷退單號")
                    Dim cell39 As HSSFCell = CType(row.GetCell(1), HSSFCell)
                    cell39.CellStyle = dataStyleF
                    cell39.SetCellValue(dmy)

                    dmy = fw("顧客名稱")
                    Dim cell5 As HSSFCell = CType(row.GetCell(3), HSSFCell)
                    cell5.CellStyle = dataStyleF
                    cell5.SetCellValue(dmy)


                    dmy = fw("日期")
                    Dim cell13 As HSSFCell = CType(row.GetCell(2), HSSFCell)
                    cell13.CellStyle = dataStyleF
                    cell13.SetCellValue(dmy)

                    dmy = fw("打單人員")
                    Dim cell39s As HSSFCell = CType(row.GetCell(4), HSSFCell)
                    cell39s.CellStyle = dataStyleF
                    cell39s.SetCellValue(dmy)


                    dmy = fw("收款方式")
                    Dim cellX50 As HSSFCell = CType(row.GetCell(5), HSSFCell)
                    cellX50.CellStyle = dataStyleF
                    cellX50.SetCellValue(dmy)

                    ' Column 6's label names the ComType selection only when rbC04 is checked and
                    ' a type other than 00003 is selected. In every other case the generic label
                    ' is used.
                    If ComType.SelectedValue <> "" And rbC04.Checked Then
                        If ComType.SelectedValue = "00003" Then
                            dmy = fw("應收帳款")
                        Else
                            dmy = fw("應收 ") & ComType.Text.Trim
                        End If
                    Else
                        dmy = fw("應收帳款")
                    End If

                    Dim cell40 As HSSFCell = CType(row.GetCell(6), HSSFCell)
                    cell40.CellStyle = dataStyleF
                    cell40.SetCellValue(dmy)

                    dmy = fw("應退帳款")
                    Dim cell41 As HSSFCell = CType(row.GetCell(7), HSSFCell)
                    cell41.CellStyle = dataStyleF
                    cell41.SetCellValue(dmy)

                    dmy = fw("應收已結清")
                    Dim cell42 As HSSFCell = CType(row.GetCell(8), HSSFCell)
                    cell42.CellStyle = dataStyleF
                    cell42.SetCellValue(dmy)
                    dmy = fw("應收未結清")
                    Dim cell43 As HSSFCell = CType(row.GetCell(9), HSSFCell)
                    cell43.CellStyle = dataStyleF
                    cell43.SetCellValue(dmy)
                    dmy = fw("應退己結清")
                    Dim cell44 As HSSFCell = CType(row.GetCell(10), HSSFCell)
                    cell44.CellStyle = dataStyleF
                    cell44.SetCellValue(dmy)
                    dmy = fw("應退未結清")
                    Dim cell45 As HSSFCell = CType(row.GetCell(11), HSSFCell)
                    cell45.CellStyle = dataStyleF
                    cell45.SetCellValue(dmy)


                    ' Column 12 holds either the purchase summary (when ckMemo is checked) or
                    ' contact numbers. With ck1 set, the label gains the due-date part that memo1
                    ' later appends after a │ separator.
                    If ckMemo.Checked Then
                        If ck1 Then
                            dmy = fw("購買摘要│收款期限")
                        Else
                            dmy = fw("購買摘要")
                        End If
                    Else
                        If ck1 Then
                            dmy = fw("連絡方式│收款期限")
                        Else
                            dmy = fw("連絡方式")
                        End If
                    End If
                    Dim cell39s1 As HSSFCell = CType(row.GetCell(12), HSSFCell)
                    cell39s1.CellStyle = dataStyleF
                    cell39s1.SetCellValue(dmy)
                    row_idx += 1
                    longCheckMemo = False
                End If

                Dim memo1 As String = ""
                ' With ck1 set, a row is kept only if its due date (C01 plus istop days) is today
                ' or earlier, its Balance is nonzero and C04N is filled. A datei value of -1 drops
                ' the row, and 0 falls back to PuC746 days. Example: C01 ten days ago with istop
                ' 30 gives a due date 20 days ahead, so the row is skipped; with istop 7 the row
                ' fell due three days ago and is kept.
                If ck1 Then
                    Dim istop As Integer = 0
                    If CDBL_X(sdtRS.Rows(ii).Item("datei")) = -1 Then Continue For
                    If CDBL_X(sdtRS.Rows(ii).Item("datei")) = 0 Then
                        istop = PuC746
                    Else
                        istop = CDBL_X(sdtRS.Rows(ii).Item("datei"))
                    End If
                    ' A non-date C01 also drops the row. Dropped rows create no sheet row, add
                    ' nothing to iXt and do not advance ProgressBar1.
                    If IsDate(sdtRS.Rows(ii).Item("C01")) Then
                        If CDBL_X(sdtRS.Rows(ii).Item("Balance")) = 0 Then Continue For
                        Dim dtX As Date = DateAdd(DateInterval.Day, istop, Convert.ToDateTime(sdtRS.Rows(ii).Item("C01")))
                        If dtX > Today Then Continue For
                        If sdtRS.Rows(ii).Item("C04N") & "" = "" Then '應退無收款期限
                            memo1 = ""
                            Continue For
                        Else
                            ' InvariantCulture keeps the slashes in yyyy/MM/dd whatever the
                            ' machine's date separator is.
                            memo1 = "│" & dtX.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
                        End If
                    Else
                        Continue For
                    End If

                End If


                ' Creating every cell up front means the GetCell calls below always return a cell
                ' to style.
                row = CType(sheet.CreateRow(row_idx), HSSFRow)
                For i1 As Integer = 0 To COL_MARGIN
                    row.CreateCell(i1)
                Next
                ' Writing the CDBL_X results back into sdtRS means the iXt additions near the end
                ' of the loop add those results rather than the raw field values. This also
                ' changes the caller's table.
                sdtRS.Rows(ii).Item("C37") = CDBL_X(sdtRS.Rows(ii).Item("C37"))
                sdtRS.Rows(ii).Item("C38") = CDBL_X(sdtRS.Rows(ii).Item("C38"))
                sdtRS.Rows(ii).Item("re1") = CDBL_X(sdtRS.Rows(ii).Item("re1"))
                sdtRS.Rows(ii).Item("re2") = CDBL_X(sdtRS.Rows(ii).Item("re2"))
                sdtRS.Rows(ii).Item("re3") = CDBL_X(sdtRS.Rows(ii).Item("re3"))
                sdtRS.Rows(ii).Item("Balance") = CDBL_X(sdtRS.Rows(ii).Item("Balance"))


                ' Column 5 shows ARType only for rows whose C37 amount is nonzero.
                If CDBL_X(sdtRS.Rows(ii).Item("C37")) = 0 Then
                    It = ""
                Else
                    It = sdtRS.Rows(ii).Item("ARType") & ""
                End If
                Dim cell57 As HSSFCell = CType(row.GetCell(5), HSSFCell)
                cell57.CellStyle = dataStyleA
                cell57.SetCellValue(It)

                Dim tno As String = sdtRS.Rows(ii).Item("A01") & ""
                Dim tno1 As String = sdtRS.Rows(ii).Item("reno") & ""
                Dim d13 As String = sdtRS.Rows(ii).Item("C01") & ""
                Dim cname As String = ""
                Dim phone As String = sdtRS.Rows(ii).Item("C05N") & ""
                ' cname starts with C04N; with ckMemo the two cellphone fields follow on separate
                ' lines. That line count also feeds the row-height calculation.
                If App10.Trim(sdtRS.Rows(ii).Item("C04N") & "") <> "" Then cname = cname & App10.Trim(sdtRS.Rows(ii).Item("C04N") & "")

                If ckMemo.Checked Then
                    If App10.Trim(sdtRS.Rows(ii).Item("cellphone1") & "") <> "" Then cname = cname & vbCrLf & App10.Trim(sdtRS.Rows(ii).Item("cellphone1") & "")
                    If App10.Trim(sdtRS.Rows(ii).Item("cellphone2") & "") <> "" Then cname = cname & vbCrLf & App10.Trim(sdtRS.Rows(ii).Item("cellphone2") & "")
                End If

                ' Columns 0 to 4 and 12 are written here only when A01 is nonblank and differs
                ' from the previous nonblank A01. A row that repeats the preceding A01, or has a
                ' blank A01 after a nonblank one, gets only its amount columns and Ps.
                If bwv <> sdtRS.Rows(ii).Item("A01").ToString.Trim And sdtRS.Rows(ii).Item("A01").ToString.Trim <> "" Then
                    am = ""
                    bwv = sdtRS.Rows(ii).Item("A01").ToString.Trim
                    ' results holds the lines of dt whose trimmed 單號 equals bwv. It is enumerated
                    ' only in the ckMemo branch.
                    Dim results = From myRow In dt
                                  Where myRow("單號").ToString.Trim = bwv
                    If ckMemo.Checked Then
                        For Each row2 As DataRow In results
                            If am <> "" Then
                                am = am & vbCrLf
                            End If
                            ' Each detail line adds one memo line of the form [code]name
                            ' quantity*price=amount, with the numbers as FormatRound renders them.
                            ' A percentage is appended only when the discount is nonblank and not
                            ' exactly 100.
                            am = am & "[" & row2("產品代號").ToString.Trim & "]" & row2("產品名稱").ToString.Trim & " " & FormatRound(row2("數量").ToString.Trim, False, False) & "*" & FormatRound(row2("單價").ToString.Trim, False, False) & "=" & FormatRound(row2("金額").ToString.Trim, False, False)
                            If row2("折扣數").ToString.Trim <> "" Then
                                If CDBL_X(row2("折扣數").ToString.Trim) <> 100 Then
                                    am = am & "(" & FormatRound(row2("折扣數").ToString.Trim, False, False) & "%)"
                                End If
                            End If
                            ' These four values are overwritten on every detail line, so after the
                            ' loop they hold the last matching line's values. When no line
                            ' matches, they keep the values from an earlier order.
                            prs = FormatRound(row2("運費").ToString.Trim, False, False)
                            totamt = FormatRound(row2("折扣金額").ToString.Trim, False, False) '不含運費
                            tratio = FormatRound(row2("未稅額").ToString.Trim, False, False)
                            tratio2 = FormatRound(row2("稅額").ToString.Trim, False, False)
                        Next
                        ' Freight gets its own line when nonzero. In that case the total discount
                        ' follows on the same line after a comma; otherwise the discount gets its
                        ' own line only when it is nonzero.
                        If CDBL_X(prs) <> 0 Then am = am & vbCrLf & fw("運費收入") & ":" & prs
                        If CDBL_X(totamt) <> 0 And CDBL_X(prs) = 0 Then
                            am = am & vbCrLf & fw("總額折扣") & ":" & totamt
                        ElseIf CDBL_X(prs) <> 0 Or CDBL_X(prs) <> 0 Then
                            am = am & "，" & fw("總額折扣") & ":" & totamt
                        End If
                        ' Tax figures appear only when the untaxed amount is nonzero. tratio3 is
                        ' the sum of the two, e.g. 100 untaxed plus 5 tax gives 105.
                        If CDBL_X(tratio) <> 0 Then
                            tratio3 = Convert.ToString(CDBL_X(tratio) + CDBL_X(tratio2))
                            am = am & vbCrLf & fw("未稅額:") & tratio
                            am = am & fw(" 稅額:") & tratio2
                            am = am & fw(" 含稅額:") & tratio3
                        End If
                    Else
                        ' Without ckMemo, the column 12 text is the two cellphone fields joined by
                        ' a space, or just one of them if the other is blank.
                        If App10.Trim(sdtRS.Rows(ii).Item("cellphone1") & "") <> "" Then am = am & App10.Trim(sdtRS.Rows(ii).Item("cellphone1") & "")
                        If App10.Trim(sdtRS.Rows(ii).Item("cellphone2") & "") <> "" Then
                            If am <> "" Then am = am & " "
                            am = am & App10.Trim(sdtRS.Rows(ii).Item("cellphone2") & "")
                        End If
                    End If
                    ' memo1 is the │ due-date suffix from the ck1 filter, or empty when ck1 is
                    ' off.
                    am = am & memo1

                    ' results2 counts the rows of sdtRS whose untrimmed A01 equals bwv, and that
                    ' count picks the branch. Both branches fill columns 0 to 4 and 12 with the
                    ' same styles.
                    Dim results2 = From myRow As DataRow In sdtRS
                                   Where myRow.Field(Of String)("A01") = bwv
                    If results2.Count = 1 Then
                        It = tno
                        Dim cell46 As HSSFCell = CType(row.GetCell(0), HSSFCell)
                        cell46.CellStyle = dataStyleA
                        cell46.SetCellValue(It)
                        It = tno1
                        Dim cell46reno As HSSFCell = CType(row.GetCell(1), HSSFCell)
                        cell46reno.CellStyle = dataStyleA
                        cell46reno.SetCellValue(It)

                        It = d13
                        Dim cell47 As HSSFCell = CType(row.GetCell(2), HSSFCell)
                        cell47.CellStyle = dataStyleA
                        cell47.SetCellValue(It)
                        It = cname
                        Dim cell48 As HSSFCell = CType(row.GetCell(3), HSSFCell)
                        cell48.CellStyle = dataStyleC1
                        cell48.SetCellValue(It)
                        It = phone
                        Dim cell49 As HSSFCell = CType(row.GetCell(4), HSSFCell)
                        cell49.CellStyle = dataStyleC1
                        cell49.SetCellValue(It)
                        It = am
                        Dim cell52 As HSSFCell = CType(row.GetCell(12), HSSFCell)
                        cell52.CellStyle = dataStyleC1
                        cell52.SetCellValue(It)
                        ' The row grows to fit the taller of the memo and customer cells: lmax is
                        ' the larger line count, plus one spare line. For example, 3 memo lines
                        ' and 2 name lines give 4 default heights. DefaultRowHeight is in twips,
                        ' so dividing by 20 gives points (4 * 300 / 20 = 60 if the default were
                        ' 300).
                        If ckMemo.Checked Then
                            Dim Lista() As String = Split(am, vbCrLf)
                            Dim Listd() As String = Split(cname, vbCrLf)
                            Dim lmax As Integer
                            If Lista.Length >= Listd.Length Then
                                lmax = Lista.Length
                            Else
                                lmax = Listd.Length
                            End If
                            If lmax <> 0 AndAlso lmax > 0 Then
                                row.HeightInPoints = ((lmax + 1) * sheet.DefaultRowHeight) / 20
                            End If
                        End If
                    Else
                        It = tno
                        Dim cell46 As HSSFCell = CType(row.GetCell(0), HSSFCell)
                        cell46.CellStyle = dataStyleA
                        cell46.SetCellValue(It)

                        It = tno1
                        Dim cell46r1 As HSSFCell = CType(row.GetCell(1), HSSFCell)
                        cell46r1.CellStyle = dataStyleA
                        cell46r1.SetCellValue(It)

                        It = d13
                        Dim cell47 As HSSFCell = CType(row.GetCell(2), HSSFCell)
                        cell47.CellStyle = dataStyleA
                        cell47.SetCellValue(It)
                        It = cname
                        Dim cell48 As HSSFCell = CType(row.GetCell(3), HSSFCell)
                        cell48.CellStyle = dataStyleC1
                        cell48.SetCellValue(It)
                        It = phone
                        Dim cell49 As HSSFCell = CType(row.GetCell(4), HSSFCell)
                        cell49.CellStyle = dataStyleC1
                        cell49.SetCellValue(It)
                        It = am
                        Dim cell52 As HSSFCell = CType(row.GetCell(12), HSSFCell)
                        cell52.CellStyle = dataStyleC1
                        cell52.SetCellValue(It)
                        If ckMemo.Checked Then
                            Dim Lista() As String = Split(am, vbCrLf)
                            Dim Listd() As String = Split(cname, vbCrLf)
                            Dim lmax As Integer
                            If Lista.Length >= Listd.Length Then
                                lmax = Lista.Length
                            Else
                                lmax = Listd.Length
                            End If

                            If lmax <> 0 AndAlso lmax > 0 Then
                                row.HeightInPoints = ((lmax + 1) * sheet.DefaultRowHeight) / 20
                            End If

                        End If


                    End If

                End If
                ' Rows met before any nonblank A01 (bwv still empty) use the non-wrapping
                ' dataStyleC. With ckMemo their column 12 stays empty; otherwise it shows the
                ' cellphone numbers.
                If bwv = "" Then
                    If ckMemo.Checked Then
                        am = ""
                    Else
                        If App10.Trim(sdtRS.Rows(ii).Item("cellphone1") & "") <> "" Then am = App10.Trim(sdtRS.Rows(ii).Item("cellphone1") & "")
                        If App10.Trim(sdtRS.Rows(ii).Item("cellphone2") & "") <> "" Then
                            If am <> "" Then am = am & " "
                            am = am & App10.Trim(sdtRS.Rows(ii).Item("cellphone2") & "")
                        End If
                    End If

                    It = tno
                    Dim cell46 As HSSFCell = CType(row.GetCell(0), HSSFCell)
                    cell46.CellStyle = dataStyleA
                    cell46.SetCellValue(It)
                    It = tno1
                    Dim cell46reno As HSSFCell = CType(row.GetCell(1), HSSFCell)
                    cell46reno.CellStyle = dataStyleA
                    cell46reno.SetCellValue(It)
                    It = d13
                    Dim cell47 As HSSFCell = CType(row.GetCell(2), HSSFCell)
                    cell47.CellStyle = dataStyleA
                    cell47.SetCellValue(It)
                    It = cname
                    Dim cell48 As HSSFCell = CType(row.GetCell(3), HSSFCell)
                    cell48.CellStyle = dataStyleC
                    cell48.SetCellValue(It)
                    It = phone
                    Dim cell49 As HSSFCell = CType(row.GetCell(4), HSSFCell)
                    cell49.CellStyle = dataStyleC
                    cell49.SetCellValue(It)
                    It = am
                    Dim cell52 As HSSFCell = CType(row.GetCell(12), HSSFCell)
                    cell52.CellStyle = dataStyleC
                    cell52.SetCellValue(It)
                End If
                ' Columns 6 to 11 take C37, re1, C38, Balance, re2 and re3 in that order, and iXt
                ' uses the same indices for their totals.
                It = CDBL_X(sdtRS.Rows(ii).Item("C37"))
                Dim cell61 As HSSFCell = CType(row.GetCell(6), HSSFCell)
                cell61.CellStyle = dataStyleN
                cell61.SetCellValue(FormatRound(It, False, False))
                It = CDBL_X(sdtRS.Rows(ii).Item("re1"))
                Dim cell64 As HSSFCell = CType(row.GetCell(7), HSSFCell)
                cell64.CellStyle = dataStyleN
                cell64.SetCellValue(FormatRound(It, False, False))
                It = CDBL_X(sdtRS.Rows(ii).Item("C38"))
                Dim cell62 As HSSFCell = CType(row.GetCell(8), HSSFCell)
                cell62.CellStyle = dataStyleN
                cell62.SetCellValue(FormatRound(It, False, False))
                It = CDBL_X(sdtRS.Rows(ii).Item("Balance"))
                Dim cell63 As HSSFCell = CType(row.GetCell(9), HSSFCell)
                cell63.CellStyle = dataStyleN
                cell63.SetCellValue(FormatRound(It, False, False))
                It = CDBL_X(sdtRS.Rows(ii).Item("re2"))
                Dim cell65 As HSSFCell = CType(row.GetCell(10), HSSFCell)
                cell65.CellStyle = dataStyleN
                cell65.SetCellValue(FormatRound(It, False, False))
                It = CDBL_X(sdtRS.Rows(ii).Item("re3"))
                Dim cell66 As HSSFCell = CType(row.GetCell(11), HSSFCell)
                cell66.CellStyle = dataStyleN
                cell66.SetCellValue(FormatRound(It, False, False))

                ' Column 13 exists only when ckPrnPs is checked, matching COL_MARGIN = 13.
                If ckPrnPs.Checked Then
                    It = App10.Trim(sdtRS.Rows(ii).Item("Ps") & "")
                    Dim cell55 As HSSFCell = CType(row.GetCell(13), HSSFCell)
                    cell55.CellStyle = dataStyleC
                    cell55.SetCellValue(It)
                End If

                ' These running totals add the values written back into sdtRS at the top of this
                ' row's processing.
                iXt(6) += sdtRS.Rows(ii).Item("C37")
                iXt(7) += sdtRS.Rows(ii).Item("re1")
                iXt(8) += sdtRS.Rows(ii).Item("C38")
                iXt(9) += sdtRS.Rows(ii).Item("Balance")
                iXt(10) += sdtRS.Rows(ii).Item("re2")
                iXt(11) += sdtRS.Rows(ii).Item("re3")
                row_idx += 1
                ' ProgressBar1 advances once per written row. Calling DoEvents every tenth row
                ' lets the form repaint during long exports.
                Me.ProgressBar1.Value += 1
                If Me.ProgressBar1.Value Mod 10 = 0 Then
                    Application.DoEvents()
                End If
            Next
            ' The totals row follows the last data row directly. Every cell first gets the
            ' top-bordered dataStyleG, and then columns 6 to 11 switch to dataStyleH for the sums.
            row = CType(sheet.CreateRow(row_idx), HSSFRow)
            For i1 As Integer = 0 To COL_MARGIN
                Dim cell As HSSFCell = row.CreateCell(i1)
                cell.CellStyle = dataStyleG
            Next
            Dim cellc As HSSFCell = CType(row.GetCell(4), HSSFCell)
            cellc.CellStyle = dataStyleG
            cellc.SetCellValue(fw("合  計 :"))
            Dim cell2c As HSSFCell = CType(row.GetCell(6), HSSFCell)
            cell2c.CellStyle = dataStyleH
            cell2c.SetCellValue(FormatRound(iXt(6), False, False))
            Dim cell3c As HSSFCell = CType(row.GetCell(7), HSSFCell)
            cell3c.CellStyle = dataStyleH
            cell3c.SetCellValue(FormatRound(iXt(7), False, False))
            Dim cell4c As HSSFCell = CType(row.GetCell(8), HSSFCell)
            cell4c.CellStyle = dataStyleH
            cell4c.SetCellValue(FormatRound(iXt(8), False, False))
            Dim cell5c As HSSFCell = CType(row.GetCell(9), HSSFCell)
            cell5c.CellStyle = dataStyleH
            cell5c.SetCellValue(FormatRound(iXt(9), False, False))
            Dim cell6c As HSSFCell = CType(row.GetCell(10), HSSFCell)
            cell6c.CellStyle = dataStyleH
            cell6c.SetCellValue(FormatRound(iXt(10), False, False))
            Dim cell7c As HSSFCell = CType(row.GetCell(11), HSSFCell)
            cell7c.CellStyle = dataStyleH
            cell7c.SetCellValue(FormatRound(iXt(11), False, False))
            Dim cell8c As HSSFCell = CType(row.GetCell(12), HSSFCell)
            cell8c.CellStyle = dataStyleH
            Dim str2 As String = fw("未結清統計:")
            ' Column 12 shows iXt(9) + iXt(11), the Balance and re3 totals; for example, 1200 and
            ' 300 give 1500.
            Dim str3 As Double = CDBL_X(iXt(9)) + CDBL_X(iXt(11))
            cell8c.SetCellValue(str2 & FormatRound(str3.ToString, False, False))
            ' Advancing by two leaves a blank row before the sign-off row. That row is created
            ' even when ckPrnSign is off, but it then stays empty.
            row_idx += 2
            row = CType(sheet.CreateRow(row_idx), HSSFRow)
            dmy = ""
            dmy = dmy & fw("審    核 ______________") & Space(4)
            dmy = dmy & fw("製    表 ______________") & Space(4)
            dmy = dmy & fw("簽    收 ______________")
            If ckPrnSign.Checked Then
                ' The sign-off text spans two rows, row_idx to row_idx + 1, across columns 0 to
                ' COL_MARGIN.
                Dim cell8ci As HSSFCell = CType(row.CreateCell(0), HSSFCell)
                cell8ci.CellStyle = dataStyleC2
                cell8ci.SetCellValue(dmy)
                ' 合併 dataStyle
                setCellDataType(sheet, row_idx, 0, row_idx + 1, COL_MARGIN)
            End If

            ' Widths are in 1/256 of a character, so 15 * 256 is about fifteen characters wide.
            sheet.SetColumnWidth(0, 15 * 256)
            sheet.SetColumnWidth(1, 11 * 256)
            sheet.SetColumnWidth(2, 9 * 256)
            sheet.SetColumnWidth(3, 13 * 256)
            ' With no ComboC05 selection, column 4 (C05N) is hidden by a zero width, although its
            ' values are still written.
            If ComboC05.SelectedValue = "" Then
                sheet.SetColumnWidth(4, 0 * 256)
            Else
                sheet.SetColumnWidth(4, 11 * 256)
            End If
            sheet.SetColumnWidth(5, 11 * 256)
            sheet.SetColumnWidth(6, 11 * 256)
            sheet.SetColumnWidth(7, 11 * 256)
            sheet.SetColumnWidth(8, 12 * 256)
            sheet.SetColumnWidth(9, 12 * 256)
            sheet.SetColumnWidth(10, 12 * 256)
            sheet.SetColumnWidth(11, 12 * 256)
            ' The memo column is widened to 41 characters when it carries multi-line purchase
            ' summaries.
            If ckMemo.Checked Then
                sheet.SetColumnWidth(12, 41 * 256)
            Else
                sheet.SetColumnWidth(12, 19 * 256)
            End If

            ' FitWidth and FitHeight are set, but with FitToPage False the printout uses the 100
            ' percent Scale, in landscape and centred horizontally.
            sheet.PrintSetup.PaperSize = 9
            sheet.PrintSetup.Landscape = True
            sheet.VerticallyCenter = False
            sheet.HorizontallyCenter = True
            sheet.PrintSetup.FitWidth = 1
            sheet.PrintSetup.FitHeight = 1
            sheet.FitToPage = False
            sheet.PrintSetup.Scale = 100
            sheet.DisplayGridlines = True
            sheet.IsPrintGridlines = True
            ' The workbook is serialised into memory first and then copied to disk in a single
            ' write.
            wb.Write(ms)
            ms.Flush()
            ms.Position = 0
            Dim buf() As Byte = ms.ToArray()
            ' The name is the current time down to the millisecond, so exports made in different
            ' milliseconds get different files. The TEMP folder under Apppath must already exist,
            ' or the FileStream constructor throws.
            Dim excelFilePath As String = Apppath & String.Format("\TEMP\{0}.xls", Strings.Format(Now, "yyyyMMddHHmmssfff"))
            Dim fs As New FileStream(excelFilePath, FileMode.Create)
            fs.Write(buf, 0, buf.Length)
            fs.Flush()
            fs.Close()
            Dim tmess As String = ""
            ' A failed open becomes an error that carries tmess as Err.Description, which the
            ' Catch below shows.
            If Not pub_open_prnExcel(X1, excelFilePath, tmess) Then
                Err.Description = tmess : Err.Raise(1)
            End If
        Catch ex As Exception
            ' Err.Description holds the caught exception's message, or tmess when the open failed.
            MsgBox(Err.Description)
        Finally
            ' X1 is released in every outcome, including when an exception occurred before
            ' pub_open_prnExcel was reached.
            Runtime.InteropServices.Marshal.ReleaseComObject(X1)
        End Try
    End Sub

End Class
