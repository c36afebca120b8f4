Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
' The .xls (NPOI) form of fun_ExcelInData (helper F1c).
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
End Module
