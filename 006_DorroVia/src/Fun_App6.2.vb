' Fills an Excel template with one document's data and saves the result as an Excel file or a PDF
' in a given folder. The single function first reads the layout for the document type. TBA123
' names the template, the footer column and the output kind. TBA124 places header fields in cells,
' and TBA125 places detail columns in rows. It then loads header and detail rows through the two
' queries built by fun_ExceldefTSQL. Header fields are written once from the first header row, and
' each detail row gets its own sheet row, with rows inserted so the template grows. Failures are
' raised through Err and come back as False, with referrMessage taken from Err.Description.
Imports System.IO
Imports System.Data.OleDb
Imports System.Net.Mail
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Excel.Workbook
Imports EZTSlogic
Partial Module Fun_App6

    ''' <summary>
    ''' by單據 selects the layout definition and by單號 the document; both go through SqlInsert before
    ''' being placed in SQL text. ref設定顯示 comes back True only when no TBA123 definition exists.
    ''' refCode is "999" after any PDF save failure, and after every Excel save, whether it succeeds
    ''' or not.
    ''' </summary>
    Function fun_Exceldefprn2_ITEM_save_all(ByVal by單據 As String, ByVal by單號 As String, ByVal le顯示 As Boolean, ByVal by存檔目錄 As String, ByRef ref設定顯示 As Boolean, ByRef refCode As String, ByRef referrMessage As String) As Boolean
        Dim rrDT100 As New DataTable, rrSB01 As New System.Text.StringBuilder, rr_rs As New DataTable _
            , by_deftsql As String = "", by_deftsql2 As String = ""
        Dim i As Integer, ii As Integer, x As Integer, y As Integer, jj As Integer

        Dim drDTA As DataTable, drDTB As DataTable, drDTA123 As DataTable, drDTA124 As DataTable, drDTA125 As DataTable, VBsql As String

        Dim rrBY_Query_所在列 As Integer, rrBy_row_tmp As Integer, by_col_tmp As String, by_row_add As Integer
        Dim by_單據 As String = by單據, by_單號 As String = by單號, rr_EXCEL As String = "", rr_PrinterName As String = "", rr_PrinterName2 As String = ""
        Dim br_PDF As Boolean = False, br_PDF_檔名 As String = ""
        ' le顯示 is passed ByVal and reset here, so the save step in the inner Finally block always
        ' runs.
        le顯示 = False
        refCode = ""
        Try
            ref設定顯示 = False
            ' A blank or whitespace-only document number stops the function before any query is
            ' run.
            If by單號.Trim = "" Then
                Err.Description = "請先查詢單據."
                Err.Raise(1)
            End If

            ' by_deftsql yields the header table drDTA, whose first row feeds the TBA124 cells.
            ' by_deftsql2 yields the detail table drDTB, with one sheet row per record.
            If fun_ExceldefTSQL(by單據, by_單號, "", by_deftsql, by_deftsql2, referrMessage) = False Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            ' A non-empty referrMessage after each GetDataTable call is treated as failure; an
            ' empty result table is not.
            drDTA = AdoConn1.GetDataTable(AdoConn1, by_deftsql, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If
            drDTB = AdoConn1.GetDataTable(AdoConn1, by_deftsql2, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            VBsql = "select * from TBA123"
            VBsql = VBsql & String.Format(" where A01={0}", SqlInsert(by單據))
            drDTA123 = AdoConn1.GetDataTable(AdoConn1, VBsql, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            ElseIf drDTA123.Rows.Count <= 0 Then
                ref設定顯示 = True
                Err.Description = "請先定義,在執行自訂列印。"
                Err.Raise(1)
            Else
                rr_EXCEL = Trim(drDTA123.Rows(0).Item("C01"))
                '-----------------------------------------------列印設定,CC=Y,頁次設定
                rr_PrinterName = Trim(drDTA123.Rows(0).Item("C09"))
                rr_PrinterName2 = Trim(drDTA123.Rows(0).Item("C10"))
                Select Case by單據
                    ' The case labels are uppercase literals, so by單據 must arrive in uppercase to
                    ' take this branch.
                    Case "TBA011_01".ToUpper, "TBA011_02".ToUpper
                        ' C11 = "A" selects PDF output; any other value, including blank, selects
                        ' Excel output.
                        If Trim(drDTA123.Rows(0).Item("C11")) = "A" Then
                            br_PDF = True
                        Else
                            br_PDF = False
                        End If
                        If br_PDF = True Then
                            ' The PDF file name comes from the TBA011 record of this document only
                            ' when C12 is set. C12 "A", "B" or "C" picks column A01, C01 or C30.
                            ' Any other value, or no matching record, leaves the name empty.
                            If Trim(drDTA123.Rows(0).Item("C12")) <> "" Then
                                VBsql = " select A01,C01,C30 from TBA011 "
                                VBsql = VBsql & String.Format(" where A01={0}", SqlInsert(by單號))
                                Dim drDTE As DataTable = AdoConn1.GetDataTable(AdoConn1, VBsql, referrMessage)
                                If referrMessage.Trim <> "" Then
                                    Err.Description = referrMessage
                                    Err.Raise(1)
                                End If
                                If drDTE.Rows.Count >= 1 Then
                                    Select Case Trim(drDTA123.Rows(0).Item("C12"))
                                        Case "A" : br_PDF_檔名 = Trim(drDTE.Rows(0).Item("A01"))
                                        Case "B" : br_PDF_檔名 = Trim(drDTE.Rows(0).Item("C01"))
                                        Case "C" : br_PDF_檔名 = Trim(drDTE.Rows(0).Item("C30"))
                                    End Select
                                End If
                            End If
                        End If
                    Case Else
                        If Trim(drDTA123.Rows(0).Item("C11")) = "A" Then
                            br_PDF = True
                        Else
                            br_PDF = False
                        End If
                End Select
                ' The template must exist under Apppath\Image. It is marked read-only before being
                ' opened, and any error from setting the attribute is ignored.
                If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & rr_EXCEL) = False Then
                    Err.Description = "自訂列印 Excel 格式不存在."
                    Err.Raise(1)
                Else
                    Try : File.SetAttributes(Apppath & "\Image\" & rr_EXCEL, FileAttributes.ReadOnly) : Catch ex As Exception : End Try

                End If
            End If
            '-- -----------------------------------------------放置位置格式
            VBsql = "select a.*,b.C02 as 型態 from TBA124 a"
            ' Each TBA124 row is paired with its type from TBA122M, and each TBA125 row below with
            ' its type from TBA122L. The join is on the definition key and field name, so
            ' placements without a type are dropped.
            VBsql = VBsql & " inner join TBA122M b on a.A01=b.A01 and a.C01=b.A02"
            VBsql = VBsql & String.Format(" where a.A01={0}", SqlInsert(by單據))
            drDTA124 = AdoConn1.GetDataTable(AdoConn1, VBsql, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            VBsql = " select a.*,b.C02 as 型態 from TBA125 a"
            VBsql = VBsql & " inner join TBA122L b on a.A01=b.A01 and a.C01=b.A02"
            VBsql = VBsql & String.Format(" where a.A01={0}", SqlInsert(by單據))
            drDTA125 = AdoConn1.GetDataTable(AdoConn1, VBsql, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            '--------------------------------------------------------------------
            If drDTA.Rows.Count > 0 Then
                ' This whole block runs only when the header query returned rows. Otherwise
                ' control falls through to the "no data" error below.
                Try
                    _Fun_Xls.PubMod_Xls_AA01_Set() '列印所在行
                    Dim ff_First As Boolean = True
                    ' by_Must_row and by_Must_代卡 start at 20 and are overwritten from C06 and C07
                    ' on the first pass. If drDTB is empty, the loop never runs and they keep
                    ' these values.
                    Dim by_pos_row As Integer = 0, by_Must_row As Integer = 20, by_Must_代卡 As Integer = 0
                    Dim by_rtn As Integer = 29, R1C1 As String = "", by_C01 As String, by_C01_TYPE As String
                    ' X1 holds the hidden Excel instance for the rest of the function and is
                    ' released in the Finally block.
                    PubOpenExcelApplication(X1)
                    PubOpenExcel(X1, Apppath & "\Image\" & rr_EXCEL)
                    X1.Visible = False
                    For by_Master_row = 0 To drDTB.Rows.Count - 1
                        ' Header cells and the page settings from TBA123 are handled once, inside
                        ' the first detail iteration. With no detail rows, no header cells are
                        ' filled.
                        If ff_First = True Then
                            For ii = 0 To drDTA124.Rows.Count - 1
                                by_C01 = Trim(drDTA124.Rows(ii).Item("C01"))
                                by_col_tmp = Trim(drDTA124.Rows(ii).Item("C02")).ToUpper
                                ' Appending "" turns a DBNull into text before CINT_X converts it
                                ' to the target row number. C02 supplies the column letters, so
                                ' C02 "B" and C03 5 address cell B5.
                                by_row_add = CINT_X(drDTA124.Rows(ii).Item("C03") & "")

                                ' The TBA124 C01 value is a column name in the header table, and
                                ' its value is read from header row 0.
                                R1C1 = Trim(drDTA.Rows(0).Item(by_C01) & "")
                                by_C01_TYPE = Trim(drDTA124.Rows(ii).Item("型態")).ToUpper

                                '-----------------轉換格式-------------------------
                                Select Case by_C01_TYPE
                                    Case "STRING"
                                        ' The "@" text format makes Excel keep the value exactly
                                        ' as written instead of reinterpreting it as a number or
                                        ' date.
                                        X1.Cells(by_col_tmp & by_row_add.ToString).NumberFormatLocal = "@"
                                    Case "INT"
                                        R1C1 = FormatRound(R1C1)
                                    Case "INTQ"
                                        R1C1 = FRd_9Q(R1C1, PuC748)
                                    Case "INTPQ"
                                        R1C1 = FRd_9Q(R1C1, PuC749)
                                    Case "RATE"
                                        R1C1 = FRd_9Q(R1C1, 4)
                                    Case "BARCODE"
                                        X1.Cells(by_col_tmp & by_row_add.ToString).Font.Name = "IDAutomationHC39M"
                                        ' Code 39 barcode fonts need the asterisk start and stop
                                        ' characters around the data.
                                        R1C1 = "*" & R1C1 & "*"
                                    Case "LOGO"
                                        Dim bb_LOGO_if As String = ""
                                        Dim bb_pic_width As Short, bb_pic_Heigh As Short
                                        ' Logo width is PuC90, or 60 when that is 0. Height is
                                        ' PuC91, or 60 when that is 0 or over 60, so a PuC91 of 80
                                        ' gives 60.
                                        If PuC90 = 0 Then
                                            bb_pic_width = 60
                                        Else
                                            bb_pic_width = PuC90
                                        End If
                                        If PuC91 = 0 Or PuC91 > 60 Then
                                            bb_pic_Heigh = 60
                                        Else
                                            bb_pic_Heigh = PuC91
                                        End If
                                        X1.Cells(by_col_tmp & by_row_add.ToString).NumberFormatLocal = "@"
                                        ' A logo named after the field value (PuIMGLOG_001 & "_" &
                                        ' value) is preferred, and the plain PuIMGLOG_001 file is
                                        ' used otherwise. If neither exists, no picture is placed.
                                        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001 & "_" & Trim(R1C1)) = True Then
                                            bb_LOGO_if = Apppath & "\Image\" & PuIMGLOG_001 & "_" & Trim(R1C1)
                                        Else
                                            bb_LOGO_if = Apppath & "\Image\" & PuIMGLOG_001
                                        End If
                                        If My.Computer.FileSystem.FileExists(bb_LOGO_if) = True Then
                                            If ExcelinertPic_套印(GetExlColInt(by_col_tmp), by_row_add, bb_LOGO_if, 0, bb_pic_width, bb_pic_Heigh, referrMessage) = True Then
                                                GoTo lab_fun_Exceldefprn2_ITEM_save_all
                                            End If
                                        End If
                                    Case Else
                                        X1.Cells(by_col_tmp & by_row_add.ToString).NumberFormatLocal = "@"
                                End Select
lab_fun_Exceldefprn2_ITEM_save_all:
                                ' C04 sets the alignment: "L", "R" or "C" give left, right or
                                ' centre, and any other value leaves the template alignment
                                ' unchanged.
                                Select Case Trim(drDTA124.Rows(ii).Item("C04")).ToUpper
                                    Case "L"
                                        X1.Cells(by_col_tmp & by_row_add.ToString & ":" & by_col_tmp & by_row_add.ToString).HorizontalAlignment = XlHAlign.xlHAlignLeft
                                    Case "R"
                                        X1.Cells(by_col_tmp & by_row_add.ToString & ":" & by_col_tmp & by_row_add.ToString).HorizontalAlignment = XlHAlign.xlHAlignRight
                                    Case "C"
                                        X1.Cells(by_col_tmp & by_row_add.ToString & ":" & by_col_tmp & by_row_add.ToString).HorizontalAlignment = XlHAlign.xlHAlignCenter
                                End Select
                                ' LOGO cells get only the picture, never the field text.
                                If Trim(drDTA124.Rows(ii).Item("型態")).ToUpper <> "LOGO" Then
                                    X1.Cells(by_col_tmp & by_row_add.ToString).Value() = (R1C1)
                                End If
                            Next
                            '----------------
                            rrBy_row_tmp = CINT_X(drDTA123.Rows(0).Item("C04") & "")
                            ' C04 is the first detail row on the sheet; rrBy_row_tmp keeps it only
                            ' as the switch that enables detail output. C05 is the row from which
                            ' new rows start being inserted.
                            rrBY_Query_所在列 = CINT_X(drDTA123.Rows(0).Item("C04") & "")
                            by_pos_row = CINT_X(drDTA123.Rows(0).Item("C05") & "")
                            by_Must_row = CINT_X(drDTA123.Rows(0).Item("C06") & "")
                            by_Must_代卡 = CINT_X(drDTA123.Rows(0).Item("C07") & "")

                            If by_Must_row <= 0 Then : by_Must_row = 20 : End If '----若筆數未設定為20
                            If by_Must_代卡 <= 0 Then : by_Must_代卡 = 20 : End If '----若筆數未設定為20
                            ff_First = False
                        End If
                        ' When C04 is zero or missing, no detail cells are written, but the row
                        ' counter and insertion logic below still run.
                        If rrBy_row_tmp > 0 Then
                            For jj = 0 To drDTA125.Rows.Count - 1
                                by_C01 = Trim(drDTA125.Rows(jj).Item("C01"))
                                by_col_tmp = Trim(drDTA125.Rows(jj).Item("C02")).ToUpper
                                ' CODING columns ignore the data and write a running number, so
                                ' the third detail record shows 3. Every other type reads the
                                ' TBA125 C01 column from the current detail record.
                                If Trim(drDTA125.Rows(jj).Item("型態")).ToUpper <> "CODING" Then
                                    R1C1 = Trim(drDTB.Rows(by_Master_row).Item(by_C01) & "")
                                Else
                                    R1C1 = (by_Master_row + 1)
                                End If
                                by_C01_TYPE = Trim(drDTA125.Rows(jj).Item("型態")).ToUpper
                                '-----------------轉換格式-------------------------
                                Select Case by_C01_TYPE
                                    Case "STRING"
                                        X1.Cells(by_col_tmp & rrBY_Query_所在列.ToString).NumberFormatLocal = "@"
                                    Case "INT"
                                        ' Only the column named 折扣 gets a percent sign, so a value
                                        ' that FormatRound turns into 5 is written as 5%.
                                        If by_C01.Trim = "折扣" Then
                                            R1C1 = FormatRound(R1C1) + "%"
                                        Else
                                            R1C1 = FormatRound(R1C1)
                                        End If
                                    Case "INTZERO"
                                        ' INTZERO leaves the cell empty when the value converts to
                                        ' zero, and otherwise formats it like INT.
                                        If CDBL_X(R1C1) = 0 Then
                                            R1C1 = ""
                                        Else
                                            R1C1 = FormatRound(R1C1)
                                        End If
                                    Case "INTQ"
                                        R1C1 = FRd_9Q(R1C1, PuC748)
                                    Case "INTPQ"
                                        R1C1 = FRd_9Q(R1C1, PuC749)
                                    Case "UNITQTY" '----------數量(原始)
                                        Dim fb_單位1 As String = ""
                                        Dim fb_單位2 As String = ""

                                        ' fun_單位換算 gets the quantity and the record's 採購單位換算數.
                                        ' UNITQTY keeps its first output and UNITQTYMOD its
                                        ' second.
                                        Call fun_單位換算(R1C1, Trim(drDTB.Rows(by_Master_row).Item("採購單位換算數") & ""), "", "", fb_單位1, fb_單位2)
                                        R1C1 = fb_單位1
                                    Case "UNITQTYMOD"  '----------數量(換算)
                                        Dim fb_單位1 As String = ""
                                        Dim fb_單位2 As String = ""

                                        Call fun_單位換算(R1C1, Trim(drDTB.Rows(by_Master_row).Item("採購單位換算數") & ""), "", "", fb_單位1, fb_單位2)
                                        R1C1 = fb_單位2
                                    Case "RATE"
                                        R1C1 = FRd_9Q(R1C1, 4)
                                    Case "IMAGE"
                                        X1.Cells(by_col_tmp & rrBY_Query_所在列.ToString).NumberFormatLocal = "@"
                                        ' The image path is Apppath\Image\Item followed directly
                                        ' by the field value, with no extension added. Both
                                        ' outcomes of the insert jump to the alignment step, and a
                                        ' missing file reaches it as well.
                                        Dim rrB1 As String = Apppath & "\Image\Item" & R1C1.Trim
                                        If My.Computer.FileSystem.FileExists(rrB1) = True Then
                                            ' The detail image uses by_Must_代卡 and by_Must_row in
                                            ' the same argument positions as the logo's width and
                                            ' height, so it defaults to 20 by 20.
                                            If ExcelinertPic_套印(GetExlColInt(by_col_tmp), rrBY_Query_所在列, rrB1, 0, by_Must_代卡, by_Must_row, referrMessage) = False Then
                                                GoTo lab_fun_Exceldefprn2_ITEM_save_row
                                            End If
                                            GoTo lab_fun_Exceldefprn2_ITEM_save_row
                                        End If
                                    Case "BARCODE"
                                        X1.Cells(by_col_tmp & rrBY_Query_所在列.ToString).Font.Name = "IDAutomationHC39M"
                                        R1C1 = "*" & R1C1 & "*"
                                    Case Else
                                        X1.Cells(by_col_tmp & rrBY_Query_所在列.ToString).NumberFormatLocal = "@"
                                End Select
lab_fun_Exceldefprn2_ITEM_save_row:
                                Select Case Trim(drDTA125.Rows(jj).Item("C04")).ToUpper
                                    Case "L"
                                        X1.Cells(by_col_tmp & rrBY_Query_所在列.ToString & ":" & by_col_tmp & rrBY_Query_所在列.ToString).HorizontalAlignment = XlHAlign.xlHAlignLeft
                                    Case "R"
                                        X1.Cells(by_col_tmp & rrBY_Query_所在列.ToString & ":" & by_col_tmp & rrBY_Query_所在列.ToString).HorizontalAlignment = XlHAlign.xlHAlignRight
                                    Case "C"
                                        X1.Cells(by_col_tmp & rrBY_Query_所在列.ToString & ":" & by_col_tmp & rrBY_Query_所在列.ToString).HorizontalAlignment = XlHAlign.xlHAlignCenter
                                End Select
                                ' IMAGE cells never receive the field text, even when the picture
                                ' file was missing.
                                If Trim(drDTA125.Rows(jj).Item("型態")).ToUpper <> "IMAGE" Then
                                    X1.Cells(by_col_tmp & rrBY_Query_所在列.ToString).Value() = (R1C1)
                                End If
                            Next
                        End If
                        ' The target row advances for every detail record, whether or not any
                        ' cells were written.
                        rrBY_Query_所在列 = (rrBY_Query_所在列 + 1)
                        ' From row C05 on, the row just written is copied and inserted in place,
                        ' shifting everything below down by one; the next record then overwrites
                        ' the lower copy. No insertion happens after the last two records. For
                        ' example, with C04=10, C05=12 and five records, rows are inserted after
                        ' the second and third records only.
                        If (rrBY_Query_所在列 >= by_pos_row) And Not (by_Master_row = drDTB.Rows.Count - 1 Or by_Master_row = drDTB.Rows.Count - 2) Then
                            Call X1.Rows((rrBY_Query_所在列 - 1) & ":" & (rrBY_Query_所在列 - 1)).Select
                            Call X1.Selection.Copy()
                            Call X1.Selection.Insert(Shift:=XlDirection.xlDown)
                            '--------------------
                        End If
                    Next
                    ' The split step runs once after all records, with by_Must_row and the fixed
                    ' value 29.
                    Call PuSub_X1_拆行(X1, by_Must_row, by_rtn)
                    If drDTA123.Rows(0).Item("C08") & "" = "Y" Or Trim(rr_PrinterName2) <> "" Then
                        ' &P/&N are Excel footer codes for the current page number and the total
                        ' page count.
                        If drDTA123.Rows(0).Item("C08") & "" = "Y" Then : X1.ActiveSheet.PageSetup.CenterFooter = " &P/&N" : End If
                        If Trim(rr_PrinterName2).Trim <> "" And drDTA.Rows.Count >= 1 Then
                            ' C10 names a header-table column whose first-row value becomes the
                            ' left footer text.
                            R1C1 = Trim(drDTA.Rows(0).Item(rr_PrinterName2) & "")
                            X1.ActiveSheet.PageSetup.LeftFooter = (R1C1)
                        End If
                    End If
                    Try : Call X1.Rows("1:1").Select() : Catch : End Try '---- 恢復選擇第一筆資料
                    ' Leaving by GoTo still runs the Finally block, which saves the output before
                    ' control reaches the label below.
                    GoTo lab_fun_Exceldefprn2_ITEM_save_all_end
                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    Dim by_err As String = ""
                    If le顯示 = False Then
                        Dim aa_file As String = ""
                        If br_PDF = True Then
                            ' The PDF save receives the name chosen from C12, which may be empty.
                            ' The Excel save below receives only the template name and the target
                            ' folder.
                            If pri_Excel_obj_PDF_存檔案(X1, by存檔目錄, rr_EXCEL, aa_file, br_PDF_檔名, by_err) = False Then
                                refCode = "999"
                                Err.Description = by_err
                                Err.Raise(1)
                            End If
                        Else
                            refCode = "999"
                            If pri_Excel_obj_SaveAsExcel_存檔案(X1, by存檔目錄, rr_EXCEL, aa_file, by_err) = False Then
                                Err.Description = by_err
                                Err.Raise(1)
                            End If
                        End If
                    End If
                    ' The COM reference is released on every path through this block, even after a
                    ' failed save, and any error from the release is ignored.
                    Try : System.Runtime.InteropServices.Marshal.ReleaseComObject(X1) : Catch : End Try

                End Try
            End If
            ' Reached only when the header query returned no rows, because the successful path
            ' jumps past it.
            Err.Description = "無符合資料 !!"
            Err.Raise(1)
lab_fun_Exceldefprn2_ITEM_save_all_end:
        Catch ex As Exception
            ' Every error raised above, including those from the Excel work and the save step,
            ' ends here. Its description is copied to referrMessage.
            referrMessage = Err.Description
            Return False
        Finally
            ' A forced collection follows on every exit path, so COM wrappers that are no longer
            ' referenced get finalized.
            rrDT100.Dispose()
            GC.Collect()
        End Try
        Return True
    End Function

End Module
