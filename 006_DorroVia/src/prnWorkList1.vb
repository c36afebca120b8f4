' Builds a yearly leave-hours report in an Excel sheet for each employee selected on this form.
' gHelp seeds the filters and opens the form modally, and Load copies them into the controls.
' Button1_Click then queries employees, the standard work and lunch times, the year's leave
' records and the leave types. It hands the records and types to open_excel_spr2, which writes one
' block per employee with a row per leave type, twelve month columns and a total, and passes the
' saved file to pub_open_prnExcel. The work and lunch times are held in form fields, so
' Button1_Click must fill them before the sheet is built.
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Public Class prnWorkList1
    ''' <summary>
    ''' Standard start, end and lunch-break times, read as text from the first TBA001 row in
    ''' Button1_Click and used by the SQL and by the lunch deduction in open_excel_spr2.
    ''' </summary>
    Dim d上班時間$ = ""
    Dim d下班時間$ = ""
    Dim d午休時間起$ = ""
    Dim d午休時間迄$ = ""


    ''' <summary>
    ''' Initial filter values that gHelp overwrites before the form opens and that prnWorkList_Load
    ''' copies into the controls.
    ''' </summary>
    Dim myWhid As String = Fun_Days.PuWarehouse '.據點
    Dim myDateType As String = "A" '.資料型態
    Dim myEmp As String = "" '.員工編號
    Dim myEmpName As String = "" '.員工姓名

    ''' <summary>
    ''' Stores the caller's filters and shows the form modally, so it returns only after the dialog
    ''' closes. It returns False if anything throws, for example trimming a Nothing employee code or
    ''' name, and True otherwise.
    ''' </summary>
    Function gHelp(ByVal by_sWhid As String, ByVal by_sDateType As String, ByVal by_sEmp As String, ByVal by_sEmpName As String) As Boolean
        Try
            myWhid = by_sWhid '.據點
            myDateType = by_sDateType '.資料型態
            myEmp = by_sEmp.Trim() '.員工編號
            myEmpName = by_sEmpName.Trim() '.員工姓名

            Me.ShowDialog()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' The type combo is first set to "A" and then overwritten by the value from gHelp, so "A" only
    ''' remains when gHelp passed "A". The year box starts at the current year, which the leave
    ''' query and the month matching both use.
    ''' </summary>
    Private Sub prnWorkList_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = MBastIn.AppFromIcon()

        Me.Text = IIf(Titletype, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)

        TxtC08.BackColor = Fun_Days.SelectColor
        TxtDay1.Text = Now.ToString("yyyy")
        TxtDay1.BackColor = Fun_Days.UnLockColor

        ' The extra entry with value "" and the all-warehouses label is what Button1_Click treats
        ' as no warehouse filter.
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL(""), "", New String() {""}, New String() {pub_全據點}, LabWarehouse, Nothing, Nothing, Nothing)

        '.等於資料的排序
        ComboListsNotDB(ComboDateType, New String() {"A", "B"}, New String() {"在職員工", "離職員工"})
        '.資料型態 為.A 在職員工 ,.B 離職員工
        ComboDateType.SelectedValue = "A" : ComboDateType.BackColor = Fun_Days.UnLockColor

        ' These assignments must follow the combo fills, because SelectedValue can only select an
        ' item that has already been loaded.
        ComboWarehouse.SelectedValue = myWhid '.據點
        ComboDateType.SelectedValue = myDateType '.資料型態
        TxtC08.Text = myEmp '.員工編號
        LabC08.Text = myEmpName '.員工姓名

        ms_ttf(Me, "微軟正黑體")
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens a different lookup for current employees ("A") and for former ones. The result is
    ''' expected as "code|_|name", with the code going to the text box and the name to the label.
    ''' </summary>
    Private Sub TxtC08_Click(sender As Object, e As EventArgs) Handles TxtC08.Click
        If TxtC08.ReadOnly Then Return

        Dim iResultStr As String
        If Trim(ComboDateType.SelectedValue) = "A" Then
            iResultStr = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboWarehouse, "", "")
        Else
            iResultStr = ShowHelp.GetHelp("1UN", "COL2", "", "", "", "", False, ComboWarehouse, "", "")
        End If

        ' An empty result, such as a cancelled lookup, leaves the current code and name untouched.
        If iResultStr.Trim = "" Then Return
        Dim sArray As String() = Split(iResultStr, "|_|")

        TxtC08.Text = sArray(0)
        LabC08.Text = sArray(1)
    End Sub

    ''' <summary>
    ''' Any typing clears the shown name, so a stale name never sits beside a code entered by hand.
    ''' </summary>
    Private Sub TxtC08_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtC08.KeyPress
        LabC08.Text = ""
    End Sub

    ''' <summary>
    ''' Collects the data for the report and starts the sheet build. The buttons are hidden while it
    ''' runs and restored in Finally. Any failure, including the "查無資料" error raised for an empty
    ''' result, ends in a message box.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sSQL As New System.Text.StringBuilder
        Dim dt As DataTable = New DataTable , Dt2 As DataTable = New DataTable, dt3 As DataTable = New DataTable, dt4 As DataTable = New DataTable, dt5 As DataTable = New DataTable
        Dim sC01 As String
        Try
            Button1.Visible = False : Button2.Visible = False : ProgressBar1.Visible = True : ProgressBar1.Value = 0

            '.取 員工編號 單引字號  ,加 
            sC01 = ""
            ' The value "" means all warehouses, so employees come from TBA007 alone. Otherwise
            ' the query joins TBA007WH to keep only employees linked to the chosen warehouse. An
            ' empty C22 selects current staff (type A), and a non-empty C22 selects former staff.
            If ComboWarehouse.SelectedValue = "" Then
                sSQL.Clear()
                sSQL.AppendLine("select A01,C02 from TBA007")
                If ComboDateType.SelectedValue = "A" Then
                    sSQL.AppendLine("where  C22=''")
                Else
                    sSQL.AppendLine("where  C22<>''")
                End If
                If Not String.IsNullOrWhiteSpace(TxtC08.Text.Trim()) Then
                    sSQL.AppendLine(String.Format("and A01={0}", SqlInsert(TxtC08.Text, False)))
                End If

                AdoConn1.objCmd.CommandText = sSQL.ToString
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt5)
            Else
                sSQL.Clear()
                sSQL.AppendLine("select a.A01,a.C02 from TBA007 as a inner join TBA007WH as b on a.A01=b.A02 ")
                sSQL.AppendLine(String.Format("where b.A01={0}", SqlInsert(ComboWarehouse.SelectedValue, False)))
                If ComboDateType.SelectedValue = "A" Then
                    sSQL.AppendLine("and  C22=''")
                Else
                    sSQL.AppendLine("and  C22<>''")
                End If
                If Not String.IsNullOrWhiteSpace(TxtC08.Text.Trim()) Then
                    sSQL.AppendLine(String.Format("and a.A01={0}", SqlInsert(TxtC08.Text, False)))
                End If

                AdoConn1.objCmd.CommandText = sSQL.ToString
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt5)
            End If

            ' Builds a comma-separated list of the employees' codes, each passed through
            ' SqlInsert, for the IN clause used when no single employee is typed.
            For Each dr As DataRow In dt5.Rows
                If sC01.Trim = "" Then
                    sC01 &= String.Format("{0}", SqlInsert(dr("A01").ToString.Trim(), False))
                Else
                    sC01 &= String.Format(",{0}", SqlInsert(dr("A01").ToString.Trim(), False))
                End If
            Next

            ' With no matching employees, a single SqlInsert of an empty string is used, so the IN
            ' list below is never empty.
            If sC01.Trim = "" Then
                sC01 &= String.Format("{0}", SqlInsert("", False))
            End If

            '.開始
            sSQL.Clear()
            sSQL.AppendLine("select * from TBA001")
            AdoConn1.objCmd.CommandText = sSQL.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt3)
            ' Reads only the first TBA001 row, so that table needs at least one row. If it is
            ' empty, this throws and the handler shows the message.
            d上班時間 = Trim(dt3.Rows(0)("C734") & "")
            d下班時間 = Trim(dt3.Rows(0)("C735") & "")
            d午休時間起 = Trim(dt3.Rows(0)("C736") & "")
            d午休時間迄 = Trim(dt3.Rows(0)("C737") & "")

            sSQL.Clear()
            ' Nests three queries over TBB113 and TBA007. The innermost turns '整天' (whole day)
            ' into the standard start or end time. The middle moves a start before the standard
            ' start up to it and an end after the standard end down to it. The outer appends ':00'
            ' to any time shorter than five characters. Each step is built by Ft_IIF from a
            ' condition and two alternative expressions.
            sSQL.AppendLine("Select a.日期,a.假別碼,")
            sSQL.AppendLine(Ft_IIF("len(rtrim(上班))<5", "rtrim(上班)+':00'", "上班") & " as 上班,")
            sSQL.AppendLine(Ft_IIF("len(rtrim(下班))<5", "rtrim(下班)+':00'", "下班") & " as 下班,")
            sSQL.AppendLine("a.員工碼,a.員工姓名")
            sSQL.AppendLine("from")
            sSQL.AppendLine("(")
            sSQL.AppendLine("select 日期,假別碼,")
            ' The clamping compares time strings as text, against the standard times taken from
            ' TBA001.
            sSQL.AppendLine(Ft_IIF("上班<'" & d上班時間 & "'", "'" & d上班時間 & "'", "上班") & " as 上班,")
            sSQL.AppendLine(Ft_IIF("下班>'" & d下班時間 & "'", "'" & d下班時間 & "'", "下班") & " as 下班,")
            sSQL.AppendLine("員工碼,員工姓名")
            sSQL.AppendLine("from")
            sSQL.AppendLine("(")
            sSQL.AppendLine("Select a.C01 As  日期 ,a.C02 As 假別碼,")
            sSQL.AppendLine(Ft_IIF("a.C03='整天'", "'" & d上班時間 & "'", "a.C03") & " as 上班,")
            sSQL.AppendLine(Ft_IIF("a.C04='整天'", "'" & d下班時間 & "'", "a.C04") & " as 下班,")
            sSQL.AppendLine("a.C05 as 員工碼,b.C02 as 員工姓名")
            sSQL.AppendLine("from TBB113 as a inner join TBA007 as b on a.C05=b.A01")
            sSQL.AppendLine(") as a")
            sSQL.AppendLine(") as a")
            ' "where 1=1" lets each optional filter below start with "and". The year filter
            ' matches the first four characters of the date to the year box.
            sSQL.AppendLine("where 1=1")
            If Not String.IsNullOrWhiteSpace(TxtDay1.Text.Trim()) Then
                sSQL.AppendLine(String.Format("and left(日期,4)={0}", SqlInsert(TxtDay1.Text, False)))
            End If
            If Not String.IsNullOrWhiteSpace(TxtC08.Text.Trim()) Then
                sSQL.AppendLine(String.Format("and 員工碼={0}", SqlInsert(TxtC08.Text, False)))
            Else
                ' Without a typed code, the leave rows are limited to the employees found above,
                ' so the warehouse and current/former choice also apply here.
                sSQL.AppendLine(String.Format("and 員工碼 in({0})", sC01))
            End If
            sSQL.AppendLine("order by 員工碼")

            AdoConn1.objCmd.CommandText = sSQL.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Dt2)

            ' For current staff only, each employee with no leave rows gets a placeholder row. Its
            ' date "____/__/__" matches no month, so the employee still gets a report block with
            ' empty month cells.
            If ComboDateType.SelectedValue = "A" Then
                For Each dr As DataRow In dt5.Rows
                    Dt2.DefaultView.RowFilter = "員工碼='" & dr("A01").ToString.Trim & "'"
                    If Dt2.DefaultView.Count <= 0 Then
                        Dim nr As DataRow = Dt2.NewRow
                        nr("日期") = "____/__/__" : nr("假別碼") = "" : nr("上班") = "" : nr("下班") = ""
                        nr("員工碼") = dr("A01").ToString.Trim : nr("員工姓名") = dr("C02").ToString.Trim
                        Dt2.Rows.Add(nr)
                    End If
                Next
            End If
            ' The filter is cleared and the view sorted by employee code so that each employee's
            ' rows are contiguous. open_excel_spr2 depends on this to write one block per
            ' employee.
            Dt2.DefaultView.RowFilter = "" : Dt2.DefaultView.Sort = "員工碼"
            dt = Dt2.DefaultView.ToTable
            ' Err.Raise throws, so the report is skipped and the catch shows "查無資料".
            If dt.Rows.Count = 0 Then
                Err.Description = "查無資料"
                Err.Raise(1)
            End If
            ' open_excel_spr2 adds one to the progress bar per leave row, so its maximum equals
            ' the row count.
            ProgressBar1.Maximum = dt.Rows.Count
            '.假條碼

            sSQL.Clear()
            ' TBA120 gives the leave types: A01 is matched against the records' 假別碼, and C01 is
            ' the label written in the first column. They are ordered by A01.
            sSQL.AppendLine("select A01,C01 from TBA120 order by A01")
            AdoConn1.objCmd.CommandText = sSQL.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt4)


            open_excel_spr2(dt, dt4)

        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            Button1.Visible = True : Button2.Visible = True : ProgressBar1.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' sdtRS holds the sorted leave rows and dt holds the leave types. The sheet is written row by
    ''' row through iRow. The table is disposed in Finally, and failures are raised again for the
    ''' caller's handler.
    ''' </summary>
    Private Sub open_excel_spr2(ByRef sdtRS As DataTable, ByVal dt As DataTable)
        Try
            ' The last column index: column 0 is the label, columns 1 to 12 are the months and
            ' column 13 is the total.
            Dim iCol As Integer = 13
            Dim iRow As Integer = 0 : Dim product = ""
            Dim WB As HSSFWorkbook = New HSSFWorkbook() : Dim MS As New MemoryStream()
            Dim SH1 As HSSFSheet = WB.CreateSheet()
            WB.CreateDataFormat() : Dim HS_Font_Head = WB.CreateFont()
            fun_excel_font(HS_Font_Head, 12, True, 0) : Dim HS_Font_Body = WB.CreateFont()
            fun_excel_font(HS_Font_Body, 12, False, 0) : Dim C_Style2 = WB.CreateCellStyle()
            C_Style2.VerticalAlignment = 1 : C_Style2.Alignment = 2


            C_Style2.SetFont(HS_Font_Head) : Dim C_Style4_pro = WB.CreateCellStyle()
            C_Style4_pro.BorderTop = BorderStyle.Thin : C_Style4_pro.BorderBottom = BorderStyle.Thin : C_Style4_pro.BorderLeft = BorderStyle.Thin : C_Style4_pro.BorderRight = BorderStyle.Thin
            C_Style4_pro.VerticalAlignment = 1 : C_Style4_pro.Alignment = 2
            C_Style4_pro.SetFont(HS_Font_Head)

            Dim C_Style2_pro = WB.CreateCellStyle()
            C_Style2_pro.BorderTop = BorderStyle.Thin : C_Style2_pro.BorderBottom = BorderStyle.Thin : C_Style2_pro.BorderLeft = BorderStyle.Thin : C_Style2_pro.BorderRight = BorderStyle.Thin
            C_Style2_pro.VerticalAlignment = 1 : C_Style2_pro.Alignment = 3
            C_Style2_pro.SetFont(HS_Font_Head)

            Dim C_Style_Lef_pro = WB.CreateCellStyle()
            C_Style_Lef_pro.BorderTop = BorderStyle.Thin : C_Style_Lef_pro.BorderBottom = BorderStyle.Thin : C_Style_Lef_pro.BorderLeft = BorderStyle.Thin : C_Style_Lef_pro.BorderRight = BorderStyle.Thin
            C_Style_Lef_pro.VerticalAlignment = 1 : C_Style_Lef_pro.Alignment = 1
            C_Style_Lef_pro.SetFont(HS_Font_Head)


            Dim C_Style = WB.CreateCellStyle()
            C_Style.BorderTop = BorderStyle.Thin : C_Style.BorderBottom = BorderStyle.Thin : C_Style.BorderLeft = BorderStyle.Thin : C_Style.BorderRight = BorderStyle.Thin
            C_Style.VerticalAlignment = 1 : C_Style.Alignment = 2
            C_Style.SetFont(HS_Font_Body)

            Dim C_Style_Lef = WB.CreateCellStyle()
            C_Style_Lef.BorderTop = BorderStyle.Thin : C_Style_Lef.BorderBottom = BorderStyle.Thin : C_Style_Lef.BorderLeft = BorderStyle.Thin : C_Style_Lef.BorderRight = BorderStyle.Thin
            C_Style_Lef.VerticalAlignment = 1 : C_Style_Lef.Alignment = 1
            C_Style_Lef.SetFont(HS_Font_Body)

            Dim C_Style_r = WB.CreateCellStyle()
            C_Style_r.BorderTop = BorderStyle.Thin : C_Style_r.BorderBottom = BorderStyle.Thin : C_Style_r.BorderLeft = BorderStyle.Thin : C_Style_r.BorderRight = BorderStyle.Thin
            C_Style_r.VerticalAlignment = 1 : C_Style_r.Alignment = 3
            C_Style_r.SetFont(HS_Font_Body)
            '.寫入資料
            Dim rowA As IRow = SH1.CreateRow(iRow) : Dim cellA As ICell
            Dim iSum As Decimal = 0 : Dim iSum1 As Decimal = 0
            ' A block is written only when the employee code changes. Later rows for the same
            ' employee just advance the progress bar, because each block queries sdtRS itself.
            For Each Dr As DataRow In sdtRS.Rows
                ' iSum collects one row's minutes across the twelve months and is written and
                ' reset in column 13. The reset here starts each employee at zero.
                If product <> Dr("員工碼").ToString.Trim Then
                    iSum = 0
                    product = Dr("員工碼").ToString.Trim
                    cellA = rowA.CreateCell(0) : cellA.CellStyle = C_Style4_pro
                    cellA.SetCellValue(fw("年 度 請 假 統 計 表"))
                    ' setCellDataType is given the cell range for this row, here columns 0 to
                    ' iCol. The rows below pass narrower ranges for the date, the unit, the code
                    ' and the name.
                    setCellDataType(SH1, iRow, 0, iRow, iCol)
                    iRow += 1 : rowA = SH1.CreateRow(iRow)
                    For X% = 0 To iCol
                        cellA = rowA.CreateCell(X%)
                        cellA.CellStyle = C_Style_Lef
                        cellA.CellStyle.WrapText = True
                    Next
                    cellA = rowA.GetCell(0)
                    cellA.SetCellValue(fw("列印日期:") & Now.ToString("yyyy/MM/dd").Trim)
                    setCellDataType(SH1, iRow, 0, iRow, iCol - 2)
                    cellA = rowA.GetCell(iCol - 1)
                    cellA.SetCellValue(fw("單位:小時"))
                    setCellDataType(SH1, iRow, iCol - 1, iRow, iCol)
                    iRow += 1 : rowA = SH1.CreateRow(iRow)
                    For X% = 0 To iCol
                        cellA = rowA.CreateCell(X%)
                        cellA.CellStyle = C_Style_Lef
                        cellA.CellStyle.WrapText = True
                    Next


                    cellA = rowA.GetCell(0)
                    cellA.SetCellValue("員工碼:" & Dr("員工碼").ToString.Trim)
                    setCellDataType(SH1, iRow, 0, iRow, 2)
                    cellA = rowA.GetCell(3)
                    cellA.SetCellValue("員工:" & Dr("員工姓名").ToString.Trim)
                    setCellDataType(SH1, iRow, 3, iRow, 5)


                    ' The header row has the year in column 0, "01月" to "12月" in columns 1 to 12,
                    ' and "合計" in column 13.
                    iRow += 1 : rowA = SH1.CreateRow(iRow)
                    For X% = 0 To iCol

                        cellA = rowA.CreateCell(X%)
                        cellA.CellStyle = C_Style
                        cellA.CellStyle.WrapText = True
                        If X% = 0 Then
                            cellA.SetCellValue(TxtDay1.Text.Trim & "年")
                        ElseIf X% <= 12 Then
                            cellA.SetCellValue(X%.ToString.PadLeft(2, "0"c) & "月")
                        Else
                            cellA.SetCellValue("合計")
                        End If
                    Next

                    ' One row per leave type. iSum1 is reset for each cell, so a month cell shows
                    ' only that month's minutes.
                    For Each Drr As DataRow In dt.Rows
                        iRow += 1 : rowA = SH1.CreateRow(iRow)
                        For X% = 0 To iCol
                            cellA = rowA.CreateCell(X%) : cellA.CellStyle = C_Style : cellA.CellStyle.WrapText = True
                            iSum1 = 0
                            If X% = 0 Then
                                cellA.SetCellValue(Drr("C01").ToString.Trim())
                            ElseIf X% <= 12 Then

                                ' Matches this employee's rows of the current leave type whose
                                ' date starts with "year/MM". For example, year 2023 and X% = 3
                                ' give "2023/03".
                                Dim col = From q In sdtRS Where q("員工碼").ToString.Trim = product And q("假別碼").ToString.Trim = Drr("A01").ToString.Trim And q("日期").ToString.Trim.Substring(0, 7) = TxtDay1.Text.Trim & "/" & X%.ToString.PadLeft(2, "0"c)
                                If col.Count > 0 Then
                                    For Each drLeave As DataRow In col

                                        ' The lunch times are checked with a fixed date prefix so
                                        ' that a bare time can be validated. If either is not a
                                        ' valid time, no lunch time is deducted.
                                        If IsDate("2018/01/01 " & d午休時間起) And IsDate("2018/01/01 " & d午休時間迄) Then
                                            If Convert.ToDateTime(drLeave("上班")) <= Convert.ToDateTime(d午休時間起) And Convert.ToDateTime(drLeave("下班")) >= Convert.ToDateTime(d午休時間迄) Then
                                                ' Lunch is deducted only when the leave covers the
                                                ' whole break. For example, 08:00 to 17:00 with
                                                ' lunch 12:00 to 13:00 gives 540 − 60 = 480 minutes,
                                                ' shown as 8 hours.
                                                iSum1 += DateDiff(DateInterval.Minute, drLeave("上班"), drLeave("下班")) - DateDiff(DateInterval.Minute, Convert.ToDateTime(d午休時間起), Convert.ToDateTime(d午休時間迄))
                                                iSum += DateDiff(DateInterval.Minute, drLeave("上班"), drLeave("下班")) - DateDiff(DateInterval.Minute, Convert.ToDateTime(d午休時間起), Convert.ToDateTime(d午休時間迄))
                                            Else
                                                iSum1 += DateDiff(DateInterval.Minute, drLeave("上班"), drLeave("下班"))
                                                iSum += DateDiff(DateInterval.Minute, drLeave("上班"), drLeave("下班"))
                                            End If
                                        Else
                                            iSum1 += DateDiff(DateInterval.Minute, drLeave("上班"), drLeave("下班"))
                                            iSum += DateDiff(DateInterval.Minute, drLeave("上班"), drLeave("下班"))
                                        End If
                                    Next
                                    ' A month with no matching rows gets no value, so its cell
                                    ' stays blank instead of showing 0.
                                    cellA.SetCellValue(iSum1 / 60) : '分=小時

                                End If

                            Else
                                ' Column 13 writes the row's total from iSum in hours and resets
                                ' it for the next row.
                                cellA.SetCellValue(iSum / 60)
                                iSum = 0
                            End If
                        Next
                    Next
                    ' The total row repeats the month sums without the leave-type filter, so each
                    ' month adds up all types for the employee, and column 13 gives the yearly
                    ' total.
                    iRow += 1 : rowA = SH1.CreateRow(iRow)
                    For X% = 0 To iCol
                        cellA = rowA.CreateCell(X%) : cellA.CellStyle = C_Style : cellA.CellStyle.WrapText = True
                        iSum1 = 0
                        If X% = 0 Then
                            cellA.SetCellValue("合計")
                        ElseIf X% <= 12 Then
                            ' Same month match as above without the 假別碼 condition.
                            Dim col = From q In sdtRS Where q("員工碼").ToString.Trim = product And q("日期").ToString.Trim.Substring(0, 7) = TxtDay1.Text.Trim & "/" & X%.ToString.PadLeft(2, "0"c)
                            If col.Count > 0 Then
                                For Each drLeave As DataRow In col
                                    If IsDate("2018/01/01 " & d午休時間起) And IsDate("2018/01/01 " & d午休時間迄) Then
                                        If Convert.ToDateTime(drLeave("上班")) <= Convert.ToDateTime(d午休時間起) And Convert.ToDateTime(drLeave("下班")) >= Convert.ToDateTime(d午休時間迄) Then
                                            iSum1 += DateDiff(DateInterval.Minute, drLeave("上班"), drLeave("下班")) - DateDiff(DateInterval.Minute, Convert.ToDateTime(d午休時間起), Convert.ToDateTime(d午休時間迄))
                                            iSum += DateDiff(DateInterval.Minute, drLeave("上班"), drLeave("下班")) - DateDiff(DateInterval.Minute, Convert.ToDateTime(d午休時間起), Convert.ToDateTime(d午休時間迄))
                                        Else
                                            iSum1 += DateDiff(DateInterval.Minute, drLeave("上班"), drLeave("下班"))
                                            iSum += DateDiff(DateInterval.Minute, drLeave("上班"), drLeave("下班"))
                                        End If
                                    Else
                                        iSum1 += DateDiff(DateInterval.Minute, drLeave("上班"), drLeave("下班"))
                                        iSum += DateDiff(DateInterval.Minute, drLeave("上班"), drLeave("下班"))
                                    End If
                                Next
                                cellA.SetCellValue(iSum1 / 60) : '分=小時
                            End If
                        Else
                            cellA.SetCellValue(iSum / 60)
                            iSum = 0
                        End If
                    Next

                    iRow += 1 : rowA = SH1.CreateRow(iRow)

                End If
                ' Moves once per leave row, block or not, so the bar reaches its maximum at the
                ' last row.
                ProgressBar1.Value += 1
            Next



            ' Paper size 9 is the A4 code, as the trailing comment says.
            SH1.PrintSetup.PaperSize = 9 '.A4紙張
            SH1.PrintSetup.Landscape = False '.直印,設定為True=橫印
            SH1.VerticallyCenter = False '.垂直置中
            SH1.HorizontallyCenter = True '.水平置中

            SH1.PrintSetup.FitWidth = 1 '.x頁寬
            SH1.PrintSetup.FitHeight = 1 '.x頁高
            ' With fit-to-page off, the sheet prints at the 95 percent scale below, and the fit
            ' width and height are not used.
            SH1.FitToPage = False '.方式1.
            SH1.PrintSetup.Scale = 95

            SH1.DisplayGridlines = True
            SH1.IsPrintGridlines = True

            ' The workbook goes through a memory stream into a .xls file under Apppath\TEMP, named
            ' from the current time down to milliseconds so that repeated runs get separate files.
            WB.Write(MS) : MS.Flush() : MS.Position = 0 : Dim buffer() As Byte = MS.ToArray
            Dim sFileName$ = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
            Dim fs As FileStream = New FileStream(sFileName, FileMode.Create)
            fs.Write(buffer, 0, buffer.Length) : fs.Flush() : fs.Close()

            Dim ss$ = ""
            ' pub_open_prnExcel reports failure by returning False with its message in ss, which
            ' is raised so Button1_Click shows it.
            If Not pub_open_prnExcel(X1, sFileName, ss) Then
                Err.Description = ss : Err.Raise(1)
            End If

        Catch ex As Exception
            ' Inside Catch, Err holds the caught exception, so raising error 1 with its
            ' description passes the message up to Button1_Click's handler.
            Err.Description = Err.Description
            Err.Raise(1)
        Finally
            Button1.Visible = True : Button2.Visible = True : ProgressBar1.Visible = False
            ' sdtRS is passed ByRef and disposed here, so the caller must not use that table after
            ' this call.
            sdtRS.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Maps "0" to "6" to the weekday character for Sunday through Saturday, passed through fw. Any
    ''' other value returns an empty string.
    ''' </summary>
    Function GetWeek(ByVal Day As String) As Object
        Dim WeekStr As String = ""

        Select Case Day
            Case "0"
                WeekStr = fw("日")
            Case "1"
                WeekStr = fw("一")
            Case "2"
                WeekStr = fw("二")
            Case "3"
                WeekStr = fw("三")
            Case "4"
                WeekStr = fw("四")
            Case "5"
                WeekStr = fw("五")
            Case "6"
                WeekStr = fw("六")
        End Select
        Return WeekStr
    End Function

End Class
