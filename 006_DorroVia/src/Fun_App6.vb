' Fills a per-document-type Excel print template with one document's header and detail rows, then
' prints it, shows it, exports it to PDF or saves it as a workbook. fun_ExceldefTSQL supplies the
' header and detail queries. TBA123 holds the template settings, and TBA124/TBA125 (joined to
' TBA122M/TBA122L for a field type) map source columns to cells. Header fields are written once;
' detail fields go one sheet row per detail record, and rows are inserted when the configured
' limit is reached. Every failure sets Err.Description and calls Err.Raise, and the outer Catch
' turns that into referrMessage and a False result.
Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Office.Interop

Partial Module Fun_App6

    ''' <summary>
    ''' Returns True on success, or False with the reason in referrMessage. When le顯示 is True the
    ''' result is printed, exported to PDF or made visible; when it is False the file is exported
    ''' and its path comes back in ref檔案位置. ref設定顯示 becomes True only when no template settings row
    ''' exists for by單據.
    ''' </summary>
    Public Function fun_Exceldefprn2(ByVal by單據 As String, ByVal by單號 As String, _
                                     ByVal le顯示 As Boolean, _
                                     ByRef ref檔案位置 As String, _
                                     ByRef ref副屬檔名 As String, _
                                     ByRef ref設定顯示 As Boolean, _
                                     ByRef referrMessage As String) As Boolean

        Dim i As New DataTable

        Dim O1 As String
        Dim sb新自訂顯示 As New Text.StringBuilder
        Dim ii As Integer
        Dim jj As Integer
        Dim dt3主檔 As New DataTable
        Dim SQL As String = "", SQL1 As String = ""
        Dim K2 As Integer
        Dim K3 As Integer
        Dim K4 As Integer
        Dim dt2明細 As DataTable
        Dim dt1主檔 As DataTable
        Dim dt0設定 As DataTable
        Dim dt3欄位 As DataTable
        Dim dt4欄位 As DataTable

        Dim Pub_by單據 As String = by單據
        Dim Pub_by單號 As String = by單號

        Dim by列印浮水 As String = ""
        Dim by設定 As String = ""
        Dim by列印單號 As String = ""

        Dim by合併檔案 As String = ""
        Dim byPDF As Boolean = False

        ' Errors are signalled by setting Err.Description and raising; the outer Catch copies
        ' Err.Description into referrMessage, so each raise below must set the message first.
        Try
            ' Reset before any check, so only the missing-settings branch further down can leave
            ' this True.
            ref設定顯示 = False
            If Pub_by單號.Trim = "" Then
                Err.Description = "請先查詢單據."
                Err.Raise(1)
            End If

            ' fun_ExceldefTSQL fills SQL with the header query and SQL1 with the detail query; on
            ' failure its message is passed straight on.
            If Not fun_ExceldefTSQL(Pub_by單據, Pub_by單號, "", SQL, SQL1, referrMessage) Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If


            ' GetDataTable reports failure through referrMessage, so a non-blank message after
            ' each query is treated as an error.
            dt1主檔 = AdoConn1.GetDataTable(AdoConn1, SQL, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            dt2明細 = AdoConn1.GetDataTable(AdoConn1, SQL1, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            ' Only row 0 of the TBA123 settings is used. C01 is the template file name, C09 the
            ' page-number flag, C10 the header column shown in the left footer, C11 the PDF flag
            ' and C12 the merge-name source; C04 to C07 are read after the header is filled.
            O1 = "select * from TBA123"
            O1 &= String.Format(" where A01={0}", SqlInsert(Pub_by單據))
            dt0設定 = AdoConn1.GetDataTable(AdoConn1, O1, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            ' With no settings row, ref設定顯示 tells the caller that the template still has to be
            ' defined.
            If dt0設定.Rows.Count <= 0 Then
                ref設定顯示 = True
                Err.Description = "請先定義,在執行自訂列印。"
                Err.Raise(1)
            Else
                by列印單號 = Trim(dt0設定.Rows(0).Item("C01"))
                by設定 = Trim(dt0設定.Rows(0).Item("C09"))
                by列印浮水 = Trim(dt0設定.Rows(0).Item("C10"))

                ' The case labels are upper-case constants and the comparison is case-sensitive,
                ' so by單據 must already be upper case to match the TBA011 branch. Both branches set
                ' byPDF the same way; only TBA011 documents compute a merge name.
                Select Case by單據
                    Case "TBA011_01".ToUpper, "TBA011_02".ToUpper

                        If Trim(dt0設定.Rows(0).Item("C11")) = "A" Then
                            byPDF = True
                        Else
                            byPDF = False
                        End If
                        If byPDF Then
                            ' C12 chooses which TBA011 column names the merged PDF: A uses A01, B
                            ' uses C01 and C uses C30. Any other value, or no matching TBA011 row,
                            ' leaves by合併檔案 blank.
                            If Trim(dt0設定.Rows(0).Item("C12")) <> "" Then
                                O1 = " select A01,C01,C30 from TBA011 "
                                O1 &= String.Format(" where A01={0}", SqlInsert(by單號))
                                Dim dt4表頭 = AdoConn1.GetDataTable(AdoConn1, O1, referrMessage)
                                If referrMessage.Trim <> "" Then
                                    Err.Description = referrMessage
                                    Err.Raise(1)
                                End If
                                If dt4表頭.Rows.Count >= 1 Then
                                    Select Case Trim(dt0設定.Rows(0).Item("C12"))
                                        Case "A"
                                            by合併檔案 = Trim(dt4表頭.Rows(0).Item("A01"))
                                        Case "B"
                                            by合併檔案 = Trim(dt4表頭.Rows(0).Item("C01"))
                                        Case "C"
                                            by合併檔案 = Trim(dt4表頭.Rows(0).Item("C30"))
                                    End Select
                                End If
                            End If
                        End If
                    Case Else
                        If Trim(dt0設定.Rows(0).Item("C11")) = "A" Then
                            byPDF = True
                        Else
                            byPDF = False
                        End If
                End Select

                ' The template must exist under Apppath\Image. It is then marked read-only, and
                ' any error while setting the attribute is ignored.
                If Not My.Computer.FileSystem.FileExists(Apppath & "\Image\" & by列印單號) Then
                    Err.Description = "自訂列印 Excel 格式不存在."
                    Err.Raise(1)
                Else
                    Try
                        System.IO.File.SetAttributes(Apppath & "\Image\" & by列印單號, FileAttributes.ReadOnly)
                    Catch ex As Exception

                    End Try
                End If

            End If

            ' Header field map: C01 is the source column in the header row, C02 the sheet column
            ' letter, C03 the sheet row and C04 the alignment. 型態 comes from TBA122M.
            O1 = "select a.*,b.C02 as 型態 from TBA124 a"
            O1 &= " inner join TBA122M b on a.A01=b.A01 and a.C01=b.A02"
            O1 &= String.Format(" where a.A01={0}", SqlInsert(Pub_by單據))
            dt3欄位 = AdoConn1.GetDataTable(AdoConn1, O1, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            ' Detail field map: the same C01, C02 and C04 meaning, but the row is taken from the
            ' running detail row hpR. 型態 comes from TBA122L.
            O1 = " select a.*,b.C02 as 型態 from TBA125 a"
            O1 &= " inner join TBA122L b on a.A01=b.A01 and a.C01=b.A02"
            O1 &= String.Format(" where a.A01={0}", SqlInsert(Pub_by單據))
            dt4欄位 = AdoConn1.GetDataTable(AdoConn1, O1, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            ' An empty header result skips all Excel work and raises the no-data message instead.
            If dt1主檔.Rows.Count > 0 Then
                Try
                    Dim ky自訂 As Boolean = True
                    Dim hpR As Integer
                    Dim sh As String
                    Dim a1 As Integer
                    Dim s1 As String
                    Dim h2 As Integer
                    Dim h3 As Integer
                    Dim h4 As Integer

                    ' 29 is only a default; C05 replaces it before the first row-limit check.
                    Dim Max_row行數 = 29
                    Dim yi As String = ""
                    ' The template is opened and kept hidden while cells are filled. Whether it is
                    ' shown or exported is decided in the Finally block.
                    PubOpenExcelApplication(X1)
                    PubOpenExcel(X1, Apppath & "\Image\" & by列印單號)

                    X1.Visible = False

                    For ii = 0 To dt2明細.Rows.Count - 1
                        ' ky自訂 is True only on the first detail pass, so header cells and the row
                        ' settings are handled exactly once.
                        If ky自訂 Then
                            For K2 = 0 To dt3欄位.Rows.Count - 1
                                s1 = Trim(dt3欄位.Rows(K2).Item("C01"))
                                sh = Trim(dt3欄位.Rows(K2).Item("C02")).ToUpper
                                a1 = CINT_X(dt3欄位.Rows(K2).Item("C03") & "")
                                ' Appending "" turns a DBNull header value into an empty string
                                ' before trimming.
                                yi = Trim(dt1主檔.Rows(0).Item(s1) & "")

                                ' STRING and unknown types set the cell to text format "@" so
                                ' Excel stores the value as typed. INT goes through FormatRound,
                                ' INTQ and INTPQ go through FRd_9Q with the global PuC748 or
                                ' PuC749, and RATE uses FRd_9Q with 4.
                                Select Case Trim(dt3欄位.Rows(K2).Item("型態")).ToUpper
                                    Case "STRING"
                                        X1.Range(sh & a1.ToString, Type.Missing).NumberFormatLocal = "@"
                                    Case "INT"
                                        yi = FormatRound(yi)
                                    Case "INTQ"
                                        yi = FRd_9Q(yi, PuC748)
                                    Case "INTPQ"
                                        yi = FRd_9Q(yi, PuC749)
                                    Case "RATE"
                                        yi = FRd_9Q(yi, 4)
                                    ' Uses a barcode font and wraps the value in asterisks, the
                                    ' Code 39 start/stop characters. For example, value 123 is
                                    ' written as *123*.
                                    Case "BARCODE"
                                        X1.Range(sh & a1.ToString, Type.Missing).Font.Name = "IDAutomationHC39M"
                                        yi = "*" & yi & "*"
                                    ' LOGO places a picture instead of text. Width is PuC90, or 60
                                    ' when PuC90 is 0, and is not capped. Height is PuC91 unless
                                    ' it is 0 or above 60, so 45 stays 45 while 80 becomes 60.
                                    Case "LOGO"
                                        Dim im As String = ""
                                        Dim aw As Short
                                        If PuC90 = 0# Then
                                            aw = 60
                                        Else
                                            aw = PuC90
                                        End If
                                        Dim bh As Short
                                        If PuC91 = 0# Or PuC91 > 60 Then
                                            bh = 60
                                        Else
                                            bh = PuC91
                                        End If
                                        X1.Range(sh & a1.ToString, Type.Missing).NumberFormatLocal = "@"
                                        ' Prefers a logo file suffixed with "_" plus the field
                                        ' value, falls back to the unsuffixed PuIMGLOG_001 file,
                                        ' and skips the picture when neither exists. The insert
                                        ' result is ignored.
                                        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001 & "_" & Trim(yi)) Then
                                            im = Apppath & "\Image\" & PuIMGLOG_001 & "_" & Trim(yi)
                                        Else
                                            im = Apppath & "\Image\" & PuIMGLOG_001
                                        End If
                                        If My.Computer.FileSystem.FileExists(im) Then
                                            If ExcelinertPic_套印(GetExlColInt(sh), a1, im, 0, aw, bh, referrMessage, 0#, 0#) Then
                                            End If
                                        End If
                                    Case Else
                                        X1.Range(sh & a1.ToString, Type.Missing).NumberFormatLocal = "@"
                                End Select

                                ' L, R and C set horizontal alignment; any other code keeps the
                                ' template's alignment.
                                Select Case Trim(dt3欄位.Rows(K2).Item("C04")).ToUpper
                                    Case "L"
                                        X1.Range(sh & a1.ToString & ":" & sh & a1.ToString, Type.Missing).HorizontalAlignment = Excel.Constants.xlLeft
                                    Case "R"
                                        X1.Range(sh & a1.ToString & ":" & sh & a1.ToString, Type.Missing).HorizontalAlignment = Excel.Constants.xlRight
                                    Case "C"
                                        X1.Range(sh & a1.ToString & ":" & sh & a1.ToString, Type.Missing).HorizontalAlignment = Excel.Constants.xlCenter
                                End Select
                                ' A LOGO cell receives only the picture; its file key is not
                                ' written as text.
                                If Trim(dt3欄位.Rows(K2).Item("型態")).ToUpper <> "LOGO" Then
                                    X1.Range(sh & a1.ToString, Type.Missing).Value(Type.Missing) = yi
                                End If
                            Next
                            ' These settings are read after the header cells are filled. hpR, the
                            ' running detail row, starts at C04, and h3 keeps the same value only
                            ' as a flag: when C04 is 0 or less, no detail cells are written but
                            ' hpR still advances.
                            hpR = CINT_X(dt0設定.Rows(0).Item("C04") & "")
                            h3 = CINT_X(dt0設定.Rows(0).Item("C04") & "")
                            Max_row行數 = CINT_X(dt0設定.Rows(0).Item("C05") & "")
                            h4 = CINT_X(dt0設定.Rows(0).Item("C06") & "")
                            h2 = CINT_X(dt0設定.Rows(0).Item("C07") & "")
                            ' Picture height (C06) and width (C07) default to 20 when they are not
                            ' positive. They are passed in the same width, height order as the
                            ' logo size.
                            If h4 <= 0 Then
                                h4 = 20
                            End If
                            If h2 <= 0 Then
                                h2 = 20
                            End If

                            ky自訂 = False
                        End If
                        If h3 > 0 Then
                            For K3 = 0 To dt4欄位.Rows.Count - 1
                                s1 = Trim(dt4欄位.Rows(K3).Item("C01"))
                                sh = Trim(dt4欄位.Rows(K3).Item("C02")).ToUpper

                                ' CODING writes the 1-based line number, so the first detail
                                ' record shows 1 whatever the source column holds.
                                If Trim(dt4欄位.Rows(K3).Item("型態")).ToUpper = "CODING" Then
                                    yi = ii + 1
                                Else
                                    yi = Trim(dt2明細.Rows(ii).Item(s1) & "")
                                End If

                                Select Case Trim(dt4欄位.Rows(K3).Item("型態")).ToUpper
                                    Case "STRING"
                                        X1.Range(sh & hpR.ToString, Type.Missing).NumberFormatLocal = "@"
                                    Case "INT"
                                        ' Only the detail column named 折扣 gets a percent sign, so
                                        ' 15 becomes FormatRound("15") followed by "%".
                                        If s1.Trim = "折扣" Then
                                            yi = FormatRound(yi) & "%"
                                        Else
                                            yi = FormatRound(yi)
                                        End If

                                    ' INTZERO leaves the cell blank when the value converts to 0
                                    ' and otherwise formats it like INT.
                                    Case "INTZERO"
                                        If CDBL_X(yi) = 0 Then
                                            yi = ""
                                        Else
                                            yi = FormatRound(yi)
                                        End If
                                    Case "INTQ"
                                        yi = FRd_9Q(yi, PuC748)
                                    Case "INTPQ"
                                        yi = FRd_9Q(yi, PuC749)
                                    ' Both unit types call fun_單位換算 with this row's 採購單位換算數, so
                                    ' the detail query must return that column. UNITQTY keeps the
                                    ' first converted output and UNITQTYMOD keeps the second.
                                    Case "UNITQTY"
                                        Dim by參考 = ""
                                        Dim by參考庫存 = ""
                                        fun_單位換算(yi, dt2明細.Rows(ii).Item("採購單位換算數") & "", "", "", by參考, by參考庫存)
                                        yi = by參考
                                    Case "UNITQTYMOD"
                                        Dim by參考 = ""
                                        Dim by參考庫存 = ""
                                        fun_單位換算(yi, dt2明細.Rows(ii).Item("採購單位換算數") & "", "", "", by參考, by參考庫存)
                                        yi = by參考庫存
                                    Case "RATE"
                                        yi = FRd_9Q(yi, 4)
                                    ' The image path is Apppath\Image\Item followed directly by
                                    ' the value with no separator, so A01 looks for
                                    ' ...\Image\ItemA01. A missing file leaves the cell empty
                                    ' because IMAGE values are never written as text.
                                    Case "IMAGE"
                                        X1.Range(sh & hpR.ToString, Type.Missing).NumberFormatLocal = "@"
                                        Dim im As String = Apppath & "\Image\Item" & yi.Trim
                                        If My.Computer.FileSystem.FileExists(im) Then
                                            If ExcelinertPic_套印(GetExlColInt(sh), hpR, im, 0, h2, h4, referrMessage, 0#, 0#) Then
                                            End If
                                        End If

                                    Case "BARCODE"
                                        X1.Range(sh & hpR.ToString, Type.Missing).Font.Name = "IDAutomationHC39M"
                                        yi = "*" & yi & "*"

                                    Case Else
                                        X1.Range(sh & hpR.ToString, Type.Missing).NumberFormatLocal = "@"
                                End Select
                                Select Case Trim(dt4欄位.Rows(K3).Item("C04")).ToUpper
                                    Case "L"
                                        X1.Range(sh & hpR.ToString & ":" & sh & hpR.ToString, Type.Missing).HorizontalAlignment = Excel.Constants.xlLeft
                                    Case "R"
                                        X1.Range(sh & hpR.ToString & ":" & sh & hpR.ToString, Type.Missing).HorizontalAlignment = Excel.Constants.xlRight
                                    Case "C"
                                        X1.Range(sh & hpR.ToString & ":" & sh & hpR.ToString, Type.Missing).HorizontalAlignment = Excel.Constants.xlCenter
                                End Select
                                If Trim(dt4欄位.Rows(K3).Item("型態")).ToUpper <> "IMAGE" Then
                                    X1.Range(sh & hpR.ToString, Type.Missing).Value(Type.Missing) = yi
                                End If
                            Next
                        End If
                        ' The row advances for every detail record, even when detail output is
                        ' switched off by h3.
                        hpR = hpR + 1
                        ' Once the next row reaches the limit, the previous row is copied and
                        ' inserted at its own position, pushing the rows below down so the
                        ' template's footer area is not overwritten. This is skipped for the last
                        ' two records. Example: start 10, limit 12, five records: at ii=1 hpR
                        ' becomes 12, and row 11 is duplicated because ii is neither 3 nor 4.
                        If hpR >= Max_row行數 Then
                            If Not (ii = dt2明細.Rows.Count - 1 Or ii = dt2明細.Rows.Count - 2) Then
                                X1.Rows(hpR - 1 & ":" & hpR - 1).Select()
                                X1.Selection.Copy()
                                X1.Selection.Insert(Shift:=Excel.Constants.xlBottom)
                            End If
                        End If
                    Next ii
                    ' When C09 is "Y", the centre footer gets Excel's page codes, giving
                    ' "page/total". When C10 is set, it names a header column whose value goes in
                    ' the left footer.
                    If by設定 = "Y" Or Trim(by列印浮水) <> "" Then
                        If by設定 = "Y" Then
                            X1.ActiveSheet.PageSetup.CenterFooter = " &P/&N"
                        End If
                        If by列印浮水.Trim <> "" And dt1主檔.Rows.Count >= 1 Then
                            yi = Trim(dt1主檔.Rows(0).Item(by列印浮水) & "")
                            X1.ActiveSheet.PageSetup.LeftFooter = yi
                        End If

                    End If
                    ' Selects row 1 before output, ignoring any error from the selection.
                    Try
                        X1.Rows("1:1", Type.Missing).Select()
                    Catch ex As Exception

                    End Try

                Catch ex As Exception
                    ' Raises again with the current description so the outer Catch reports the
                    ' same message.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    Dim by相關單號 As String = ""
                    If le顯示 Then
                        ' For the TBB009 family with PuC244 "A", the workbook is printed directly.
                        ' The fifth PrintOutEx argument is the active printer: PuC14 always, plus
                        ' PuC70 when PuC53 is "B", and PuC70 and PuC71 when it is "C".
                        If Pub_by單據 = "TBB009" Or Pub_by單據 = "TBB009L" Or Pub_by單據 = "TBB009LDEF" Or Pub_by單據 = "TBB009Q" Or Pub_by單據 = "TBB009R" Then
                            If PuC244 = "A" Then
                                X1.ActiveWorkbook.PrintOutEx(, , , , PuC14)
                                Select Case PuC53
                                    Case "B"
                                        X1.ActiveWorkbook.PrintOutEx(, , , , PuC70)
                                    Case "C"
                                        X1.ActiveWorkbook.PrintOutEx(, , , , PuC70)
                                        X1.ActiveWorkbook.PrintOutEx(, , , , PuC71)
                                End Select
                            Else
                                ' Without direct printing, a PDF is produced through
                                ' pri_Excel_obj_PDF using the merge name; otherwise the filled
                                ' workbook is made visible. An error message comes back in by相關單號.
                                If byPDF Then
                                    Dim bz As String = ""
                                    If Not pri_Excel_obj_PDF(X1, True, by列印單號, bz, by合併檔案, by相關單號) Then
                                        Err.Description = by相關單號
                                        Err.Raise(1)
                                    End If
                                Else
                                    X1.Visible = True
                                End If
                            End If
                        Else
                            If byPDF Then
                                Dim bz As String = ""
                                If Not pri_Excel_obj_PDF(X1, True, by列印單號, bz, by合併檔案, by相關單號) Then
                                    Err.Description = by相關單號
                                    Err.Raise(1)
                                End If
                            Else
                                X1.Visible = True
                            End If
                        End If
                    Else
                        ' Export mode: ref檔案位置 is cleared and then receives the path of the PDF or
                        ' saved workbook from the helper.
                        ref檔案位置 = ""
                        If byPDF Then
                            If Not pri_Excel_obj_PDF(X1, False, by列印單號, ref檔案位置, by合併檔案, by相關單號) Then
                                Err.Description = by相關單號
                                Err.Raise(1)
                            End If
                        Else
                            If Not pri_Excel_obj_SaveAsExcel(X1, by列印單號, ref檔案位置, by相關單號) Then
                                Err.Description = by相關單號
                                Err.Raise(1)
                            End If
                        End If
                    End If
                    ' Releases the COM reference to the Excel object after output, on success and
                    ' on failure alike.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' Err.Description holds the message set before the raise, and this becomes the
            ' caller's error text.
            referrMessage = Err.Description
            Return False
        Finally
            ' Forces a garbage collection after the COM object has been released.
            i.Dispose()
            GC.Collect()
        End Try
        Return True

    End Function


End Module
