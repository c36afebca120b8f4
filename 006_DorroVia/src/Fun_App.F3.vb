Partial Module Fun_App
    ''' <summary>The quoted system IDs of this customer, as the IN list of the credit and review queries.</summary>
    Public pin_a04_string As String = ""

    ''' <summary>Logs the filters a report ran with (form name, its title, "label:value|..." text) in the change log.</summary>
    Public Sub ReportSearch(ByVal strForm As String, ByVal strTitle As String, ByVal strCondition As String)
        funLog(strTitle, strForm, 0, 0, fw("查詢:") & strCondition, "")
    End Sub

    ''' <summary>
    ''' Writes the grid's visible columns (every column when bolAllCols) from row intRowStart on into a
    ''' new sheet and opens it; strFile names the workbook, or a stamped file under TEMP when blank.
    ''' </summary>
    Public Sub SubGridToExlcel2(ByVal strFile As String, ByVal dg As DataGridView, ByVal bolAllCols As Boolean, ByVal intRowStart As Integer, Optional ByVal bolShowErr As Boolean = True)
        Try
            Dim wb As New NPOI.HSSF.UserModel.HSSFWorkbook()
            Dim sh As NPOI.SS.UserModel.ISheet = wb.CreateSheet()
            Dim cols = dg.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) bolAllCols OrElse c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim r As NPOI.SS.UserModel.IRow = sh.CreateRow(0)
            For j As Integer = 0 To cols.Count - 1
                r.CreateCell(j).SetCellValue(cols(j).HeaderText)
            Next
            For i As Integer = Math.Max(intRowStart, 0) To dg.Rows.Count - 1
                If dg.Rows(i).IsNewRow Then Continue For
                r = sh.CreateRow(sh.LastRowNum + 1)
                For j As Integer = 0 To cols.Count - 1
                    Dim v As Object = dg.Rows(i).Cells(cols(j).Index).Value
                    If TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Integer Then r.CreateCell(j).SetCellValue(CDbl(v)) Else r.CreateCell(j).SetCellValue(Convert.ToString(v))
                Next
            Next
            If strFile.Trim = "" OrElse IO.File.Exists(strFile) Then strFile = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
            Using fs As New IO.FileStream(IO.Path.ChangeExtension(strFile, ".xls"), IO.FileMode.Create)
                wb.Write(fs)
                strFile = fs.Name
            End Using
            Process.Start(strFile)
        Catch ex As Exception
            If bolShowErr Then MsgBox_fw(ex.Message)
        End Try
    End Sub

    ''' <summary>Sets setting column col of the settings table TBA001.</summary>
    Public Function UpTBA001(ByVal col As String, ByVal value As Object, ByVal bolNumeric As Boolean) As Boolean
        Return Exec_Sql(AdoConn1, "update TBA001 set " & col & "=" & SqlInsert(value, bolNumeric), 0, False)
    End Function

    ''' <summary>Counts one more use of output cKey in the ini file ([INOUT]); nCount gets the new total.</summary>
    Public Sub ini_inout(ByVal cKey As String, ByRef nCount As Integer)
        Dim v As Object = 0
        ini_rw("INOUT", cKey, v)
        nCount = CINT_X(v) + 1
        ini_rw("INOUT", cKey, nCount, True)
    End Sub

    ''' <summary>
    ''' Gives the first and last document date (C01) and the count of table tb; after a search
    ''' (bolFound) the form's title tells how many of them dt holds. bolRecount counts again,
    ''' strWhere limits the count, strTitle replaces the title.
    ''' </summary>
    Public Sub Read_DataCount(ByVal tb As String, ByRef sDay As String, ByRef eDay As String, ByRef nCount As Integer, ByVal frm As Form, ByVal dt As DataTable, Optional ByVal bolFound As Boolean = False,
                              Optional ByVal bolRecount As Boolean = False, Optional ByVal strWhere As String = "", Optional ByVal strTitle As String = "")
        Try
            If Not bolFound OrElse bolRecount OrElse sDay = "" Then
                Dim t As DataTable = SqlTableP(AdoConn1, "select min(C01),max(C01),count(*) from " & tb & If(strWhere.Trim = "", "", " where " & strWhere))
                sDay = t.Rows(0)(0) & "" : eDay = t.Rows(0)(1) & "" : nCount = CINT_X(t.Rows(0)(2))
            End If
            Dim s As String = frm.Text
            If s.Contains("  (") Then s = s.Substring(0, s.IndexOf("  ("))
            frm.Text = If(strTitle = "", s, strTitle) & "  (" & sDay & "~" & eDay & fw(" 共") & nCount & fw("筆") & If(bolFound, fw(" 查詢:") & dt.Rows.Count & fw("筆"), "") & ")"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Puts the cursor in column colName of the grid's last row (the entry row), ready to type an item.</summary>
    Public Sub set_salegrid_first_into(ByVal dg As DataGridView, ByVal colName As String)
        If dg.Rows.Count = 0 OrElse Not dg.Columns.Contains(colName) OrElse Not dg.Columns(colName).Visible Then Exit Sub
        dg.CurrentCell = dg.Rows(dg.Rows.Count - 1).Cells(colName)
        dg.Focus()
    End Sub

    ''' <summary>Opens the remote-support program that ships beside the program.</summary>
    Public Sub fun_AnyDesk_Start()
        Try
            Process.Start(IO.Path.Combine(Apppath, "AnyDesk.exe"))
        Catch ex As Exception
            MsgBox_fw(fw("找不到遠端支援程式:") & IO.Path.Combine(Apppath, "AnyDesk.exe"))
        End Try
    End Sub

    ''' <summary>Today as yyyyMMdd, for file names.</summary>
    Public Function Cdays2() As String
        Return Now.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>The time as HHmmss, for the masked time boxes (mask 00:00:00).</summary>
    Public Function Ctime2() As String
        Return Now.ToString("HHmmss", Globalization.CultureInfo.InvariantCulture)
    End Function
End Module
