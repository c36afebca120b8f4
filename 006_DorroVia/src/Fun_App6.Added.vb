Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
' The .xls (NPOI) form of fun_ExcelInData.
Partial Module Fun_App6
    ''' <summary>
    ''' fun_ExcelInData for an .xls template, written with NPOI instead of Excel: the same settings (TBA132
    ''' template and first row C04, C05 which query; TBA133/TBA134 the cells by column letter, type and
    ''' alignment), the filled copy saved as Excel\name_Temp1.xls, opened when le顯示, else handed back.
    ''' </summary>
    Public Function fun_ExcelInData_Npoi(ByVal by單據代碼 As String, ByVal by匯出代碼 As String, ByVal byWhereSQL As String, ByVal le顯示 As Boolean,
                                         ByRef ref檔案位置 As String, ByRef ref副屬檔名 As String, ByRef ref設定顯示 As Boolean, ByRef referrMessage As String) As Boolean
        Dim strSql主檔 As String = "", strSql輸出 As String = ""
        ref設定顯示 = False
        Try
            If by單據代碼.Trim = "" Or by匯出代碼.Trim = "" Then Throw New Exception("請先設定格式.")
            If Not fun_ExcelOutTSQL(by單據代碼, byWhereSQL, strSql主檔, strSql輸出, referrMessage) Then Throw New Exception(referrMessage)
            Dim dt自訂 As DataTable = SqlP_Table(AdoConn1, "select * from TBA132 where A01=? and A02=?", by單據代碼, by匯出代碼)
            If dt自訂.Rows.Count = 0 Then ref設定顯示 = True : Throw New Exception("請先設定格式.。")
            Dim by檔案 As String = Trim(dt自訂.Rows(0)("C02"))
            If Not IO.File.Exists(Apppath & "\Image\" & by檔案) Then Throw New Exception("Excel 格式不存在.")
            Dim lent As Integer = CINT_X(dt自訂.Rows(0)("C04"))
            Dim main As Boolean = Trim(dt自訂.Rows(0)("C05") & "") = "A"
            Dim dt As DataTable = AdoConn1.GetDataTable(AdoConn1, If(main, strSql主檔, strSql輸出), referrMessage)
            If referrMessage.Trim <> "" Then Throw New Exception(referrMessage)
            Dim dtCol As DataTable = SqlP_Table(AdoConn1, "select a.*,b.C02 as 型態 from " & If(main, "TBA133 a inner join TBA131M b", "TBA134 a inner join TBA131L b") &
                                                " on a.A01=b.A01 and a.C01=b.A02 where a.A01=? and a.A02=?", by單據代碼, by匯出代碼)
            If dt.Rows.Count = 0 Then Throw New Exception("無符合資料 !!")
            Dim wb As HSSFWorkbook
            Using fs As New IO.FileStream(Apppath & "\Image\" & by檔案, IO.FileMode.Open, IO.FileAccess.Read)
                wb = New HSSFWorkbook(fs)
            End Using
            Dim sheet As ISheet = wb.GetSheetAt(0)
            Dim align As New Dictionary(Of String, ICellStyle)
            For Each a In {New With {.k = "L", .v = HorizontalAlignment.Left}, New With {.k = "R", .v = HorizontalAlignment.Right}, New With {.k = "C", .v = HorizontalAlignment.Center}}
                align(a.k) = wb.CreateCellStyle() : align(a.k).Alignment = a.v
            Next
            For Each r As DataRow In dt.Rows
                Dim row As IRow = If(sheet.GetRow(lent - 1), sheet.CreateRow(lent - 1))
                For Each c As DataRow In dtCol.Rows
                    Dim type As String = Trim(c("型態") & "").ToUpper
                    Dim abc As String = ExcelInText(type, Trim(r(Trim(c("C01") & "")) & ""))
                    Dim cell As ICell = row.GetCell(NPOI.SS.Util.CellReference.ConvertColStringToIndex(Trim(c("C02") & "")), MissingCellPolicy.CREATE_NULL_AS_BLANK)
                    If type = "INT" AndAlso IsNumeric(abc) Then cell.SetCellValue(CDBL_X(abc)) Else cell.SetCellValue(abc)
                    If align.ContainsKey(Trim(c("C04") & "").ToUpper) Then cell.CellStyle = align(Trim(c("C04") & "").ToUpper)
                Next
                lent += 1
            Next
            Dim byFile() As String = Split(by檔案, ".")
            If byFile.Length <> 2 Then Throw New Exception("Excel檔案名稱異常,無法寄送")
            ref副屬檔名 = byFile(1)
            ref檔案位置 = String.Concat(Apppath, "\Excel\", Trim(byFile(0)), "_Temp1.", byFile(1))
            If IO.File.Exists(ref檔案位置) Then IO.File.SetAttributes(ref檔案位置, IO.FileAttributes.Archive) : IO.File.Delete(ref檔案位置)
            wb.ForceFormulaRecalculation = True
            Using fs As New IO.FileStream(ref檔案位置, IO.FileMode.Create)
                wb.Write(fs)
            End Using
            If le顯示 AndAlso Not pub_open_prnExcel(X1, ref檔案位置, referrMessage) Then Throw New Exception(referrMessage)
            Return True
        Catch ex As Exception
            referrMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The text a cell of fun_ExcelInData gets for its type: an amount formatted, a marketplace store id, store name or order id taken out of the order's flags.</summary>
    Private Function ExcelInText(ByVal type As String, ByVal abc As String) As String
        If type = "INT" Then Return FormatRound(abc, True, False)
        If abc.IndexOf("(shopee_API)") = -1 Then Return abc
        Dim cvs As Boolean = abc.IndexOf("全家") <> -1 Or abc.IndexOf("7-11") <> -1
        Dim byT() As String = Split(abc, " ")
        Select Case type
            Case "SHOPEEAPI_STOREID"
                If cvs Then Return If(abc.IndexOf("店號") <> -1, abc.Replace("店號", "✩").Split("✩"c)(1).Replace("€L", "✩").Split("✩"c)(0), abc)
                Return If(byT.Length >= 3, byT(2).Replace("€L", "✩").Split("✩"c)(0), abc)
            Case "SHOPEEAPI_STORENAME"
                If cvs Then Return If(abc.IndexOf("店號") <> -1, abc.Replace("7-11 ", "").Replace("全家", "").Split(" "c)(0), abc)
                Return If(Trim(byT(0)) <> "", byT(0).Replace("萊爾富", ""), abc)
            Case "SHOPEEAPI_ORDERID"
                Dim f() As String = Split(abc, "€")
                Return If(f.Length > 1, f(0), abc)
        End Select
        Return abc
    End Function

    ''' <summary>The custom Excel template print of a document under its other name (pub_套印跑法 format "C").</summary>
    Public Function fun_Exceldefprn3(ByVal by單據 As String, ByVal by單號 As String, ByVal le顯示 As Boolean, ByRef ref檔案位置 As String,
                                     ByRef ref副屬檔名 As String, ByRef ref設定顯示 As Boolean, ByRef referrMessage As String) As Boolean
        Return fun_Exceldefprn2(by單據, by單號, le顯示, ref檔案位置, ref副屬檔名, ref設定顯示, referrMessage)
    End Function

    ' The queries and file steps of the user-defined Excel prints and exports.
    ''' <summary>The line table of each document table the prints know.</summary>
    Private ReadOnly ExcelLines As New Dictionary(Of String, String) From {
        {"TBB009", "TBB011"}, {"TBB009L", "TBB011L"}, {"TBB009R", "TBB011R"}, {"TBB009Q", "TBB011Q"}, {"TBB014", "TBB015"}, {"TBB022", "TBB023"},
        {"TBB022L", "TBB023L"}, {"TBB022Q", "TBB023Q"}, {"TBB107", "TBB108"}, {"TBB109", "TBB110"}, {"TBB018", "TBB019"}, {"TBB016", "TBB017"}, {"TBB006", "TBB007"}}
    Private Function ExcelLinesOf(ByVal tb As String, ByRef err As String) As String
        If ExcelLines.ContainsKey(tb.Trim) Then Return ExcelLines(tb.Trim)
        err = fw("此單據無自訂列印:") & tb
        Return ""
    End Function
    ''' <summary>The head (sqlHead) and line (sqlLines, in line order) queries of document no of table tb.</summary>
    Public Function fun_ExceldefTSQL(ByVal tb As String, ByVal no As String, ByVal by As String, ByRef sqlHead As String, ByRef sqlLines As String, ByRef referrMessage As String) As Boolean
        Dim lines As String = ExcelLinesOf(tb, referrMessage)
        If lines = "" Then Return False
        sqlHead = "select * from " & tb & " where A01=" & SqlInsert(no, False)
        sqlLines = "select * from " & lines & " where A01=" & SqlInsert(no, False) & " order by 2,3"
        Return True
    End Function
    ''' <summary>For an export: the heads of table tb that where (a WHERE on alias a) picks, and all their lines.</summary>
    Public Function fun_ExcelOutTSQL(ByVal tb As String, ByVal where As String, ByRef sqlHead As String, ByRef sqlOut As String, ByRef referrMessage As String) As Boolean
        Dim lines As String = ExcelLinesOf(tb, referrMessage)
        If lines = "" Then Return False
        sqlHead = "select a.* from " & tb & " a " & where
        sqlOut = "select b.* from " & tb & " a inner join " & lines & " b on a.A01=b.A01 " & where
        Return True
    End Function

    ''' <summary>Column letters (A, B, .. AA) as the 0-based column of an NPOI sheet.</summary>
    Public Function np_CN(ByVal letters As String) As Integer
        Dim n As Integer = 0
        For Each ch As Char In letters.Trim.ToUpper
            If ch < "A"c OrElse ch > "Z"c Then Exit For
            n = n * 26 + (AscW(ch) - 64)
        Next
        Return n - 1
    End Function

    ''' <summary>Page breaks of X1's sheet: a new page after every nRows lines, up to nLast lines per page.</summary>
    Public Sub PuSub_X1_拆行(ByVal X1 As Object, ByVal nRows As Integer, ByVal nLast As Integer)
        Try
            Dim used As Integer = X1.ActiveSheet.UsedRange.Rows.Count
            For r As Integer = Math.Min(Math.Max(nRows, 1), nLast) + 1 To used Step Math.Min(Math.Max(nRows, 1), nLast)
                X1.ActiveSheet.HPageBreaks.Add(X1.Rows(r))
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Function ExcelTempFile(ByVal dir As String, ByVal name As String, ByVal ext As String) As String
        If dir.Trim = "" Then dir = Apppath & "\Temp"
        IO.Directory.CreateDirectory(dir)
        Return IO.Path.Combine(dir, If(name.Trim = "", "XLS", name.Trim) & "_" & getDayyyyyMMddHHmmssfff() & ext)
    End Function
    ''' <summary>X1's workbook saved as a PDF (after printing when bolPrinted) into the temp folder: rFile; False with rErr.</summary>
    Public Function pri_Excel_obj_PDF(ByVal X1 As Object, ByVal bolPrinted As Boolean, ByVal no As String, ByRef rFile As String, ByVal mergeName As String, ByRef rErr As String) As Boolean
        Return pri_Excel_obj_PDF_存檔案(X1, "", no, rFile, mergeName, rErr)
    End Function
    Public Function pri_Excel_obj_PDF_存檔案(ByVal X1 As Object, ByVal dir As String, ByVal no As String, ByRef rFile As String, ByVal name As String, ByRef rErr As String) As Boolean
        Try
            rFile = ExcelTempFile(dir, If(name.Trim = "", no, name), ".pdf")
            X1.ActiveWorkbook.ExportAsFixedFormat(0, rFile)
            X1.ActiveWorkbook.Close(False)
            Return True
        Catch ex As Exception
            rErr = ex.Message : rFile = ""
            Return False
        End Try
    End Function
    ''' <summary>X1's workbook saved as an Excel file into dir (the temp folder when blank): rFile; False with rErr.</summary>
    Public Function pri_Excel_obj_SaveAsExcel(ByVal X1 As Object, ByVal no As String, ByRef rFile As String, ByRef rErr As String) As Boolean
        Return pri_Excel_obj_SaveAsExcel_存檔案(X1, "", no, rFile, rErr)
    End Function
    Public Function pri_Excel_obj_SaveAsExcel_存檔案(ByVal X1 As Object, ByVal dir As String, ByVal no As String, ByRef rFile As String, ByRef rErr As String) As Boolean
        Try
            rFile = ExcelTempFile(dir, no, ".xls")
            X1.ActiveWorkbook.SaveAs(rFile)
            X1.ActiveWorkbook.Close(False)
            Return True
        Catch ex As Exception
            rErr = ex.Message : rFile = ""
            Return False
        End Try
    End Function
End Module

''' <summary>Where the user-defined Excel print stands: its row counter, set back to the template's first line (A1) before a print.</summary>
Module _Fun_Xls
    Public PubMod_Xls_AA01 As Integer = 1
    Public Sub PubMod_Xls_AA01_Set()
        PubMod_Xls_AA01 = 1
    End Sub
End Module
