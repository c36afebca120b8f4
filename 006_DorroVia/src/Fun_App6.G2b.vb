' The queries and file steps of the user-defined Excel prints and exports (helper G2b).
Partial Module Fun_App6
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
