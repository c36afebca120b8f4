' Fills an Excel template with the rows of a DataTable, using export settings stored in database
' tables, and then either shows the workbook or saves a filled copy. The function reads the
' template file name and start row from TBA132, and the column mapping and field types from TBA133
' joined with TBA131M. It then opens the template through the shared X1 Excel object and writes
' one worksheet row per data row. Errors are raised through Err, and the outer Catch turns them
' into a False return with the message in referrMessage.
Imports System.IO
Imports System.Text

Partial Module Fun_App6

    '定義 : 匯出exce部份

    Public Function fun_ExcelInData_dtOut(ByVal by單據代碼 As String, ByVal by匯出代碼 As String, ByVal byData_dt As DataTable, ByVal le顯示 As Boolean, _
                                          ByRef ref檔案位置 As String, ByRef ref副屬檔名 As String, ByRef ref設定顯示 As Boolean, ByRef label1 As Label, ByRef referrMessage As String) As Boolean
        ' rows列 holds the worksheet row being written. It starts at the TBA132 C04 value and
        ' advances by one per data row.
        Dim rows列 As Integer '列
        Dim sql As String
        Dim oInt As Integer

        Dim oDataTable_temp As New DataTable
        Dim stemp As New StringBuilder
        Dim dttemp As New DataTable
        Dim Data_TT41 As New DataTable
        Dim dt_TBA132_setup As New DataTable '顯示與寫入的格式設定
        Dim dt_TBA133_setup As New DataTable '欄位的設定
        Dim dt_灌入資料 As New DataTable
        Dim s單據代碼 As String = by單據代碼
        Dim s匯出代碼 As String = by匯出代碼
        Dim s檔名 As String = ""
        Try
            ref設定顯示 = False
            ' A blank document code or export code stops at once, because Err.Raise jumps to the
            ' outer Catch, which returns False.
            If s單據代碼.Trim = "" Or s匯出代碼.Trim = "" Then
                Err.Description = "請先設定格式."
                Err.Raise(1)
            End If

            '取出"Excel格式"
            sql = "select * from TBA132"
            ' Template settings are keyed by both codes, and only the first matching row is read
            ' below.
            sql = sql & String.Format(" where A01={0}", SqlInsert(s單據代碼, False))
            sql = sql & String.Format(" and A02={0}", SqlInsert(s匯出代碼, False))
            Data_TT41 = AdoConn1.GetDataTable(AdoConn1, sql, referrMessage)
            ' GetDataTable reports failure through referrMessage instead of throwing, so a
            ' non-blank message is turned into a raised error.
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            If Data_TT41.Rows.Count <= 0 Then
                ' ref設定顯示 becomes True only when no template setting exists, so the caller can
                ' tell this case apart from other failures.
                ref設定顯示 = True
                Err.Description = "請先設定格式.。"
                Err.Raise(1)
            Else
                ' C02 is the template file name under Apppath\Image and C04 is the first row to
                ' fill; with C04 = 5 the first data row goes on row 5.
                s檔名 = Trim(Data_TT41.Rows(0).Item("C02"))
                rows列 = CInt(Data_TT41.Rows(0).Item("C04"))

                '檢查檔案是否存在
                If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & s檔名) = False Then
                    Err.Description = "Excel 格式不存在."
                    Err.Raise(1)
                Else
                    Try
                        ' The read-only attribute guards the template against being overwritten,
                        ' since the filled workbook is written elsewhere with SaveAs. A failure
                        ' here is ignored.
                        File.SetAttributes(Apppath & "\Image\" & s檔名, FileAttributes.ReadOnly)
                    Catch ex As Exception

                    End Try
                End If
            End If

            '取出欄位的屬性
            sql = "select a.*,b.C02 as 型態 from TBA133 a"
            ' The join supplies each field's type as 型態. Each TBA133 row maps a source column name
            ' (C01) to a sheet column letter (C02), with the alignment in C04.
            sql = sql & " inner join TBA131M b on a.A01=b.A01 and a.C01=b.A02" '取出欄位的屬性
            sql = sql & String.Format(" where a.A01={0}", SqlInsert(s單據代碼, False))
            sql = sql & String.Format(" and a.A02={0}", SqlInsert(s匯出代碼, False))
            dt_TBA133_setup = AdoConn1.GetDataTable(AdoConn1, sql, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            ' The code works on a copy so the caller's table is left untouched. An empty table
            ' falls to the Else branch and raises the no-data error.
            dt_灌入資料 = byData_dt.Copy
            If dt_灌入資料.Rows.Count > 0 Then

                Try
                    Dim oField As String
                    Dim oColumn As String
                    Dim oValue As String = ""

                    Call PubOpenExcelApplication(X1)
                    Call PubOpenExcel(X1, Apppath & "\Image\" & s檔名, False, "")
                    X1.Visible = False
                    ' The outer loop walks data rows and the inner loop walks field settings, so
                    ' each cell address is oColumn & rows列; column "B" on row 5 gives "B5".
                    For oInt = 0 To dt_灌入資料.Rows.Count - 1
                        For j As Integer = 0 To dt_TBA133_setup.Rows.Count - 1
                            oField = Trim(dt_TBA133_setup.Rows(j).Item("C01"))
                            oColumn = Trim(dt_TBA133_setup.Rows(j).Item("C02")).ToUpper
                            ' Appending "" turns a DBNull value into an empty string before
                            ' trimming.
                            oValue = Trim(dt_灌入資料.Rows(oInt).Item(oField) & "")
                            '來源資料需格式化
                            Select Case Trim(dt_TBA133_setup.Rows(j).Item("型態")).ToUpper
                                Case "STRING" '字串
                                    ' "@" sets text format so Excel keeps the value as written,
                                    ' for example with leading zeros.
                                    X1.Range(oColumn & rows列.ToString).NumberFormatLocal = "@"
                                Case "INT" '數字
                                    oValue = FormatRound(oValue, True, False)
                                Case "IMAGE"
                                    '寬高
                                    Dim lnHeight As Integer = 20
                                    Dim lnWidth As Integer = 20
                                    Try
                                        ' The picture is square and sized from the cell height. A
                                        ' height under 20, or an error reading it, falls back to
                                        ' 20 by 20.
                                        lnHeight = CINT_X(X1.Range(oColumn & rows列.ToString).Height) '高度 ==> 像素
                                        lnWidth = lnHeight '寬度 ==> 像素
                                        If lnHeight < 20 Then lnHeight = 20 : lnWidth = 20
                                    Catch ex As Exception
                                        lnHeight = 20 : lnWidth = 20
                                    End Try
                                    X1.Range(oColumn & rows列.ToString).NumberFormatLocal = "@"
                                    ' An IMAGE field's value is appended directly to
                                    ' Apppath\Image\Item, and the picture is inserted only when
                                    ' that file exists.
                                    Dim sImgFile As String = Apppath & "\Image\Item" & oValue.Trim()
                                    If My.Computer.FileSystem.FileExists(sImgFile) = True Then
                                        If ExcelinertPic_套印(GetExlColInt(oColumn), rows列, sImgFile, 0, lnWidth, lnHeight, referrMessage, 0, 0, False) = False Then
                                        End If
                                    End If
                                Case Else
                                    X1.Range(oColumn & rows列.ToString).NumberFormatLocal = "@"
                            End Select

                            Select Case Trim(dt_TBA133_setup.Rows(j).Item("C04")).ToUpper
                                Case "L" '靠左對齊
                                    ' -4131, -4152 and -4108 are Excel's left, right and center
                                    ' horizontal alignment constants. Any other C04 value leaves
                                    ' the alignment as it is.
                                    X1.Range(oColumn & rows列.ToString & ":" & oColumn & rows列.ToString).HorizontalAlignment = -4131
                                Case "R"
                                    X1.Range(oColumn & rows列.ToString & ":" & oColumn & rows列.ToString).HorizontalAlignment = -4152
                                Case "C" '置中
                                    X1.Range(oColumn & rows列.ToString & ":" & oColumn & rows列.ToString).HorizontalAlignment = -4108
                            End Select

                            ' IMAGE cells receive no text value, because the picture takes the
                            ' place of the value.
                            Select Case Trim(dt_TBA133_setup.Rows(j).Item("型態")).ToUpper
                                Case "IMAGE"
                                Case Else
                                    X1.Range(oColumn & rows列.ToString).Value = oValue
                            End Select

                        Next
                        rows列 = rows列 + 1
                        ' Progress is shown on rows 0, 10, 20 and so on, and DoEvents lets the
                        ' label repaint during the loop.
                        If oInt Mod 10 = 0 Then
                            Show_Label(label1, "匯出..." & (oInt + 1).ToString & "/" & dt_灌入資料.Rows.Count.ToString, True)
                            Application.DoEvents()
                        End If

                    Next
                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' This Finally block runs whether or not filling succeeded, and it either
                    ' leaves the workbook visible or saves a copy.
                    If le顯示 Then
                        X1.Visible = True
                    Else
                        '先將檔案存於 檔名_Temp1.副檔名 並全部帶入值
                        Dim arrfile() As String = Split(s檔名, ".")
                        ' The name must split on "." into exactly two parts. "Report.xls" passes,
                        ' while "My.Report.xls" or a name with no extension raises an error and
                        ' leaves Excel visible.
                        If arrfile.Length <> 2 Then
                            X1.Visible = True
                            Err.Description = "Excel檔案名稱異常,無法寄送"
                            Err.Raise(1)
                        Else
                            ' For "Report.xls" the copy is Apppath\Excel\Report_Temp1.xls, and
                            ' "xls" is returned through ref副屬檔名.
                            Dim s副檔名 As String = Trim(arrfile(0)) & "_Temp1." & arrfile(1)
                            ref副屬檔名 = arrfile(1)
                            ref檔案位置 = Apppath & "\Excel\" & s副檔名
                            If My.Computer.FileSystem.FileExists(Apppath & "\Excel\" & s副檔名) = True Then
                                ' Setting the attribute to Archive replaces any read-only flag, so
                                ' the earlier copy can be deleted before SaveAs writes the new
                                ' one.
                                Call File.SetAttributes(Apppath & "\Excel\" & s副檔名, FileAttributes.Archive)
                                Call My.Computer.FileSystem.DeleteFile(Apppath & "\Excel\" & s副檔名)
                            End If
                            X1.ActiveWorkbook.SaveAs(Apppath & "\Excel\" & s副檔名)
                            X1.Visible = False
                            X1.Workbooks.Close()
                            X1.Quit()
                        End If
                    End If

                    ' The COM reference to X1 is released in both the visible and the saved paths.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            referrMessage = Err.Description
            Return False
        Finally
            oDataTable_temp.Dispose()
            GC.Collect()
        End Try

        ' This line is reached only when no error was raised. When the workbook was saved, ref檔案位置
        ' holds its path.
        Return True

    End Function

End Module
