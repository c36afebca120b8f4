' Fills a user-defined Excel template with one document's header and detail data, then either
' prints it a given number of times or leaves it on screen. fun_Exceldefprn_Item gets two SQL
' statements from fun_ExceldefTSQL and runs them to get header and detail rows. It reads the
' template layout from TBA123 and the field-to-cell maps from TBA124 and TBA125, each joined to a
' table that supplies a value type. Errors are raised through Err, and the outer Catch copies the
' description into referrMessage before returning False.
Imports Ionic.Zip
Imports DorroVia.Fun_App2
Imports DorroVia.Fun_App3
Imports DorroVia.Fun_App5
Imports DorroVia.Fun_App7
Imports System.Drawing.Printing
Imports System.IO

Partial Module Fun_App6
#Region "自訂單列印"
    ''' <summary>
    ''' Returns True when there is nothing to print or when output finished, and False with
    ''' referrMessage set on error. ref設定顯示 comes back True only when TBA123 has no layout row for
    ''' the document, so a caller can tell that a layout must be defined first.
    ''' </summary>
    Public Function fun_Exceldefprn_Item(ByVal by單據 As String, ByVal by商品代號 As String, ByVal by_架位倉庫 As String,
                                   ByVal le顯示 As Boolean, ByVal int印出數量 As Integer,
                                   ByVal by_s印表機名稱 As String, ByRef ref檔案位置 As String, ByRef ref副屬檔名 As String, ByRef ref設定顯示 As Boolean, ByRef referrMessage As String) As Boolean
        '------------------------
        '自訂列印單
        '------------------------
        Dim Fasd1 As New DataTable
        Dim _SQL As String
        Dim Fasd2 As New System.Text.StringBuilder
        Dim sSqrA As New DataTable
        Dim sSqlA As String = "", sSqlB As String = ""
        Dim s自訂格式檔名 As String = ""

        Dim 列印紙張之列數 As String = "", by格式代號 As String = ""

        Dim G1 As DataTable, G2 As DataTable, Tba123 As DataTable, GL As DataTable, GM As DataTable
        Dim byA01 As String, byCombo2 As String
        Dim i As Integer

        byA01 = by單據
        byCombo2 = by商品代號
        '------------------------

        If int印出數量 <= 0 Then Return True
        ' A copy count of zero or less has already returned True. Every Err.Raise below lands in
        ' the outer Catch, which turns Err.Description into referrMessage and returns False.
        Try
            ' The printer is checked only when the sheet will be printed; in display mode
            ' by_s印表機名稱 may be blank or unknown.
            If le顯示 = False Then

                Dim bo紙型存在 As Boolean = False

                '---------------------
                '先判斷印表機是否存在
                If by_s印表機名稱.Trim = "" Then
                    ' A blank printer name and a name not found among the installed printers raise
                    ' the same message.
                    Err.Description = Fun_frmAuto.fw("商品標籤單列印!!") & _
                    Fun_Days.vbCrLf2 & Fun_frmAuto.fw("請先至輸入《標籤印表機》")
                    Err.Raise(1)
                End If

                bo紙型存在 = False
                ' Both names go through Fun_App10.Trim and are upper-cased before comparing, so
                ' the match ignores letter case.
                For Each s印表機名稱 As String In PrinterSettings.InstalledPrinters
                    If Fun_App10.Trim(by_s印表機名稱).ToUpper = Fun_App10.Trim(s印表機名稱).ToUpper Then
                        bo紙型存在 = True
                        Exit For
                    End If
                Next
                If bo紙型存在 = False Then
                    Err.Description = Fun_frmAuto.fw("商品標籤單列印!!") & _
                    Fun_Days.vbCrLf2 & Fun_frmAuto.fw("請先至輸入《標籤印表機》")
                    Err.Raise(1)
                End If

                '---------------------

            End If

            ' Cleared first so that only the missing-layout branch below can return it as True.
            ref設定顯示 = False
            ' A blank product code stops the run before any SQL is built.
            If byCombo2.Trim = "" Then
                Err.Description = "請先查詢商品."
                Err.Raise(1)
            End If
            ' fun_ExceldefTSQL fills sSqlA and sSqlB from the document, product code and shelf
            ' warehouse; its failure message is passed on as the error.
            If Not fun_ExceldefTSQL(byA01, byCombo2, by_架位倉庫, _
                  sSqlA, sSqlB, referrMessage) Then
                Err.Description = referrMessage : Err.Raise(1)
            End If

            ' G1 holds the header result and G2 the detail result. After each GetDataTable call, a
            ' non-blank referrMessage is treated as a failure.
            G1 = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, sSqlA, referrMessage)
            If referrMessage.Trim <> "" Then Err.Description = referrMessage : Err.Raise(1)
            G2 = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, sSqlB, referrMessage)
            If referrMessage.Trim <> "" Then Err.Description = referrMessage : Err.Raise(1)

            _SQL = "select * from TBA123"
            _SQL = _SQL + String.Format(" where A01={0}", Fun_Days.SqlInsert(byA01, False))

            Tba123 = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, _SQL, referrMessage)
            If referrMessage.Trim <> "" Then Err.Description = referrMessage : Err.Raise(1)
            ' Only row 0 of TBA123 is read. C01 is the template file under Apppath\Image, C09 is
            ' the format code, C10 is a header column name used for the left footer, and C04 to
            ' C07 hold layout numbers read later.
            If Tba123.Rows.Count <= 0 Then
                ref設定顯示 = True
                Err.Description = "請先定義,在執行自訂列印。"
                Err.Raise(1)
            Else
                '----------------------
                ' 取出格式檔
                '----------------------
                s自訂格式檔名 = Fun_App10.Trim(Tba123.Rows(0).Item("C01"))
                by格式代號 = Fun_App10.Trim(Tba123.Rows(0).Item("C09")) '格式代號
                列印紙張之列數 = Fun_App10.Trim(Tba123.Rows(0).Item("C10")) '列印紙張之列數
                ' A missing template file raises an error. An existing one is marked read-only,
                ' and a failure to set that attribute is ignored so the run proceeds.
                If Not My.Computer.FileSystem.FileExists(Fun_Days.Apppath & "\Image\" & s自訂格式檔名) Then
                    Err.Description = "自訂列印 Excel 格式不存在."
                    Err.Raise(1)
                Else
                    '----------------------
                    'EXCEL 先設定成唯讀檔
                    '----------------------
                    Try
                        System.IO.File.SetAttributes(Fun_Days.Apppath & "\Image\" & s自訂格式檔名,
                             System.IO.FileAttributes.ReadOnly)
                    Catch ex As Exception
                    End Try
                End If
            End If

            '-------------------------

            _SQL = "select a.*,b.C02 as 型態 from TBA124 a"
            ' GM maps header fields: C01 is a G1 column, C02 the sheet column letter, C03 the
            ' sheet row, C04 the alignment, and 型態 from TBA122M the value type.
            _SQL = _SQL + " inner join TBA122M b on a.A01=b.A01 and a.C01=b.A02"
            _SQL = _SQL + String.Format(" where a.A01={0}", Fun_Days.SqlInsert(byA01, False))
            GM = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, _SQL, referrMessage)
            If referrMessage.Trim <> "" Then Err.Description = referrMessage : Err.Raise(1)


            _SQL = " select a.*,b.C02 as 型態 from TBA125 a"
            ' GL maps detail fields the same way but has no fixed row: each G2 row is written at
            ' the current row 首列, and 型態 comes from TBA122L.
            _SQL = _SQL + " inner join TBA122L b on a.A01=b.A01 and a.C01=b.A02"
            _SQL = _SQL + String.Format(" where a.A01={0}", Fun_Days.SqlInsert(byA01, False))

            GL = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, _SQL, referrMessage)
            If referrMessage.Trim <> "" Then Err.Description = referrMessage : Err.Raise(1)


            ' With no header row nothing is opened and the call fails. When G2 is empty the
            ' template is still opened and output runs, but no header or detail cell is filled,
            ' because both are written inside the G2 loop.
            If G1.Rows.Count > 0 Then
                Try
                    Dim b欄標匹配 As Boolean = True
                    Dim by欄位 As String
                    Dim by欄號 As String
                    Dim by欄值 As Integer
                    Dim i資料 As Integer
                    Dim j As Integer
                    Dim By值型態 As String
                    ' 列 starts at 29 but is replaced from TBA123.C05 on the first pass, before it
                    ' is used.
                    Dim 列 As Integer = 29, 首列 As Integer, int行間隔 As Integer = 0, int行高 As Integer
                    Dim by欄內容 As String = ""

                    ' The template is opened hidden; visibility is set again in Finally according
                    ' to le顯示.
                    Fun_Excel.PubOpenExcelApplication(Fun_Excel.X1)
                    Fun_Excel.PubOpenExcel(Fun_Excel.X1, Fun_Days.Apppath & "\Image\" & s自訂格式檔名, False, "")
                    Fun_Excel.X1.Visible = False

                    ' b欄標匹配 makes the header block run only on the first detail row. That block
                    ' also loads the layout numbers the detail block needs.
                    For i = 0 To G2.Rows.Count - 1
                        If b欄標匹配 = True Then
                            For j = 0 To GM.Rows.Count - 1
                                by欄位 = Fun_App10.Trim(GM.Rows(j).Item("C01"))
                                by欄號 = Fun_App10.Trim(GM.Rows(j).Item("C02")).ToUpper()
                                ' The cell address is the column letter joined to the row number,
                                ' so C02 "B" and C03 5 give "B5".
                                by欄值 = Fun_App.CINT_X(GM.Rows(j).Item("C03") & "")
                                by欄內容 = Fun_App10.Trim(G1.Rows(0).Item(by欄位) & "")
                                By值型態 = Fun_App10.Trim(GM.Rows(j).Item("型態")).ToUpper()
                                ' STRING and unknown types set the cell to text format so the
                                ' value is stored as typed. INT goes through Fun_Days.FormatRound,
                                ' and INTQ, INTPQ and RATE go through Fun_App10.FRd_9Q, with 4 as
                                ' RATE's precision argument.
                                Select Case By值型態
                                    Case "STRING"
                                        Fun_Excel.X1.Range(by欄號 & by欄值.ToString).NumberFormatLocal = "@"
                                    Case "INT"
                                        by欄內容 = Fun_Days.FormatRound(by欄內容, False, False)
                                    Case "INTQ"
                                        by欄內容 = Fun_App10.FRd_9Q(by欄內容, Fun_Days.PuC748, False)
                                    Case "INTPQ"
                                        by欄內容 = Fun_App10.FRd_9Q(by欄內容, Fun_Days.PuC749, False)
                                    Case "RATE"
                                        by欄內容 = Fun_App10.FRd_9Q(by欄內容, 4, False)
                                    ' The value is wrapped in asterisks, the Code 39 start and
                                    ' stop character, and the cell font is switched to a Code 39
                                    ' barcode font.
                                    Case "BARCODE"
                                        Fun_Excel.X1.Range(by欄號 & by欄值.ToString).Font.Name = "IDAutomationHC39M"
                                        by欄內容 = "*" & by欄內容 & "*"
                                    Case "LOGO"

                                        Dim s圖片 As String = ""
                                        Dim i圖寬 As Short, i圖高 As Short

                                        ' Logo width is 60 when PuC90 is 0 and is otherwise taken
                                        ' as is. Height is 60 when PuC91 is 0 or above 60, so
                                        ' PuC91 = 80 gives 60 and PuC91 = 45 gives 45.
                                        If Fun_Days.PuC90 = 0 Then i圖寬 = 60 Else i圖寬 = Fun_Days.PuC90
                                        If Fun_Days.PuC91 = 0 Or Fun_Days.PuC91 > 60 Then i圖高 = 60 Else i圖高 = Fun_Days.PuC91

                                        '設定圖片格式文字
                                        Fun_Excel.X1.Range(by欄號 & by欄值.ToString).NumberFormatLocal = "@"
                                        ' A logo named PuIMGLOG_001 plus "_" plus the field value
                                        ' is preferred; otherwise the base logo file is used. If
                                        ' neither exists, the cell stays empty.
                                        If My.Computer.FileSystem.FileExists(Fun_Days.Apppath & "\Image\" & Fun_Days.PuIMGLOG_001 & "_" & Fun_App10.Trim(by欄內容)) Then
                                            s圖片 = Fun_Days.Apppath & "\Image\" & Fun_Days.PuIMGLOG_001 & "_" & Fun_App10.Trim(by欄內容)
                                        Else
                                            s圖片 = Fun_Days.Apppath & "\Image\" & Fun_Days.PuIMGLOG_001
                                        End If
                                        If My.Computer.FileSystem.FileExists(s圖片) Then
                                            ' A False result from ExcelinertPic_套印 is not acted
                                            ' on, so a failed picture does not stop the run.
                                            If Fun_Print.ExcelinertPic_套印(Fun_Excel.GetExlColInt(by欄號), by欄值, s圖片,
                                                0, i圖寬, i圖高, referrMessage, 0, 0, False) = False Then
                                            End If
                                        End If
                                    Case Else
                                        Fun_Excel.X1.Range(by欄號 & by欄值.ToString).NumberFormatLocal = "@"
                                End Select

                                ' C04 sets horizontal alignment with the Excel constants xlLeft
                                ' (-4131), xlRight (-4152) and xlCenter (-4108). Any other value
                                ' leaves the template's alignment.
                                Select Case Fun_App10.Trim(GM.Rows(j).Item("C04")).ToUpper
                                    Case "L"
                                        Fun_Excel.X1.Range(by欄號 & by欄值.ToString() & ":" &
                                        by欄號 & by欄值.ToString()).HorizontalAlignment = -4131
                                    Case "R"
                                        Fun_Excel.X1.Range(by欄號 & by欄值.ToString() & ":" &
                                        by欄號 & by欄值.ToString()).HorizontalAlignment = -4152
                                    Case "C"
                                        Fun_Excel.X1.Range(by欄號 & by欄值.ToString() & ":" &
                                        by欄號 & by欄值.ToString()).HorizontalAlignment = -4108
                                End Select
                                ' LOGO cells get a picture instead of a value, so text is written
                                ' for every other type.
                                If Fun_App10.Trim(GM.Rows(j).Item("型態")).ToUpper() <> "LOGO" Then
                                    Fun_Excel.X1.Range(by欄號 & by欄值.ToString()).Value = by欄內容
                                End If
                            Next

                            ' i資料 and 首列 both come from C04, so a start row of 0 or less skips the
                            ' detail block while the header is still filled.
                            i資料 = Fun_App.CINT_X(Tba123.Rows(0).Item("C04") & "")
                            首列 = Fun_App.CINT_X(Tba123.Rows(0).Item("C04") & "")
                            列 = Fun_App.CINT_X(Tba123.Rows(0).Item("C05") & "")
                            int行間隔 = Fun_App.CINT_X(Tba123.Rows(0).Item("C06") & "")
                            int行高 = Fun_App.CINT_X(Tba123.Rows(0).Item("C07") & "")
                            ' Zero or negative detail picture sizes fall back to 20.
                            If int行間隔 <= 0 Then int行間隔 = 20
                            If int行高 <= 0 Then int行高 = 20

                            ' Cleared so that later G2 rows skip the header block.
                            b欄標匹配 = False
                        End If
                        If i資料 > 0 Then
                            '多筆明細資料
                            For ii As Integer = 0 To GL.Rows.Count - 1
                                by欄位 = Fun_App10.Trim(GL.Rows(ii).Item("C01"))
                                by欄號 = Fun_App10.Trim(GL.Rows(ii).Item("C02")).ToUpper
                                ' CODING fields ignore G2 and show the 1-based row number, so the
                                ' third detail row shows "3".
                                If Fun_App10.Trim(GL.Rows(ii).Item("型態")).ToUpper() <> "CODING" Then
                                    by欄內容 = Fun_App10.Trim(G2.Rows(i).Item(by欄位) & "")
                                Else
                                    by欄內容 = CStr(i + 1)
                                End If
                                By值型態 = Fun_App10.Trim(GL.Rows(ii).Item("型態")).ToUpper
                                Select Case By值型態
                                    Case "STRING"
                                        Fun_Excel.X1.Range(by欄號 & 首列.ToString).NumberFormatLocal = "@"
                                    Case "INT"
                                        ' The column named 折扣 gets a percent sign after
                                        ' formatting.
                                        If by欄位.Trim = "折扣" Then
                                            by欄內容 = Fun_Days.FormatRound(by欄內容, False, False) & "%"
                                        Else
                                            by欄內容 = Fun_Days.FormatRound(by欄內容, False, False)
                                        End If
                                    Case "INTQ"
                                        by欄內容 = Fun_App10.FRd_9Q(by欄內容, Fun_Days.PuC748, False)
                                    Case "INTPQ"
                                        by欄內容 = Fun_App10.FRd_9Q(by欄內容, Fun_Days.PuC749, False)
                                    ' fun_單位換算 is given the quantity and the row's 採購單位換算數 and
                                    ' returns two outputs; UNITQTY takes the first and UNITQTYMOD
                                    ' the second.
                                    Case "UNITQTY" '單位數量
                                        Dim verp2 As String = "", ver2 As String = ""
                                        Fun_App9.fun_單位換算(by欄內容, G2.Rows(i).Item("採購單位換算數") & "",
                                             "", "", verp2, ver2)
                                        by欄內容 = verp2
                                    Case "UNITQTYMOD" '單位異動數量
                                        Dim verp2 As String = "", ver2 As String = ""
                                        Fun_App9.fun_單位換算(by欄內容, G2.Rows(i).Item("採購單位換算數") & "",
                                             "", "", verp2, ver2)
                                        by欄內容 = ver2
                                    Case "RATE" '匯率
                                        by欄內容 = Fun_App10.FRd_9Q(by欄內容, 4, False)

                                    Case "IMAGE"
                                        Fun_Excel.X1.Range(by欄號 & 首列.ToString).NumberFormatLocal = "@"

                                        Dim s圖片 As String
                                        ' Detail pictures are looked up as Apppath\Image\Item
                                        ' followed by the field value and are sized with int行高 and
                                        ' int行間隔. A missing file leaves the cell empty.
                                        s圖片 = Fun_Days.Apppath & "\Image\Item" & by欄內容.Trim
                                        If My.Computer.FileSystem.FileExists(s圖片) Then
                                            If Fun_Print.ExcelinertPic_套印(Fun_Excel.GetExlColInt(by欄號), 首列, s圖片,
                                                0, int行高, int行間隔, referrMessage, 0, 0, False) = False Then
                                            End If
                                        End If
                                    Case "BARCODE"
                                        Fun_Excel.X1.Range(by欄號 & 首列.ToString).Font.Name = "IDAutomationHC39M"
                                        by欄內容 = "*" & by欄內容 & "*"
                                    Case Else
                                        Fun_Excel.X1.Range(by欄號 & 首列.ToString).NumberFormatLocal = "@"
                                End Select

                                Select Case Fun_App10.Trim(GL.Rows(ii).Item("C04")).ToUpper
                                    Case "L"
                                        Fun_Excel.X1.Range(by欄號 & 首列.ToString & ":" &
                                        by欄號 & 首列.ToString).HorizontalAlignment = -4131
                                    Case "R"
                                        Fun_Excel.X1.Range(by欄號 & 首列.ToString & ":" &
                                        by欄號 & 首列.ToString).HorizontalAlignment = -4152
                                    Case "C"
                                        Fun_Excel.X1.Range(by欄號 & 首列.ToString & ":" &
                                        by欄號 & 首列.ToString).HorizontalAlignment = -4108
                                End Select
                                ' IMAGE cells hold only the picture, so only the other types get a
                                ' value.
                                If Fun_App10.Trim(GL.Rows(ii).Item("型態")).ToUpper <> "IMAGE" Then
                                    Fun_Excel.X1.Range(by欄號 & 首列.ToString).Value = by欄內容
                                End If
                            Next

                        End If
                        首列 += 1
                        ' Once the next row reaches the C05 limit, a sheet row is inserted there,
                        ' pushing the template's lower rows down. No row is inserted after the
                        ' last two detail rows. Example: start 10, limit 12 and five rows are
                        ' written at rows 10 to 14, with inserts at 12 and 13 only.
                        If 首列 >= 列 Then
                            If Not (i = G2.Rows.Count - 1 Or i = G2.Rows.Count - 2) Then
                                Fun_Excel.X1.ActiveSheet.Rows(首列).Insert()
                            End If
                        End If
                    Next

                    ' Format code "Y" puts "page/pages" in the centre footer using Excel's &P and
                    ' &N codes. A non-blank C10 puts the named G1 column's value in the left
                    ' footer.
                    If by格式代號 = "Y" Or Fun_App10.Trim(列印紙張之列數) <> "" Then
                        If by格式代號 = "Y" Then
                            Fun_Excel.X1.ActiveSheet.PageSetup.CenterFooter = " &P/&N"
                        End If

                        If 列印紙張之列數.Trim <> "" And G1.Rows.Count >= 1 Then
                            by欄內容 = Fun_App10.Trim(G1.Rows(0).Item(列印紙張之列數) & "")
                            Fun_Excel.X1.ActiveSheet.PageSetup.LeftFooter = by欄內容
                        End If

                    End If

                Catch ex As Exception
                    ' Raises again with the current Err description so the outer Catch reports it;
                    ' the Finally below runs first.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' Runs whether filling succeeded or not. Display mode shows the workbook;
                    ' otherwise the active workbook is printed int印出數量 times to the named printer.
                    If le顯示 Then
                        Fun_Excel.X1.Visible = True
                    Else
                        For i = 0 To CInt(int印出數量) - 1
                            Fun_Excel.X1.ActiveWorkbook.PrintOutEx(, , , , by_s印表機名稱)
                        Next
                    End If
                    ' Releases the COM reference held in Fun_Excel.X1 once output is done.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Fun_Excel.X1)
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' Err.Description holds either the message set before Err.Raise or the text of an
            ' exception thrown by a called method.
            referrMessage = Err.Description
            Return False
        Finally
            Fasd1.Dispose()
            GC.Collect()
        End Try
        ' Reached only after the sheet was shown or printed without a raised error.
        Return True
    End Function
#End Region
End Module
