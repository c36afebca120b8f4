' Fills an Excel template with query results and either leaves it open or saves a copy of it. The
' export settings come from TBA132: the template file in C02, the first data row in C04 and the
' source choice in C05. Column mappings come from TBA133 and TBA134, and the SQL text comes from
' fun_ExcelOutTSQL. Each mapping row writes one formatted cell per data row into the shared Excel
' instance X1, moving down one row per record. Every failure sets Err.Description and calls
' Err.Raise. The outer Catch turns that message into referrMessage and a False result.
Imports System.IO
Imports System.Data.OleDb
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop

Partial Module Fun_App6

    ''' <summary>
    ''' Returns True only after the template was filled. The ByRef path and extension are set only
    ''' on the save branch. ref設定顯示 becomes True only when TBA132 has no matching row.
    ''' </summary>
    Public Function fun_ExcelInData(ByVal by單據代碼 As String _
            , ByVal by匯出代碼 As String _
            , ByVal byWhereSQL As String _
            , ByVal le顯示 As Boolean _
            , ByRef ref檔案位置 As String _
            , ByRef ref副屬檔名 As String _
            , ByRef ref設定顯示 As Boolean _
            , ByRef referrMessage As String) As Boolean

        ' Worksheet row cursor. It starts at C04 and goes up by one per data row, and both fill
        ' loops share it.
        Dim lent As Integer
        Dim strSql As String
        Dim iRow As Integer
        Dim da As New DataTable
        Dim ado As New System.Text.StringBuilder
        Dim dt明細 As DataTable = New DataTable
        Dim strSql主檔 As String = ""
        Dim strSql輸出 As String = ""
        Dim dt主檔 As New DataTable
        Dim dt網 As New DataTable
        Dim dt自訂 As New DataTable
        Dim dt明自訂 As New DataTable
        Dim dt明網 As New DataTable

        Dim by單號 As String = by單據代碼
        Dim byExcel格式 As String = by匯出代碼
        Dim by資料 As String = byWhereSQL
        Dim by檔案 As String = ""

        ' Each check below sets Err.Description before Err.Raise. The outer Catch reads that
        ' description back as the error message, so the order matters.
        Try
            ref設定顯示 = False

            ' Blank codes are rejected before any query runs.
            If by單號.Trim = "" Or byExcel格式.Trim = "" Then
                Err.Description = "請先設定格式."
                Err.Raise(1)
            End If

            ' Builds both candidate statements up front. Only one of them is run later, as chosen
            ' by C05.
            If fun_ExcelOutTSQL(by單號, by資料, strSql主檔, strSql輸出, referrMessage) = False Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If
            '//end 設定輸出明細資料

            strSql = "select * from TBA132"
            ' Selects the export setting by document code A01 and format code A02. Only the first
            ' returned row is used.
            strSql = strSql & String.Format(" where A01={0}", SqlInsert(by單號, False))
            strSql = strSql & String.Format(" and A02={0}", SqlInsert(byExcel格式, False))
            ' After each GetDataTable, any non-blank referrMessage is treated as failure.
            dt自訂 = AdoConn1.GetDataTable(AdoConn1, strSql, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            ' When no setting row exists, the flag is raised so the caller can tell that the
            ' format still needs to be set up, rather than that some other error occurred.
            If dt自訂.Rows.Count <= 0 Then
                ref設定顯示 = True
                Err.Description = "請先設定格式.。"
                Err.Raise(1)
            Else
                '//取得檔案位置及目前開始行數
                by檔案 = Trim(dt自訂.Rows(0)("C02"))
                ' C04 is converted implicitly to Integer. A non-numeric value throws and ends up
                ' in the outer Catch.
                lent = dt自訂.Rows(0)("C04")

                If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & by檔案) = False Then
                    Err.Description = "Excel 格式不存在."
                    Err.Raise(1)
                Else
                    Try
                        ' Marks the template read-only so the filled workbook cannot overwrite it.
                        ' Any failure to set the attribute is ignored.
                        IO.File.SetAttributes(Apppath & "\Image\" & by檔案, IO.FileAttributes.ReadOnly)
                    Catch ex As Exception

                    End Try
                End If
            End If

            ' C05 = "A" runs the main-record statement, and any other value runs the second one.
            ' The table not chosen stays empty, so its fill loop runs zero times.
            If Trim(dt自訂.Rows(0)("C05")) = "A" Then
                dt主檔 = AdoConn1.GetDataTable(AdoConn1, strSql主檔, referrMessage)
                If referrMessage.Trim <> "" Then
                    Err.Description = referrMessage
                    Err.Raise(1)
                End If

            Else
                dt網 = AdoConn1.GetDataTable(AdoConn1, strSql輸出, referrMessage)
                If referrMessage.Trim <> "" Then
                    Err.Description = referrMessage
                    Err.Raise(1)
                End If

            End If

            ' Each mapping row gives a source field (C01), a target column letter (C02), an
            ' alignment code (C04) and a type from TBA131M, joined on A01 and C01 = A02.
            strSql = "select a.*,b.C02 as 型態 from TBA133 a"
            strSql = strSql & " inner join TBA131M b on a.A01=b.A01 and a.C01=b.A02"
            strSql = strSql & String.Format(" where a.A01={0}", SqlInsert(by單號, False))
            strSql = strSql & String.Format(" and a.A02={0}", SqlInsert(byExcel格式, False))
            dt明自訂 = AdoConn1.GetDataTable(AdoConn1, strSql, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            ' The same mapping shape for the second source, with types taken from TBA131L.
            strSql = " select a.*,b.C02 as 型態 from TBA134 a"
            strSql = strSql & " inner join TBA131L b on a.A01=b.A01 and a.C01=b.A02"
            strSql = strSql & String.Format(" where a.A01={0}", SqlInsert(by單號, False))
            strSql = strSql & String.Format(" and a.A02={0}", SqlInsert(byExcel格式, False))
            dt明網 = AdoConn1.GetDataTable(AdoConn1, strSql, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            ' When no data rows exist, Excel is never opened and control drops to the "no matching
            ' data" error.
            If dt主檔.Rows.Count + dt網.Rows.Count > 0 Then
                Try

                    Dim li轉換格式 As String
                    Dim oCol As String
                    Dim abc As String = ""

                    '//開啟Excel  
                    pubOpenExcelApplication(X1)
                    ' Opens the template in the module-level Excel instance. Later cell writes go
                    ' to its active sheet.
                    pubOpenExcel(X1, Apppath & "\Image\" & by檔案, False, "")

                    ' Kept hidden while cells are written. The Finally block decides whether to
                    ' show it.
                    X1.Visible = False

                    For iRow = 0 To dt主檔.Rows.Count - 1

                        '//主檔
                        For RR As Integer = 0 To dt明自訂.Rows.Count - 1

                            ' The cell address is the column letter plus the row cursor. For
                            ' example, C02 "b" with lent 5 gives "B5".
                            oCol = Trim(dt明自訂.Rows(RR)("C01"))
                            li轉換格式 = Trim(dt明自訂.Rows(RR)("C02")).ToUpper
                            ' Concatenating with "" turns a DBNull field into an empty string
                            ' before trimming.
                            abc = Trim(dt主檔.Rows(iRow)(oCol) & "")
                            Dim byType As String = Trim(dt明自訂.Rows(RR)("型態")).ToUpper

                            ' Every type except INT sets the cell to the text format "@", so
                            ' values such as leading-zero codes are kept as typed. INT values are
                            ' passed through FormatRound instead and keep the cell's existing
                            ' format.
                            Select Case byType
                                Case "STRING".ToUpper
                                    X1.Range(li轉換格式 _
                                             & lent.ToString).NumberFormatLocal = "@"
                                Case "INT".ToUpper
                                    abc = FormatRound(abc, True, False)
                                ' Applies only to values carrying the "(shopee_API)" marker. For
                                ' the two chain markers, the text after "店號" is taken and cut at
                                ' the first "€L". For example, "x 店號123€Ly" gives "123". "✩"
                                ' serves as a one-character split token.
                                Case "SHOPEEAPI_STOREID".ToUpper
                                    X1.Range(li轉換格式 _
                                             & lent.ToString).NumberFormatLocal = "@"
                                    If abc.IndexOf("(shopee_API)") <> -1 Then
                                        If abc.IndexOf("全家") <> -1 Or abc.IndexOf("7-11") <> -1 Then
                                            If abc.IndexOf("店號") <> -1 Then
                                                abc = abc.Replace("店號", "✩").Split("✩"c)(1).Replace("€L", "✩").Split("✩"c)(0)
                                            End If
                                        Else
                                            ' For other values, the third space-separated token is
                                            ' used, cut at "€L". For example, "a b 456€Lz" gives
                                            ' "456". With fewer than three tokens the value is
                                            ' left unchanged.
                                            Dim byT() As String = Split(abc, " ")
                                            If byT.Length >= 3 Then
                                                abc = byT(2).Replace("€L", "✩").Split("✩"c)(0)
                                            End If
                                        End If

                                    End If
                                ' For the chain markers, the chain prefixes are removed and the
                                ' first space-separated token is kept. Otherwise the first token
                                ' is kept with "萊爾富" removed, unless that token is blank.
                                Case "SHOPEEAPI_STORENAME".ToUpper
                                    X1.Range(li轉換格式 _
                                             & lent.ToString).NumberFormatLocal = "@"
                                    If abc.IndexOf("(shopee_API)") <> -1 Then
                                        If abc.IndexOf("全家") <> -1 Or abc.IndexOf("7-11") <> -1 Then
                                            If abc.IndexOf("店號") <> -1 Then
                                                abc = abc.Replace("7-11 ", "").Replace("全家", "").Split(" "c)(0)
                                            End If
                                        Else
                                            Dim byT() As String = Split(abc, " ")
                                            If Trim(byT(0)) <> "" Then
                                                abc = byT(0).Replace("萊爾富", "")
                                            End If
                                        End If
                                    End If
                                ' For marked values, keeps only the text before the first "€". For
                                ' example, "A1€B2" gives "A1". Text without "€" is unchanged.
                                Case "SHOPEEAPI_ORDERID".ToUpper
                                    X1.Range(li轉換格式 _
                                             & lent.ToString).NumberFormatLocal = "@"
                                    If abc.IndexOf("(shopee_API)") <> -1 Then
                                        Dim byT() As String = Split(abc, "€")
                                        If byT.Length > 1 Then
                                            abc = byT(0)
                                        End If
                                    End If
                                    Exit Select
                                Case Else
                                    X1.Range(li轉換格式 _
                                             & lent.ToString).NumberFormatLocal = "@"
                            End Select
                            ' Alignment uses the Excel horizontal alignment constants. A C04 value
                            ' other than L, R or C leaves the template's alignment as it is.
                            Select Case Trim(dt明自訂.Rows(RR)("C04")).ToUpper
                                Case "L"
                                    X1.Range(li轉換格式 & lent.ToString & ":" & li轉換格式 & lent.ToString).HorizontalAlignment = -4131 '靠左
                                Case "R"
                                    X1.Range(li轉換格式 & lent.ToString & ":" & li轉換格式 & lent.ToString).HorizontalAlignment = -4152 '靠右
                                Case "C"
                                    X1.Range(li轉換格式 & lent.ToString & ":" & li轉換格式 & lent.ToString).HorizontalAlignment = -4108 '置中     
                            End Select
                            ' The value is written after the number format is set, so
                            ' text-formatted cells store it as text.
                            X1.Range(li轉換格式 & lent.ToString).Value = abc
                        Next
                        ' One worksheet row per data record, whatever the number of mapped
                        ' columns.
                        lent += 1
                        ' Every tenth record (iRow 0, 10, 20 and so on) yields to the message loop
                        ' so the UI keeps responding during long exports.
                        If iRow Mod 10 = 0 Then System.Windows.Forms.Application.DoEvents()
                    Next


                    '網
                    For iRow = 0 To dt網.Rows.Count - 1

                        '//明細
                        For dd As Integer = 0 To dt明網.Rows.Count - 1
                            ' Repeats the main loop for the second source. Its rows continue from
                            ' where lent stopped.
                            oCol = Trim(dt明網.Rows(dd)("C01"))
                            li轉換格式 = Trim(dt明網.Rows(dd)("C02")).ToUpper
                            abc = Trim(dt網.Rows(iRow)(oCol) & "")
                            Dim byType As String = Trim(dt明網.Rows(dd)("型態")).ToUpper

                            Select Case byType
                                ' Behaves the same as the ToUpper form in the first loop, since
                                ' the literal is already upper case.
                                Case "STRING"
                                    X1.Range(li轉換格式 _
                                             & lent.ToString).NumberFormatLocal = "@"
                                Case "INT"
                                    abc = FormatRound(abc, True, False)
                                Case "SHOPEEAPI_STOREID".ToUpper
                                    X1.Range(li轉換格式 _
                                             & lent.ToString).NumberFormatLocal = "@"
                                    If abc.IndexOf("(shopee_API)") <> -1 Then
                                        If abc.IndexOf("全家") <> -1 Or abc.IndexOf("7-11") <> -1 Then
                                            If abc.IndexOf("店號") <> -1 Then
                                                abc = abc.Replace("店號", "✩").Split("✩"c)(1).Replace("€L", "✩").Split("✩"c)(0)
                                            End If
                                        Else
                                            Dim byT() As String = Split(abc, " ")
                                            If byT.Length >= 3 Then
                                                abc = byT(2).Replace("€L", "✩").Split("✩"c)(0)
                                            End If
                                        End If

                                    End If
                                Case "SHOPEEAPI_STORENAME".ToUpper
                                    X1.Range(li轉換格式 _
                                             & lent.ToString).NumberFormatLocal = "@"
                                    If abc.IndexOf("(shopee_API)") <> -1 Then
                                        If abc.IndexOf("全家") <> -1 Or abc.IndexOf("7-11") <> -1 Then
                                            If abc.IndexOf("店號") <> -1 Then
                                                abc = abc.Replace("7-11 ", "").Replace("全家", "").Split(" "c)(0)
                                            End If
                                        Else
                                            Dim byT() As String = Split(abc, " ")
                                            If Trim(byT(0)) <> "" Then
                                                abc = byT(0).Replace("萊爾富", "")
                                            End If
                                        End If

                                    End If

                                Case "SHOPEEAPI_ORDERID".ToUpper
                                    X1.Range(li轉換格式 _
                                             & lent.ToString).NumberFormatLocal = "@"
                                    If abc.IndexOf("(shopee_API)") <> -1 Then
                                        Dim byT() As String = Split(abc, "€")
                                        If byT.Length > 1 Then
                                            abc = byT(0)
                                        End If
                                    End If
                                    Exit Select
                                Case Else
                                    X1.Range(li轉換格式 _
                                             & lent.ToString).NumberFormatLocal = "@"
                            End Select

                            Select Case Trim(dt明網.Rows(dd)("C04")).ToUpper
                                Case "L"
                                    X1.Range(li轉換格式 & lent.ToString & ":" & li轉換格式 & lent.ToString).HorizontalAlignment = -4131 '靠左
                                Case "R"
                                    X1.Range(li轉換格式 & lent.ToString & ":" & li轉換格式 & lent.ToString).HorizontalAlignment = -4152 '靠右
                                Case "C"
                                    X1.Range(li轉換格式 & lent.ToString & ":" & li轉換格式 & lent.ToString).HorizontalAlignment = -4108 '置中     
                            End Select
                            X1.Range(li轉換格式 & lent.ToString).Value = abc
                        Next
                        ' The cursor is shared with the first loop, so output stays contiguous
                        ' whichever source was filled.
                        lent += 1
                        If iRow Mod 10 = 0 Then System.Windows.Forms.Application.DoEvents()
                    Next

                    ' Skips the "no matching data" raise. The Finally block below still runs
                    ' before the jump completes.
                    GoTo goOK

                Catch ex As Exception
                    ' Re-raises through Err, so the outer Catch reports whatever description was
                    ' last set.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' In display mode the workbook stays open for the user, nothing is saved and
                    ' the ByRef path outputs are not assigned.
                    If le顯示 = True Then
                        X1.Visible = True
                    Else
                        '//複製檔案為temp檔名
                        Dim byFile() As String = Split(by檔案, ".")

                        If byFile.Length <> 2 Then
                            X1.Visible = True
                            Err.Description = "Excel檔案名稱異常,無法寄送"
                            Err.Raise(1)
                        Else
                            Dim by新檔案 As String = String.Concat(Trim(byFile(0)), "_Temp1.", byFile(1))
                            ' Returns the extension and full output path under Apppath\Excel for
                            ' the caller's later use.
                            ref副屬檔名 = byFile(1)
                            ref檔案位置 = String.Concat(Apppath, "\Excel\", by新檔案)
                            ' Any earlier copy has its read-only flag cleared (its attributes are
                            ' set to Archive only) and is deleted, so SaveAs writes to a free
                            ' path.
                            If My.Computer.FileSystem.FileExists(String.Concat(Apppath, "\Excel\", by新檔案)) = True Then
                                IO.File.SetAttributes(String.Concat(Apppath, "\Excel\", by新檔案), IO.FileAttributes.Archive)
                                My.Computer.FileSystem.DeleteFile(String.Concat(Apppath, "\Excel\", by新檔案))
                            End If
                            X1.ActiveWorkbook.SaveAs(String.Concat(Apppath, "\Excel\", by新檔案))
                            X1.Visible = False
                            ' Closes all workbooks and ends Excel only on the save branch. In
                            ' display mode Excel keeps running.
                            X1.Workbooks.Close()
                            X1.Quit()
                        End If
                    End If

                    ' Releases this code's COM reference to Excel on both branches.
                    Marshal.ReleaseComObject(X1)
                End Try
            End If

            '錯誤
            Err.Description = "無符合資料 !!"
            Err.Raise(1)

goOK:

            '//正常
            Return True
        Catch ex As Exception
            ' Every raised error ends here. The returned message is the last Err.Description set,
            ' not the exception text.
            referrMessage = Err.Description
            '//失敗
            Return False
        Finally
            ' da is never filled. The forced collection runs after the Excel COM work on every
            ' path.
            da.Dispose()
            GC.Collect()
        End Try
    End Function

End Module
