' Fills a saved .xls Excel template with one document's header and detail rows, using NPOI, and
' writes the result to a timestamped file under Apppath\TEMP. fun_ExceldefTSQL supplies the two
' queries for the document data. TBA123 holds the template settings for the document type. TBA124
' places header fields and TBA125 places detail fields. Header fields are written once, and then
' each detail record fills the next sheet row. Once the configured page row is reached, rows below
' are shifted down to make room. Failures are reported by setting Err.Description and calling
' Err.Raise, and the outer Catch turns that into referrMessage and a False return.
Imports System.Data
Imports System.Data.SqlClient

Imports System.Text
Imports System.IO

Imports NPOI
Imports NPOI.HSSF
Imports NPOI.XSSF
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.HPSF
Imports NPOI.POIFS
Imports NPOI.Util
'-----------------------------------------------------------

Partial Module Fun_App6
    ' 20181212
    ' 定義 Excel 樣板 版型 N

    ' 20181116
    Public Function fun_Exceldefprn2_Npoi(ByVal by單據 As String, ByVal by單號 As String, ByVal le顯示 As Boolean, ByRef ref檔案位置 As String, ByRef ref副屬檔名 As String, ByRef ref設定顯示 As Boolean, ByRef referrMessage As String) As Boolean
        Dim dsP10, dsP20, lw1, lw2 As Integer
        Dim sql, ls1, ls2 As String
        Dim dt1 As New DataTable '檢查單號
        Dim PuStr As New StringBuilder
        Dim dt2 As New DataTable
        Dim strTSQL1 As String = ""
        Dim strTSQL2 As String = ""
        '----
        Dim ds1 As DataTable '定義檔頭資料集
        Dim ds2 As DataTable '定義內容資料集
        Dim dtP1 As DataTable '定義檔頭
        Dim dtP2 As DataTable '定義內容
        Dim dtP3 As DataTable ' BARCODE 
        '----
        Dim by別 As String = by單據
        Dim str單號 As String = by單號
        Dim strTEMP單頭 As String = ""
        Dim str自訂列印設定 As String = ""
        Dim by縱向空行 As String = ""
        ' Every validation below follows the same pattern: set Err.Description, then Err.Raise(1),
        ' so the outer Catch copies the text into referrMessage.
        Try
            '------------------------------------------------------------
            ref設定顯示 = False
            If str單號.Trim = "" Then
                Err.Description = "請先查詢單據."
                Err.Raise(1)
            End If
            ' strTSQL1 receives the header query and strTSQL2 receives the detail query; both are
            ' run right after this.
            If fun_ExceldefTSQL(by別, str單號, "", strTSQL1, strTSQL2, referrMessage) = False Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If
            ' A non-blank referrMessage after GetDataTable is treated as a query failure; the
            ' returned table is not checked for Nothing.
            ds1 = AdoConn1.GetDataTable(AdoConn1, strTSQL1, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If
            ds2 = AdoConn1.GetDataTable(AdoConn1, strTSQL2, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If
            ' 讀 
            sql = "select * from TBA123"
            ' TBA123 is keyed by document type in A01; only its first row is used below.
            sql += String.Format(" where A01={0}", SqlInsert(by別, False))
            dtP1 = AdoConn1.GetDataTable(AdoConn1, sql, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If
            Dim strExcelFILE As String = ""
            ' With no settings row, ref設定顯示 is raised before the error so the caller knows a
            ' template definition is missing.
            If dtP1.Rows.Count <= 0 Then
                ref設定顯示 = True
                Err.Description = "請先定義,在執行自訂列印。"
                Err.Raise(1)
            Else
                ' C01 is a template file name, looked up relative to Apppath\Image.
                strTEMP單頭 = Trim(dtP1.Rows(0).Item("C01"))
                ' C09 equal to "Y" turns on a page-number footer.
                by縱向空行 = Trim(dtP1.Rows(0).Item("C09"))
                ' C10, when not blank, names a header column whose value goes into the left
                ' footer.
                str自訂列印設定 = Trim(dtP1.Rows(0).Item("C10"))
                If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & strTEMP單頭) = False Then
                    Err.Description = "自訂列印 Excel 格式不存在."
                    Err.Raise(1)
                Else
                    strExcelFILE = Apppath & "\Image\" & strTEMP單頭
                End If
            End If
            '------------------------------------------------------------
            Dim FILENAME As String = Path.GetFileName(strExcelFILE)
            Dim stream As FileStream = Nothing
            Try
                ' In a VB Catch the Err object reflects the caught exception, so assigning
                ' Err.Description to itself and raising passes the open failure's message up to
                ' the outer Catch.
                stream = New FileStream(strExcelFILE, FileMode.Open, FileAccess.Read)
            Catch ex As Exception
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

            Dim strPath, strSaveNo As String
            Dim MemStream As MemoryStream
            Dim hssfworkbook As HSSFWorkbook
            Dim sheet As HSSFSheet
            strPath = ""
            strSaveNo = ""
            MemStream = New MemoryStream()
            ' HSSFWorkbook reads only the binary .xls format, and only the first sheet of the
            ' template is filled.
            hssfworkbook = New HSSFWorkbook(stream)
            sheet = hssfworkbook.GetSheetAt(0)
            '-----------------------------------------------------------------------------------
            Dim rowIndexP1, rowIndexPrint1 As Integer '465
            Dim rowKey As String = ""
            Dim strPrint1, strPrint2, strPrint3, strPrint4, strPrint5 As String
            '-----------------------------------------------------------------------------------
            '-----------------------------------------------------------------------------------
            sql = "select a.*,b.C02 as 型態 from TBA124 a"
            ' Each TBA124 row places one header field: C01 is the ds1 column, C02 the sheet
            ' column, C03 the 1-based row, C04 the alignment, and 型態 (taken from TBA122M) the
            ' value type.
            sql += " inner join TBA122M b on a.A01=b.A01 and a.C01=b.A02"
            sql += String.Format(" where a.A01={0}", SqlInsert(by別, False))
            dtP2 = AdoConn1.GetDataTable(AdoConn1, sql, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If
            '-----------------------------------------------------------------------------------
            sql = " select a.*,b.C02 as 型態 from TBA125 a"
            ' TBA125 rows place the detail fields the same way, with their type taken from
            ' TBA122L; their row comes from the running detail counter, not from the table.
            sql += " inner join TBA122L b on a.A01=b.A01 and a.C01=b.A02"
            sql += String.Format(" where a.A01={0}", SqlInsert(by別, False))
            dtP3 = AdoConn1.GetDataTable(AdoConn1, sql, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If
            '----------------------------------------------------
            Dim cell As HSSFCell
            Dim styleFont1 As IFont
            styleFont1 = hssfworkbook.CreateFont()
            fun_excel_fontBarcod(styleFont1, 10, False, 0)
            Dim styleCenter1 As HSSFCellStyle
            styleCenter1 = hssfworkbook.CreateCellStyle()
            styleCenter1.VerticalAlignment = VerticalAlignment.Center
            styleCenter1.Alignment = HorizontalAlignment.Right
            styleCenter1.SetFont(styleFont1)
            '----------------------------------------------------
            If ds1.Rows.Count > 0 Then
                Try
                    Dim i00, j00 As Integer
                    Dim rowGET1 As HSSFRow
                    ' The header is printed inside the detail loop on the first pass only, so when
                    ' ds2 has no rows no header field is filled and the template is saved
                    ' unchanged.
                    Dim blnFirst As Boolean = True ' 第一筆時列印單頭.
                    Dim PrintVal1 As String = "" '單頭印的值
                    Dim PrintName1 As String = "" '單頭抓的欄位.
                    '---------------------------
                    ' 縱向空行
                    Dim rowPage1 As Integer = 29
                    ' Both page values are replaced from C05 and C06 on the first pass.
                    Dim rowIndexPrintPage1 As Integer = 0
                    '---------------------------
                    Dim NoblPrint1 As Boolean = False ' 停止列印單頭.
                    '---------------------------
                    Dim cellValue As Byte()
                    Dim picIdx As Int32
                    Dim logo檔案 As String
                    Dim temp欄位 As String = ""
                    Dim shape As HSSFClientAnchor
                    Dim Download As HSSFPicture ' 20181214
                    Dim ErrorTemp1 As String = ""
                    '---------------------------
                    For j00 = 0 To ds2.Rows.Count - 1
                        '=== 單頭資料內容 ===============================
                        If blnFirst = True Then
                            For iP1 As Integer = 0 To dtP2.Rows.Count - 1
                                PrintName1 = Trim(dtP2.Rows(iP1).Item("C01"))
                                ' The column text from C02 is upper-cased and converted by np_CN,
                                ' then CINT_X gives the zero-based cell index used by GetCell and
                                ' CreateCell.
                                rowIndexP1 = CINT_X(np_CN(Trim(dtP2.Rows(iP1).Item("C02")).ToUpper))
                                ' C03 is stored 1-based, so a value of 5 targets row index 4,
                                ' which is the fifth Excel row.
                                rowIndexPrint1 = CINT_X(dtP2.Rows(iP1).Item("C03") & "") - 1
                                '---------------------------------------------
                                PrintVal1 = Trim(ds1.Rows(0)(PrintName1) & "")
                                '=== modify 20181021
                                rowGET1 = sheet.GetRow(rowIndexPrint1)
                                ' Rows and cells absent from the template are created on demand,
                                ' so a field can be placed anywhere on the sheet.
                                If rowGET1 Is Nothing Then rowGET1 = sheet.CreateRow(rowIndexPrint1)
                                cell = rowGET1.GetCell(rowIndexP1)
                                If cell Is Nothing Then cell = rowGET1.CreateCell(rowIndexP1)
                                '---------------------------------------------
                                Select Case Trim(dtP2.Rows(iP1).Item("型態")).ToUpper
                                    ' Each type reformats the text before it is written. INTQ and
                                    ' INTPQ use the precisions PuC748 and PuC749, and RATE uses 4.
                                    Case "INT" : PrintVal1 = FormatRound(PrintVal1, False, False)
                                    Case "INTQ" : PrintVal1 = FRd_9Q(PrintVal1, PuC748, False)
                                    Case "INTPQ" : PrintVal1 = FRd_9Q(PrintVal1, PuC749, False)
                                    Case "RATE" : PrintVal1 = FRd_9Q(PrintVal1, 4, False)
                                    ' The value is wrapped in asterisks, the start/stop markers
                                    ' that Code 39 style barcode fonts expect.
                                    Case "BARCODE" : PrintVal1 = "*" & PrintVal1 & "*"
                                    Case "LOGO"
                                        Try
                                            logo檔案 = ""
                                            ' The logo file is PuIMGLOG_001 with "_" and the field
                                            ' value appended when that file exists, otherwise
                                            ' plain PuIMGLOG_001. Any failure while loading it is
                                            ' swallowed, and the cell is left without a picture.
                                            If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001 & "_" & Trim(PrintVal1)) Then
                                                logo檔案 = Apppath & "\Image\" & PuIMGLOG_001 & "_" & Trim(PrintVal1)
                                            Else
                                                logo檔案 = Apppath & "\Image\" & PuIMGLOG_001
                                            End If
                                            '---------------------------------------------
                                            If My.Computer.FileSystem.FileExists(logo檔案) Then
                                                cellValue = File.ReadAllBytes(logo檔案)
                                                picIdx = hssfworkbook.AddPicture(cellValue, PictureType.JPEG)
                                                Dim patriarch = sheet.CreateDrawingPatriarch()
                                                ' (位置線條1/4吋,位置線條1/4吋,寬度 1/4 吋 高度1/4吋,第幾個欄開始,第幾列個欄開始,結束第幾個欄,結束第幾列個欄)
                                                shape = New HSSFClientAnchor(20, 10, 600, 245, rowIndexP1, rowIndexPrint1, rowIndexP1, rowIndexPrint1)
                                                Download = patriarch.CreatePicture(shape, picIdx)
                                            End If
                                        Catch exx1 As Exception
                                        End Try
                                End Select
                                '=== modify 20181021
                                Select Case Trim(dtP2.Rows(iP1).Item("C04")).ToUpper
                                    ' The alignment is set on the cell's style object, which may
                                    ' be shared with other cells that use the same style in the
                                    ' workbook.
                                    Case "L" : cell.CellStyle.Alignment = HorizontalAlignment.Left
                                    Case "R" : cell.CellStyle.Alignment = HorizontalAlignment.Right
                                    Case "C" : cell.CellStyle.Alignment = HorizontalAlignment.Center
                                End Select
                                ' LOGO cells get only the picture. INT values are stored as
                                ' numbers so Excel can calculate with them, and all other values
                                ' are stored as text.
                                If Trim(dtP2.Rows(iP1).Item("型態")).ToUpper <> "LOGO" Then
                                    Select Case Trim(dtP2.Rows(iP1).Item("型態")).ToUpper
                                        Case "INT" : cell.SetCellValue(CDBL_X(PrintVal1 & ""))
                                        Case Else : cell.SetCellValue(PrintVal1)
                                    End Select
                                End If
                            Next iP1
                            '=== 抓列印第一筆資料開始內容.
                            dsP10 = CINT_X(dtP1.Rows(0).Item("C04") & "")
                            lw1 = dsP10 - 1
                            ' dsP20 keeps the original start row; detail printing is skipped
                            ' entirely when C04 is zero or negative.
                            dsP20 = CINT_X(dtP1.Rows(0).Item("C04") & "")
                            ' C05 is the row count at which the page is considered full and rows
                            ' start being inserted.
                            rowPage1 = CINT_X(dtP1.Rows(0).Item("C05") & "")
                            rowIndexPrintPage1 = CINT_X(dtP1.Rows(0).Item("C06") & "")
                            Dim LoopShape1 As Integer = CINT_X(dtP1.Rows(0).Item("C07") & "")
                            '---------------------------
                            If rowIndexPrintPage1 <= 0 Then rowIndexPrintPage1 = 20
                            blnFirst = False
                        End If
                        '=== 抓列印第一筆資料開始內容.
                        If dsP20 > 0 Then
                            '=== 明細參數資料
                            For iP2 As Integer = 0 To dtP3.Rows.Count - 1
                                ' Every detail field is written into the same row, lw1, for the
                                ' current record.
                                PrintName1 = Trim(dtP3.Rows(iP2).Item("C01"))
                                rowIndexP1 = CINT_X(np_CN(Trim(dtP3.Rows(iP2).Item("C02")).ToUpper))
                                '=== modify 20181021
                                rowGET1 = sheet.GetRow(lw1)
                                ' When a template row or cell is absent, it is created here before
                                ' the value is written.
                                If rowGET1 Is Nothing Then rowGET1 = sheet.CreateRow(lw1)
                                cell = rowGET1.GetCell(rowIndexP1)
                                If cell Is Nothing Then
                                    ' Before the page row limit a new cell takes the default
                                    ' style. After the limit it copies the style of the cell one
                                    ' row above, so inserted rows look like the template's detail
                                    ' rows.
                                    If NoblPrint1 = False Then
                                        cell = rowGET1.CreateCell(rowIndexP1)
                                    Else
                                        Try
                                            cell = rowGET1.CreateCell(rowIndexP1)
                                            Dim rowGET2 As HSSFRow = sheet.GetRow(lw1 - 1)
                                            If rowGET2 IsNot Nothing AndAlso rowGET2.GetCell(rowIndexP1) IsNot Nothing Then
                                                cell.CellStyle = rowGET2.Cells(rowIndexP1).CellStyle
                                            End If
                                        Catch exx1 As Exception
                                        End Try
                                    End If
                                End If
                                '=== modify 20181021
                                cell = rowGET1.GetCell(rowIndexP1)
                                If Trim(dtP3.Rows(iP2).Item("型態")).ToUpper = "CODING" Then
                                    ' CODING fields print the 1-based record sequence number
                                    ' instead of a data column.
                                    PrintVal1 = CStr(j00 + 1)
                                Else
                                    PrintVal1 = Trim(ds2.Rows(j00)(PrintName1) & "")
                                End If
                                Select Case Trim(dtP3.Rows(iP2).Item("型態")).ToUpper
                                    Case "INT"
                                        ' The 折扣 field is formatted like INT but gets a percent
                                        ' sign and is later written as text.
                                        If PrintName1.Trim = "折扣" Then
                                            PrintVal1 = FormatRound(PrintVal1, False, False) & "%"
                                        Else
                                            PrintVal1 = FormatRound(PrintVal1, False, False)
                                        End If

                                    Case "INTQ" : PrintVal1 = FRd_9Q(PrintVal1, PuC748, False)
                                    Case "INTPQ" : PrintVal1 = FRd_9Q(PrintVal1, PuC749, False)
                                    Case "RATE" : PrintVal1 = FRd_9Q(PrintVal1, 4, False)
                                    Case "IMAGE"
                                        ' 檔案 Apppath & "\Image\Item"
                                        ' 設定 20181114 Item_File_Column 欄位
                                        Try
                                            ' The field value is appended directly to
                                            ' "\Image\Item" to form the file path. As with logos,
                                            ' a missing file or load error just leaves the cell
                                            ' without a picture.
                                            logo檔案 = Apppath & "\Image\Item" & PrintVal1.Trim
                                            If My.Computer.FileSystem.FileExists(logo檔案) Then
                                                cellValue = File.ReadAllBytes(logo檔案)
                                                picIdx = hssfworkbook.AddPicture(cellValue, PictureType.JPEG)
                                                ' (位置線條1/4吋,位置線條1/4吋,寬度 1/4 吋 高度1/4吋,第幾個欄開始,第幾列個欄開始,結束第幾個欄,結束第幾列個欄)
                                                Dim patriarch = sheet.CreateDrawingPatriarch()
                                                ' This anchors the picture inside the current detail
                                                ' cell, the same way the header logo is anchored.
                                                shape = New HSSFClientAnchor(20, 10, 500, 245, rowIndexP1, lw1, rowIndexP1, lw1)
                                                Download = patriarch.CreatePicture(shape, picIdx)
                                            End If
                                        Catch exx1 As Exception
                                        End Try
                                    Case "BARCODE" : PrintVal1 = "*" & PrintVal1 & "*"
                                End Select
                                '=== modify 20181021
                                Select Case Trim(dtP3.Rows(iP2).Item("C04")).ToUpper
                                    Case "L" : cell.CellStyle.Alignment = HorizontalAlignment.Left
                                    Case "R" : cell.CellStyle.Alignment = HorizontalAlignment.Right
                                    Case "C" : cell.CellStyle.Alignment = HorizontalAlignment.Center
                                End Select
                                Select Case Trim(dtP3.Rows(iP2).Item("型態")).ToUpper
                                    ' IMAGE cells receive only the picture. 折扣 and non-INT values
                                    ' are written as text with a trailing space appended, and
                                    ' other INT values as numbers.
                                    Case "IMAGE"
                                    Case Else
                                        Select Case Trim(dtP3.Rows(iP2).Item("型態")).ToUpper
                                            Case "INT"
                                                If PrintName1.Trim = "折扣" Then
                                                    cell.SetCellValue(PrintVal1 & " ")
                                                Else
                                                    cell.SetCellValue(CDBL_X(PrintVal1 & ""))
                                                End If
                                            Case Else : cell.SetCellValue(PrintVal1 & " ")
                                        End Select
                                End Select
                            Next iP2
                        End If
                        ' The footer is rewritten on every detail pass with the same values; C10
                        ' must name a column that exists in ds1.
                        If (by縱向空行 = "Y") Or Trim(str自訂列印設定) <> "" Then
                            Dim footers As IFooter = sheet.Footer
                            If by縱向空行 = "Y" Then footers.Center = HeaderFooter.Page & "/" & HeaderFooter.NumPages    '置中為當前頁碼
                            If str自訂列印設定.Trim <> "" And ds1.Rows.Count >= 1 Then
                                PrintVal1 = Trim(ds1.Rows(0)(str自訂列印設定) & "")
                                footers.Left = PrintVal1
                            End If
                        End If
                        '=== 列印到頁面底，自動換頁增加 Row
                        dsP10 = dsP10 + 1
                        ' This moves to the next detail row: dsP10 stays 1-based and lw1 stays
                        ' zero-based.
                        lw1 = dsP10 - 1
                        ' For example, with C04 = 10, C05 = 12 and five records, records 1 and 2
                        ' go to rows 10 and 11. Rows are then inserted before records 3 and 4.
                        ' Record 5 lands in the template's row 12, which has been pushed down to
                        ' row 14.
                        If dsP10 >= rowPage1 Then
                            NoblPrint1 = True
                            ' No row is inserted after the second-last or last record, so the
                            ' final record fills the template's own last detail row instead of an
                            ' inserted blank one.
                            If Not (j00 = ds2.Rows.Count - 1 Or j00 = ds2.Rows.Count - 2) Then '並只要超過1頁

                                ' ShiftRows moves every row from lw1 to the end down by one,
                                ' leaving lw1 empty for the next record and pushing any footer
                                ' content below it down.
                                Dim rowGET3 As HSSFRow = sheet.GetRow(lw1)
                                If rowGET3 Is Nothing Then rowGET3 = sheet.CreateRow(lw1)
                                rowGET3.Sheet.ShiftRows(lw1, rowGET3.Sheet.LastRowNum, 1)
                            End If
                        End If
                    Next j00
                    ' Setting this makes Excel recalculate template formulas, such as totals over
                    ' the inserted rows, when the file is opened; a failure here is ignored.
                    Try : hssfworkbook.ForceFormulaRecalculation = True : Catch exx1 As Exception : End Try
                    hssfworkbook.Write(MemStream)
                    MemStream.Flush()
                    MemStream.Position = 0
                    Dim buffer As Byte() = MemStream.ToArray()
                    ' The file name is the current time down to milliseconds, so repeated calls
                    ' normally create separate files.
                    strPath = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    Dim fs1 As New FileStream(strPath, FileMode.Create)
                    fs1.Write(buffer, 0, buffer.Length)
                    fs1.Flush()
                    fs1.Close()
                Catch ex As Exception
                    ' The Err object carries the caught exception's message, which is passed on to
                    ' the outer Catch.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' This runs in the Finally block, after the TEMP file is written. It either
                    ' opens the result through pub_open_prnExcel, which returns its error text in
                    ' strSaveNo, or hands the path and extension back to the caller.
                    If le顯示 Then
                        '開啟報表
                        If pub_open_prnExcel(X1, strPath, strSaveNo) = False Then
                            Err.Description = strSaveNo
                            Err.Raise(1)
                        End If
                    Else
                        ref副屬檔名 = "xls"
                        ref檔案位置 = strPath
                    End If
                End Try
            Else
                ' A document with no header rows is treated as not found, even if detail rows
                ' exist.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
            '------------------------------------------------------------
        Catch ex As Exception
            ' Every raised error ends here, and the function reports it only through referrMessage
            ' and a False return.
            referrMessage = Err.Description
            Return False
        Finally
            ' GC.Collect forces a garbage collection after each report run.
            dt1.Dispose()
            GC.Collect()
        End Try
        Return True
    End Function

End Module
