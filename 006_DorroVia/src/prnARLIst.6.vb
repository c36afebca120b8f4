Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF
Imports NPOI.HSSF.UserModel.HSSFCellStyle
Imports VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment
Imports NPOI.SS.UserModel
Imports System.Management
Imports System.Web
Imports System.Data.SqlClient
Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads sdtRS and writes normalized numbers back into its C37, C38, re1, re2, re3 and Balance
    ''' cells, so the caller's table is changed. dt must have the detail columns read in the memo
    ''' branch, and sdtRS must have a 銷售單號 column for the group count. Errors are shown in a message
    ''' box rather than passed to the caller.
    ''' </summary>
    Private Sub open_excel_cus_new(ByRef sdtRS As DataTable, ByRef cTitle1 As String, ByRef cTitle As String, ByVal dt As DataTable)
        ' Running totals indexed by sheet column. Only slots 6 to 11 are used, and each matches
        ' the column whose total it holds.
        Dim sT As Double() = New Double(12) {}
        ' A01 value of the group being written. A row whose trimmed A01 differs from this and is
        ' not blank starts a new group.
        Dim C28 As String = ""
        Dim X7 As Integer
        Dim Alls As String
        ' C30, C31, C37 and C38 keep freight, discount, pre-tax amount and tax from the detail
        ' rows, and C32 their taxed sum. CT holds the "│due date" suffix built in ck1 mode.
        Dim C30, C31, C37, C38, C32, CT As String
        C30 = "" : C31 = "" : C37 = "" : C38 = "" : C32 = ""
        ' Set on entry and cleared once the title and header rows are written, so those rows
        ' appear at most once, ahead of the first data row.
        Dim bfst As Boolean = True
        ' Text for column 12 of the current group: detail lines in memo mode, otherwise phone
        ' numbers, in either case followed by CT.
        Dim C29 As String = ""

        Try
            Dim X1numrow As Integer = 0
            ' cuL is the last column index that gets a cell in each row. The value 13 adds column
            ' 13 for the Ps remark when ckPrnPs is checked.
            Dim cuL As Integer = 13
            If ckPrnPs.Checked = True Then
                cuL = 13
            Else
                cuL = 12
            End If
            ' The workbook is built in memory and written out only after every row is done.
            Dim wb = New HSSFWorkbook
            Dim ms As New MemoryStream
            Dim sheet As HSSFSheet = wb.CreateSheet()
            Dim fontA As HSSFFont = wb.CreateFont()
            Dim fontC As HSSFFont = wb.CreateFont()
            Dim fontE As HSSFFont = wb.CreateFont()
            Dim fontF As HSSFFont = wb.CreateFont()
            Call fun_excel_font(fontA, 10, False, 0)
            Call fun_excel_font(fontC, 10, True, 0)
            Call fun_excel_font(fontE, 12, True, 0)
            Call fun_excel_font(fontF, 14, True, 0)
            Dim styleA As ICellStyle = wb.CreateCellStyle()
            Dim styleC As ICellStyle = wb.CreateCellStyle()
            Dim StyleI As ICellStyle = wb.CreateCellStyle()
            Dim StyleJ As ICellStyle = wb.CreateCellStyle()
            Dim StyleK As ICellStyle = wb.CreateCellStyle()
            Dim StyleF As ICellStyle = wb.CreateCellStyle()
            Dim StyleP As ICellStyle = wb.CreateCellStyle()
            Dim Style10 As ICellStyle = wb.CreateCellStyle()
            Dim StyleL As ICellStyle = wb.CreateCellStyle()
            Dim StyleA2 As ICellStyle = wb.CreateCellStyle()
            Dim StyleO As ICellStyle = wb.CreateCellStyle()
            Dim StyleA3 As ICellStyle = wb.CreateCellStyle()
            ' StyleA2 and StyleA3 get their number format from FormatData through this format
            ' table. StyleA3 adds a top border for the totals row.
            Dim fmt As HSSFDataFormat = wb.CreateDataFormat()
            ' StyleJ (centered, 14 pt bold) is used for the two title rows and the signature line.
            ' StyleK (left, 12 pt bold) is used for the date and filter lines.
            StyleJ.VerticalAlignment = VerticalAlignment.Center
            StyleJ.Alignment = HorizontalAlignment.Center
            StyleJ.SetFont(fontF)
            StyleK.VerticalAlignment = VerticalAlignment.Center
            StyleK.Alignment = HorizontalAlignment.Left
            StyleK.SetFont(fontE)

            ' Heading style with top and bottom borders.
            styleC.BorderTop = BorderStyle.Thin
            styleC.BorderBottom = BorderStyle.Thin
            styleC.VerticalAlignment = VerticalAlignment.Center
            styleC.Alignment = HorizontalAlignment.Center
            styleC.SetFont(fontC)

            ' StyleI has only a top border. It is applied to every cell of the totals row so the
            ' border runs across the full width.
            StyleI.BorderTop = BorderStyle.Thin
            StyleI.VerticalAlignment = VerticalAlignment.Center
            StyleI.Alignment = HorizontalAlignment.Center
            StyleI.SetFont(fontC)

            styleA.VerticalAlignment = VerticalAlignment.Center
            styleA.Alignment = HorizontalAlignment.Center
            styleA.SetFont(fontA)

            StyleP.VerticalAlignment = VerticalAlignment.Center
            StyleP.Alignment = HorizontalAlignment.Left
            StyleP.SetFont(fontA)

            StyleL.VerticalAlignment = VerticalAlignment.Center
            StyleL.Alignment = HorizontalAlignment.Left
            StyleL.WrapText = True
            StyleL.SetFont(fontA)

            ' Style10 is set up but not assigned to any cell in this method.
            Style10.VerticalAlignment = VerticalAlignment.Center
            Style10.Alignment = HorizontalAlignment.Right
            Style10.SetFont(fontA)

            StyleA2.VerticalAlignment = VerticalAlignment.Center
            StyleA2.Alignment = HorizontalAlignment.Center
            StyleA2.SetFont(fontA)
            StyleA2.DataFormat = fmt.GetFormat(FormatData)

            StyleA3.BorderTop = BorderStyle.Thin
            StyleA3.VerticalAlignment = VerticalAlignment.Center
            StyleA3.Alignment = HorizontalAlignment.Center
            StyleA3.SetFont(fontA)
            StyleA3.DataFormat = fmt.GetFormat(FormatData)

            ' Row 0 is created before the loop. With no rows in sdtRS, no title or header rows are
            ' written and the totals row is written at row 0.
            Dim row = sheet.CreateRow(X1numrow)
            For X7 = 0 To sdtRS.Rows.Count - 1
                ' Header block. It runs inside the loop, at the first iteration, so it is written
                ' even when ck1 later skips every data row.
                If bfst Then
                    ' All cells from 0 to cuL are created first because the code below fetches
                    ' them with GetCell, which would return Nothing for a cell that was never
                    ' created.
                    For iX As Integer = 0 To cuL
                        Dim cell = row.CreateCell(iX)
                    Next
                    Dim CellC1 As HSSFCell = row.GetCell(0)
                    CellC1.CellStyle = StyleJ
                    CellC1.SetCellValue(cTitle1)
                    ' setCellDataType is called with the title row spanning columns 0 to cuL. The
                    ' same call follows each full-width line below.
                    Call setCellDataType(sheet, X1numrow, 0, X1numrow, cuL)

                    X1numrow = X1numrow + 1

                    row = sheet.CreateRow(X1numrow)
                    For iX As Integer = 0 To cuL
                        Dim cell = row.CreateCell(iX)
                    Next
                    Dim Cell1 As HSSFCell = row.GetCell(0)
                    Cell1.CellStyle = StyleJ
                    Cell1.SetCellValue(cTitle)
                    Call setCellDataType(sheet, X1numrow, 0, X1numrow, cuL)

                    X1numrow = X1numrow + 1

                    ' When PuC109 is "B", the warehouse from ComboWarehouse is left out of the
                    ' print-date line.
                    If PuC109 = "B" Then
                        Alls = fw("列印日期:") & Cdays()
                    Else
                        Alls = fw("列印日期:") & Cdays() & fw(" 據點:") & ComboWarehouse.Text
                    End If

                    row = sheet.CreateRow(X1numrow)
                    For iX As Integer = 0 To cuL
                        Dim cell = row.CreateCell(iX)
                    Next
                    Dim Cell2 As HSSFCell = row.GetCell(0)
                    Cell2.CellStyle = StyleK
                    Cell2.SetCellValue(Alls)
                    Call setCellDataType(sheet, X1numrow, 0, X1numrow, cuL)

                    X1numrow = X1numrow + 1

                    ' Each filter (customer, vendor, keyword) is appended only when its text box
                    ' is non-blank. With none set, the line is just the date range.
                    Dim all = ""
                    If txtC04.Text.Trim = "" Then
                        all = all & ""
                    Else
                        all = all & fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim & ""
                    End If
                    If txtC02.Text.Trim = "" Then
                        all = all & ""
                    Else
                        all = all & fw("，廠商: [") & txtC02.Text.Trim & "] " & LabC02.Text.Trim & ""
                    End If
                    If txtKW.Text.Trim = "" Then
                        all = all & ""
                    Else
                        all = all & fw("，關鍵字: ") & txtKW.Text.Trim & ""
                    End If
                    Alls = fw("日期區間:") & TxtDay1.Text & "~" & TxtDay2.Text & all
                    row = sheet.CreateRow(X1numrow)
                    For iX As Integer = 0 To cuL
                        Dim cell = row.CreateCell(iX)
                    Next
                    Dim Cell5 As HSSFCell = row.GetCell(0)
                    Cell5.CellStyle = StyleK
                    Cell5.SetCellValue(Alls)
                    Call setCellDataType(sheet, X1numrow, 0, X1numrow, cuL)

                    X1numrow = X1numrow + 1

                    ' Column headings. Cells are chosen by index, so "日期" lands in column 2 and
                    ' "顧客名稱" in column 3 even though they are written in the other order.
                    row = sheet.CreateRow(X1numrow)
                    For iX As Integer = 0 To cuL
                        Dim cell = row.CreateCell(iX)
                    Next

                    Alls = fw("銷售單號")
                    Dim Cell7 As HSSFCell = row.GetCell(0)
                    Cell7.CellStyle = styleC
                    Cell7.SetCellValue(Alls)

                    Alls = fw("銷退單號")
                    Dim Cell80 As HSSFCell = row.GetCell(1)
                    Cell80.CellStyle = styleC
                    Cell80.SetCellValue(Alls)

                    Alls = fw("顧客名稱")
                    Dim Cell8 As HSSFCell = row.GetCell(3)
                    Cell8.CellStyle = styleC
                    Cell8.SetCellValue(Alls)

                    Alls = fw("日期")
                    Dim Cell6 As HSSFCell = row.GetCell(2)
                    Cell6.CellStyle = styleC
                    Cell6.SetCellValue(Alls)

                    Alls = fw("打單人員")
                    Dim Cell3 As HSSFCell = row.GetCell(4)
                    Cell3.CellStyle = styleC
                    Cell3.SetCellValue(Alls)

                    Alls = fw("收款方式")
                    Dim Cell34 As HSSFCell = row.GetCell(5)
                    Cell34.CellStyle = styleC
                    Cell34.SetCellValue(Alls)

                    ' The column 6 heading shows the ComType text only when a type is selected,
                    ' rbC04 is checked and the value is not "00003".
                    If ComType.SelectedValue <> "" And rbC04.Checked = True Then
                        If ComType.SelectedValue = "00003" Then
                            Alls = fw("應收帳款")
                        Else
                            Alls = fw("應收 ") & ComType.Text.Trim
                        End If
                    Else
                        Alls = fw("應收帳款")
                    End If

                    Dim Cell33 As HSSFCell = row.GetCell(6)
                    Cell33.CellStyle = styleC
                    Cell33.SetCellValue(Alls)

                    Alls = fw("應退帳款")
                    Dim Cell37 As HSSFCell = row.GetCell(7)
                    Cell37.CellStyle = styleC
                    Cell37.SetCellValue(Alls)

                    Alls = fw("應收已結清")
                    Dim Cell40 As HSSFCell = row.GetCell(8)
                    Cell40.CellStyle = styleC
                    Cell40.SetCellValue(Alls)

                    Alls = fw("應收未結清")
                    Dim Cell41 As HSSFCell = row.GetCell(9)
                    Cell41.CellStyle = styleC
                    Cell41.SetCellValue(Alls)

                    Alls = fw("應退己結清")
                    Dim Cell38 As HSSFCell = row.GetCell(10)
                    Cell38.CellStyle = styleC
                    Cell38.SetCellValue(Alls)

                    Alls = fw("應退未結清")
                    Dim Cell39 As HSSFCell = row.GetCell(11)
                    Cell39.CellStyle = styleC
                    Cell39.SetCellValue(Alls)

                    ' The column 12 heading follows the content mode: memo detail or contact when
                    ' ckMemo is unchecked. In ck1 mode it adds a due-date caption after "│".
                    If ckMemo.Checked = True Then
                        If ck1 = True Then
                            Alls = fw("購買摘要│收款期限")
                        Else
                            Alls = fw("購買摘要")
                        End If
                    Else
                        If ck1 = True Then
                            Alls = fw("連絡方式│收款期限")
                        Else
                            Alls = fw("連絡方式")
                        End If
                    End If
                    Dim Cell35 As HSSFCell = row.GetCell(12)
                    Cell35.CellStyle = styleC
                    Cell35.SetCellValue(Alls)

                    X1numrow = X1numrow + 1

                    ' Cleared here so the header block never runs again for later rows.
                    bfst = False
                End If
                CT = ""

                ' ck1 mode lists only overdue open items. A row is skipped when datei is -1, C01
                ' is not a date, Balance is zero, the due date is after today, or C04N is blank.
                ' Skipped rows write no sheet row, add nothing to the totals and do not advance
                ' the progress bar.
                If ck1 = True Then
                    Dim dbShw As Integer = 0
                    ' The day offset comes from datei. A datei of 0 falls back to PuC746. Example:
                    ' with datei 0 and PuC746 = 30, the due date is C01 plus 30 days.
                    If CDBL_X(sdtRS.Rows(X7).Item("datei")) = -1 Then
                        Continue For
                    ElseIf CDBL_X(sdtRS.Rows(X7).Item("datei")) = 0 Then
                        dbShw = PuC746
                    Else
                        dbShw = CDBL_X(sdtRS.Rows(X7).Item("datei"))
                    End If
                    Dim kN As DateTime
                    If IsDate(sdtRS.Rows(X7).Item("C01")) = False OrElse CDBL_X(sdtRS.Rows(X7).Item("Balance")) = 0 Then
                        Continue For
                    End If
                    ' Due date = C01 plus dbShw days. A row is kept only when this date is today
                    ' or earlier.
                    kN = DateAdd(DateInterval.Day, dbShw, [Convert].ToDateTime(sdtRS.Rows(X7).Item("C01")))
                    If kN > Today Then
                        Continue For
                    End If
                    ' The kept due date is formatted yyyy/MM/dd with the invariant culture so the
                    ' separators do not depend on the machine's locale. It is prefixed with "│"
                    ' for the column 12 text.
                    If sdtRS.Rows(X7).Item("C04N") & "" = "" Then
                        CT = ""
                        Continue For
                    Else
                        CT = "│" & kN.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                    End If
                End If

                ' One sheet row per kept source row. Its cells are all created up front, as in the
                ' header rows.
                Dim row9 = sheet.CreateRow(X1numrow)
                For iX As Integer = 0 To cuL
                    Dim cell = row9.CreateCell(iX)
                Next
                ' The converted numbers are stored back into sdtRS so that the sT additions
                ' further down, which read these cells directly, add numbers.
                sdtRS.Rows(X7).Item("C37") = CDBL_X(sdtRS.Rows(X7).Item("C37"))
                sdtRS.Rows(X7).Item("C38") = CDBL_X(sdtRS.Rows(X7).Item("C38"))

                sdtRS.Rows(X7).Item("re1") = CDBL_X(sdtRS.Rows(X7).Item("re1"))
                sdtRS.Rows(X7).Item("re2") = CDBL_X(sdtRS.Rows(X7).Item("re2"))
                sdtRS.Rows(X7).Item("re3") = CDBL_X(sdtRS.Rows(X7).Item("re3"))

                sdtRS.Rows(X7).Item("Balance") = CDBL_X(sdtRS.Rows(X7).Item("Balance"))
                ' The payment method (ARType) is shown only when C37 is non-zero.
                If CDBL_X(sdtRS.Rows(X7).Item("C37")) = 0 Then
                    Alls = ""
                Else
                    Alls = sdtRS.Rows(X7).Item("ARType") & ""
                End If
                Dim Cell34_1 As HSSFCell = row9.GetCell(5)
                Cell34_1.CellStyle = styleA
                Cell34_1.SetCellValue(Alls)

                ' U0, U1 and U3 are the A01, reno and C01 texts. U4 is the customer name, plus
                ' phones on new lines in memo mode. U5 is C05N.
                Dim U0, U1, U3, U4, U5 As String
                U0 = sdtRS.Rows(X7).Item("A01") & ""
                U1 = sdtRS.Rows(X7).Item("reno") & ""
                U3 = sdtRS.Rows(X7).Item("C01") & ""
                U4 = ""
                U5 = sdtRS.Rows(X7).Item("C05N") & ""

                If Fun_App10.Trim(sdtRS.Rows(X7).Item("C04N") & "") <> "" Then
                    U4 = U4 & Fun_App10.Trim(sdtRS.Rows(X7).Item("C04N") & "")
                End If
                ' In memo mode the phones go under the name in column 3. In the other mode they
                ' are put into column 12 instead.
                If ckMemo.Checked = True Then
                    If Fun_App10.Trim(sdtRS.Rows(X7).Item("cellphone1") & "") <> "" Then
                        U4 = U4 & vbCrLf & Fun_App10.Trim(sdtRS.Rows(X7).Item("cellphone1") & "")
                    End If
                    If Fun_App10.Trim(sdtRS.Rows(X7).Item("cellphone2") & "") <> "" Then
                        U4 = U4 & vbCrLf & Fun_App10.Trim(sdtRS.Rows(X7).Item("cellphone2") & "")
                    End If
                End If

                ' Entered only on the first row of a new non-blank A01 run. Later rows with the
                ' same A01 skip this block and leave columns 0 to 4 and 12 empty, so group details
                ' appear once.
                If C28 <> sdtRS.Rows(X7).Item("A01").ToString.Trim And sdtRS.Rows(X7).Item("A01").ToString.Trim <> "" Then
                    C29 = ""
                    C28 = sdtRS.Rows(X7).Item("A01").ToString.Trim

                    ' Detail rows of dt for this A01 are found by matching their 銷售單號 to C28.
                    Dim row_x = From rw As DataRow In dt
                                Where rw.Item("銷售單號") = C28

                    ' Memo text gets one line per detail row: "[code]name qty*price=amount", plus
                    ' "(n%)" when a discount is given and is not 100. Example: 2*50=100 at 90
                    ' gives "…2*50=100(90%)".
                    If ckMemo.Checked = True Then
                        C30 = CInt(0) : C31 = CInt(0) : C37 = CInt(0) : C38 = CInt(0)
                        For Each row_xx As DataRow In row_x
                            If C29 <> "" Then C29 = C29 & vbCrLf
                            C29 = C29 & "[" & row_xx("產品代號").ToString.Trim & "]" & row_xx("產品名稱").ToString.Trim & " " & FormatRound(row_xx("數量").ToString.Trim, False, False) & "*" & FormatRound(row_xx("單價").ToString.Trim, False, False) & "=" & FormatRound(row_xx("金額").ToString.Trim, False, False)
                            If row_xx("折扣數").ToString.Trim <> "" Then
                                If CDBL_X(row_xx("折扣數").ToString.Trim) <> 100 Then
                                    C29 = C29 & "(" & FormatRound(row_xx("折扣數").ToString.Trim, False, False) & "%)"
                                End If
                            End If

                            ' These are overwritten on every detail row, so the freight, discount,
                            ' pre-tax and tax figures come from the last matching detail row. They
                            ' start at zero when no detail row matches.
                            C30 = FormatRound(row_xx("運費").ToString.Trim, False, False)
                            C31 = FormatRound(row_xx("折扣金額").ToString.Trim, False, False)
                            C37 = FormatRound(row_xx("未稅額").ToString.Trim, False, False)
                            C38 = FormatRound(row_xx("稅額").ToString.Trim, False, False)
                        Next
                        If CDBL_X(C30) <> 0 Then
                            C29 = C29 & vbCrLf & fw("運費收入") & ":" & C30
                        End If
                        ' A total discount goes on its own line when there is no freight line.
                        ' Otherwise it is appended to the freight line after "，".
                        If CDBL_X(C31) <> 0 And CDBL_X(C30) = 0 Then
                            C29 = C29 & vbCrLf & fw("總額折扣") & ":" & C31
                        ElseIf CDBL_X(C31) <> 0 And CDBL_X(C30) <> 0 Then
                            C29 = C29 & "，" & fw("總額折扣") & ":" & C31
                        End If
                        ' The taxed amount is pre-tax plus tax. Example: C37 = 1000 and C38 = 50
                        ' give a line ending " 含稅額:1050".
                        If CDBL_X(C37) <> 0 Then
                            C32 = Convert.ToString(CDBL_X(C37) + CDBL_X(C38))
                            C29 = C29 & vbCrLf & fw("未稅額:") & C37
                            C29 = C29 & fw(" 稅額:") & C38
                            C29 = C29 & fw(" 含稅額:") & C32
                        End If
                    Else
                        ' Without memo mode, column 12 holds cellphone1 and cellphone2 joined by a
                        ' single space.
                        If Fun_App10.Trim(sdtRS.Rows(X7).Item("cellphone1") & "") <> "" Then
                            C29 = C29 & Fun_App10.Trim(sdtRS.Rows(X7).Item("cellphone1") & "")
                        End If
                        If Fun_App10.Trim(sdtRS.Rows(X7).Item("cellphone2") & "") <> "" Then
                            If C29 <> "" Then C29 = C29 & " "
                            C29 = C29 & Fun_App10.Trim(sdtRS.Rows(X7).Item("cellphone2") & "")
                        End If
                    End If
                    ' In ck1 mode the due-date suffix follows the memo or phone text. In other
                    ' modes CT is empty.
                    C29 = C29 & CT

                    ' Counts sdtRS rows whose 銷售單號 equals the current group's A01. Both outcomes
                    ' write the same cells with the same styles.
                    If (From rw As DataRow In sdtRS
                        Where rw.Item("銷售單號") = C28).Count = 1 Then
                        Alls = U0
                        Dim Cell As HSSFCell = row9.GetCell(0)
                        Cell.CellStyle = styleA
                        Cell.SetCellValue(Alls)

                        Alls = U1
                        Dim Cell81 As HSSFCell = row9.GetCell(1)
                        Cell81.CellStyle = styleA
                        Cell81.SetCellValue(Alls)

                        Alls = U3
                        Dim Cell1 As HSSFCell = row9.GetCell(2)
                        Cell1.CellStyle = styleA
                        Cell1.SetCellValue(Alls)

                        Alls = U4
                        Dim Cell14 As HSSFCell = row9.GetCell(3)
                        Cell14.CellStyle = StyleL
                        Cell14.SetCellValue(Alls)

                        Alls = U5
                        Dim Cell15 As HSSFCell = row9.GetCell(4)
                        Cell15.CellStyle = StyleL
                        Cell15.SetCellValue(Alls)

                        Alls = C29
                        Dim Cell11_1 As HSSFCell = row9.GetCell(12)
                        Cell11_1.CellStyle = StyleL
                        Cell11_1.SetCellValue(Alls)

                        ' Row height is sized from the longer of the memo text and the name/phone
                        ' text, counted in lines.
                        If ckMemo.Checked = True Then
                            Dim row_c() = Split(C29, vbCrLf)
                            Dim row_cphone() = Split(U4, vbCrLf)
                            Dim X6 As Integer
                            If row_c.Length >= row_cphone.Length Then
                                X6 = row_c.Length
                            Else
                                X6 = row_cphone.Length
                            End If
                            If X6 <> 0 Then
                                ' Height in points is (lines + 1) × DefaultRowHeight / 15.
                                ' Example: with DefaultRowHeight 255 and three lines, (3 + 1) ×
                                ' 255 / 15 = 68 points.
                                If X6 > 0 Then row9.HeightInPoints = (((X6 + 1) * sheet.DefaultRowHeight / 15))
                            End If
                        End If
                    Else
                        Alls = U0
                        Dim Cell As HSSFCell = row9.GetCell(0)
                        Cell.CellStyle = styleA
                        Cell.SetCellValue(Alls)

                        Alls = U1
                        Dim Cell81 As HSSFCell = row9.GetCell(1)
                        Cell81.CellStyle = styleA
                        Cell81.SetCellValue(Alls)

                        Alls = U3
                        Dim Cell1 As HSSFCell = row9.GetCell(2)
                        Cell1.CellStyle = styleA
                        Cell1.SetCellValue(Alls)

                        Alls = U4
                        Dim Cell14 As HSSFCell = row9.GetCell(3)
                        Cell14.CellStyle = StyleL
                        Cell14.SetCellValue(Alls)

                        Alls = U5
                        Dim Cell15 As HSSFCell = row9.GetCell(4)
                        Cell15.CellStyle = StyleL
                        Cell15.SetCellValue(Alls)

                        Alls = C29
                        Dim Cell11_1 As HSSFCell = row9.GetCell(12)
                        Cell11_1.CellStyle = StyleL
                        Cell11_1.SetCellValue(Alls)

                        If ckMemo.Checked = True Then
                            Dim row_c() = Split(C29, vbCrLf)
                            Dim row_cphone() = Split(U4, vbCrLf)
                            Dim X6 As Integer
                            If row_c.Length >= row_cphone.Length Then
                                X6 = row_c.Length
                            Else
                                X6 = row_cphone.Length
                            End If
                            If X6 <> 0 Then
                                If X6 > 0 Then row9.HeightInPoints = (((X6 + 1) * sheet.DefaultRowHeight / 15))
                            End If
                        End If
                    End If
                End If

                ' Runs only while no non-blank A01 has been reached yet, so leading rows with a
                ' blank A01 still get their own text cells. Styled left-aligned without wrapping
                ' (StyleP).
                If C28 = "" Then
                    If ckMemo.Checked = True Then
                        ' In memo mode these rows have no detail lines to show, so column 12 is
                        ' cleared.
                        C29 = ""
                    Else
                        If Fun_App10.Trim(sdtRS.Rows(X7).Item("cellphone1") & "") <> "" Then
                            C29 = Fun_App10.Trim(sdtRS.Rows(X7).Item("cellphone1") & "")
                        End If
                        If Fun_App10.Trim(sdtRS.Rows(X7).Item("cellphone2") & "") <> "" Then
                            If C29 <> "" Then C29 = C29 & " "
                            C29 = C29 & Fun_App10.Trim(sdtRS.Rows(X7).Item("cellphone2") & "")
                        End If
                    End If

                    Alls = U0
                    Dim Cell As HSSFCell = row9.GetCell(0)
                    Cell.CellStyle = styleA
                    Cell.SetCellValue(Alls)

                    Alls = U1
                    Dim Cell81 As HSSFCell = row9.GetCell(1)
                    Cell81.CellStyle = styleA
                    Cell81.SetCellValue(Alls)

                    Alls = U3
                    Dim Cell1 As HSSFCell = row9.GetCell(2)
                    Cell1.CellStyle = styleA
                    Cell1.SetCellValue(Alls)

                    Alls = U4
                    Dim Cell14 As HSSFCell = row9.GetCell(3)
                    Cell14.CellStyle = StyleP
                    Cell14.SetCellValue(Alls)

                    Alls = U5
                    Dim Cell15 As HSSFCell = row9.GetCell(4)
                    Cell15.CellStyle = StyleP
                    Cell15.SetCellValue(Alls)

                    Alls = C29
                    Dim Cell11_1 As HSSFCell = row9.GetCell(12)
                    Cell11_1.CellStyle = StyleP
                    Cell11_1.SetCellValue(Alls)
                End If

                ' Amount columns 6 to 11 hold C37, re1, C38, Balance, re2 and re3, in that order,
                ' which matches the heading order.
                Alls = CDBL_X(sdtRS.Rows(X7).Item("C37"))
                Dim Cell18 As HSSFCell = row9.GetCell(6)
                Cell18.CellStyle = StyleA2
                Cell18.SetCellValue(FormatRound(Alls, False, False))

                Alls = CDBL_X(sdtRS.Rows(X7).Item("re1"))
                Dim Cell22 As HSSFCell = row9.GetCell(7)
                Cell22.CellStyle = StyleA2
                Cell22.SetCellValue(FormatRound(Alls, False, False))

                Alls = CDBL_X(sdtRS.Rows(X7).Item("C38"))
                Dim Cell19 As HSSFCell = row9.GetCell(8)
                Cell19.CellStyle = StyleA2
                Cell19.SetCellValue(FormatRound(Alls, False, False))

                Alls = CDBL_X(sdtRS.Rows(X7).Item("Balance"))
                Dim Cell20 As HSSFCell = row9.GetCell(9)
                Cell20.CellStyle = StyleA2
                Cell20.SetCellValue(FormatRound(Alls, False, False))

                Alls = CDBL_X(sdtRS.Rows(X7).Item("re2"))
                Dim Cell23 As HSSFCell = row9.GetCell(10)
                Cell23.CellStyle = StyleA2
                Cell23.SetCellValue(FormatRound(Alls, False, False))

                Alls = CDBL_X(sdtRS.Rows(X7).Item("re3"))
                Dim Cell21 As HSSFCell = row9.GetCell(11)
                Cell21.CellStyle = StyleA2
                Cell21.SetCellValue(FormatRound(Alls, False, False))

                ' Column 13 exists only when cuL was set to 13 for this same checkbox.
                If ckPrnPs.Checked = True Then
                    Alls = Fun_App10.Trim(sdtRS.Rows(X7).Item("Ps") & "")
                    Dim Cell90 As HSSFCell = row9.GetCell(13)
                    Cell90.CellStyle = StyleP
                    Cell90.SetCellValue(Alls)
                End If

                ' The totals use the values already converted to numbers above. They are added
                ' only for rows that were written.
                sT(6) += sdtRS.Rows(X7).Item("C37")
                sT(7) += sdtRS.Rows(X7).Item("re1")
                sT(8) += sdtRS.Rows(X7).Item("C38")
                sT(9) += sdtRS.Rows(X7).Item("Balance")
                sT(10) += sdtRS.Rows(X7).Item("re2")
                sT(11) += sdtRS.Rows(X7).Item("re3")

                X1numrow = X1numrow + 1
                ' The progress bar advances once per written row. DoEvents every tenth step keeps
                ' the form responsive during long exports.
                ProgressBar1.Value += 1
                If ProgressBar1.Value Mod 10 = 0 Then
                    Application.DoEvents()
                End If
            Next

            ' Totals row: the label goes in column 4 and the sums in columns 6 to 11, matching the
            ' sT slots.
            Dim row7 = sheet.CreateRow(X1numrow)
            For iX As Integer = 0 To cuL
                Dim cell As HSSFCell = row7.CreateCell(iX)
                cell.CellStyle = StyleI
            Next
            Dim CellA7 As HSSFCell = row7.GetCell(4)
            CellA7.CellStyle = StyleI
            CellA7.SetCellValue(fw("合  計 :"))

            Dim CellA8 As HSSFCell = row7.GetCell(6)
            CellA8.CellStyle = StyleA3
            CellA8.SetCellValue(FormatRound(sT(6), False, False))

            Dim CellA11 As HSSFCell = row7.GetCell(7)
            CellA11.CellStyle = StyleA3
            CellA11.SetCellValue(FormatRound(sT(7), False, False))

            Dim CellA9 As HSSFCell = row7.GetCell(8)
            CellA9.CellStyle = StyleA3
            CellA9.SetCellValue(FormatRound(sT(8), False, False))

            Dim CellA12 As HSSFCell = row7.GetCell(9)
            CellA12.CellStyle = StyleA3
            CellA12.SetCellValue(FormatRound(sT(9), False, False))

            Dim CellA14 As HSSFCell = row7.GetCell(10)
            CellA14.CellStyle = StyleA3
            CellA14.SetCellValue(FormatRound(sT(10), False, False))

            Dim CellA16 As HSSFCell = row7.GetCell(11)
            CellA16.CellStyle = StyleA3
            CellA16.SetCellValue(FormatRound(sT(11), False, False))

            Dim CellA17 As HSSFCell = row7.GetCell(12)
            CellA17.CellStyle = StyleA3
            ' The column 12 total is the sum of the Balance and re3 totals. Example: 500 + 200
            ' gives "未結清統計:700".
            CellA17.SetCellValue(fw("未結清統計:") & FormatRound((CDBL_X(sT(9)) + CDBL_X(sT(11))).ToString, False, False))

            ' Adding 2 leaves one empty row between the totals and the signature line.
            X1numrow = X1numrow + 2
            Dim row8 = sheet.CreateRow(X1numrow)
            Alls = ""
            Alls = Alls & fw("審    核 ______________") & Space(4)
            Alls = Alls & fw("製    表 ______________") & Space(4)
            Alls = Alls & fw("簽    收 ______________")

            ' The signature line is written only when ckPrnSign is checked. Its setCellDataType
            ' span covers two rows, X1numrow and X1numrow + 1.
            If ckPrnSign.Checked = True Then
                Dim cell80 As HSSFCell = row8.CreateCell(0)
                cell80.CellStyle = StyleJ
                cell80.SetCellValue(Alls)
                Call setCellDataType(sheet, X1numrow, 0, X1numrow + 1, cuL)
            End If

            'Set cell width (1/256) of a character 
            sheet.SetColumnWidth(0, 15 * 256) '銷售單號
            sheet.SetColumnWidth(1, 11 * 256) '銷退單號
            sheet.SetColumnWidth(2, 9 * 256)
            sheet.SetColumnWidth(3, 13 * 256)
            ' A width of 0 hides column 4 when no ComboC05 value is selected.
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
            ' The memo column is widened to 41 characters in memo mode because it holds multi-line
            ' detail text.
            If ckMemo.Checked = True Then
                sheet.SetColumnWidth(12, 41 * 256)
            Else
                sheet.SetColumnWidth(12, 19 * 256)
            End If

            sheet.PrintSetup.PaperSize = 9 'A4
            sheet.PrintSetup.Landscape = True
            sheet.VerticallyCenter = False
            sheet.HorizontallyCenter = False
            ' FitToPage is off, so the 100% Scale governs printing and FitWidth and FitHeight have
            ' no effect.
            sheet.PrintSetup.FitWidth = 1
            sheet.PrintSetup.FitHeight = 1
            sheet.FitToPage = False
            sheet.PrintSetup.Scale = 100
            sheet.DisplayGridlines = True
            sheet.IsPrintGridlines = True
            sheet.SetMargin(MarginType.TopMargin, 0.3)
            sheet.SetMargin(MarginType.LeftMargin, 0.3)
            sheet.SetMargin(MarginType.RightMargin, 0.3)
            sheet.SetMargin(MarginType.BottomMargin, 0.3)
            '-----------------save--------
            wb.Write(ms)
            ms.Flush()
            ms.Position = 0
            Dim sbytes() As Byte = ms.ToArray
            ' The file name is the current time down to milliseconds. The TEMP folder under
            ' Apppath must already exist, or FileStream throws and the error goes to the message
            ' box.
            Dim RptFN As String = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
            Dim fs As New FileStream(RptFN, FileMode.Create)
            fs.Write(sbytes, 0, sbytes.Length)
            fs.Flush()
            fs.Close()
            Dim errs As String

            errs = ""
            ' On failure, the text that pub_open_prnExcel leaves in errs is raised as an error so
            ' that the Catch block shows it.
            If pub_open_prnExcel(X1, RptFN, errs) = False Then
                Err.Description = errs
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' Err.Description is used because VB fills the Err object when the exception is
            ' caught.
            MsgBox(Err.Description)
        Finally
            ' Finally releases X1 on every path, including after an error, so X1 must hold a COM
            ' object by the time this runs.
            Runtime.InteropServices.Marshal.ReleaseComObject(X1)
        End Try
    End Sub

End Class
