' Builds a summary accounts payable report as an Excel sheet and opens it. subPrn3 rebuilds a
' temporary table through prnsub3_TSQL, joins it to TBA006 for contact fields, and filters rows by
' the ComTypeIn choice. It then writes heading rows, one row per vendor and a totals row with
' NPOI, saves the bytes to a timestamped .xls under the TEMP folder, and passes the path to
' pub_open_prnExcel. Failures are raised with Err.Raise and shown once by the outer Catch. The
' Finally block always drops the temporary table and restores the controls.
Imports System.Math
Imports System.Data
Imports System.Data.SqlClient
Imports DorroVia.Fun_Print
Imports DorroVia.Fun_Money
Imports DorroVia.Fun_Pos
Imports DorroVia.Fun_Days
Imports DorroVia.EzTDWST_FUN
Imports DorroVia.Fun_frmAuto
Imports DorroVia.Fun_Excel
Imports DorroVia.Fun_App
Imports DorroVia.Fun_MySet10
Imports DorroVia.Fun_Zip
Imports DorroVia.Fun_Local
Imports DorroVia.MLogin
Imports DorroVia.Fun_Training
Imports DorroVia.Fun_App10
Imports DorroVia.Fun_Sh
Imports DorroVia.Fun_Wh
Imports DorroVia.MyEn_Limited
Imports DorroVia.Fun_StkPr10

Partial Public Class prnAPLIst
    Inherits System.Windows.Forms.Form

#Region "Boby"
    ''' <summary>
    ''' Runs the whole report: temporary table, query, filter, sheet layout, file output and
    ''' opening. With no matching rows it raises a "no data" message instead of writing a file.
    ''' </summary>
    Private Sub subPrn3()
        Dim Row_bf As Integer
        Dim i As Integer
        Dim X As String, t As String
        Dim AA(8) As Double
        Dim dt As New DataTable
        Dim sql As New System.Text.StringBuilder
        Dim XPara As String, StoreName As String
        Dim BB As String
        Try
            ' The buttons and link stay hidden until the Finally block shows them again, so they
            ' cannot be clicked while the report runs.
            Button1.Visible = False
            Button2.Visible = False
            LinkLabel1.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            '紀錄資料
            cPrnNum = FormatData
            ' X is passed to TIT_AD together with the warehouse combo, and is appended to the
            ' report title below.
            X = "" : TIT_AD(ComboWarehouse, X)
            Dim BLack As String = ""
            ' The title prefix follows the radio choice: customer when rbC04 is checked, vendor
            ' otherwise.
            If rbC04.Checked = True Then BLack = fw("顧客") Else BLack = fw("廠商")
            XPara = BLack & fw("《 應付帳款表(統計) 》") & X
            ' The temporary table is dropped before CreateTemp, so prnsub3_TSQL always fills a
            ' freshly created table. The same drop runs again in Finally.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnAPlist_220813_total"), 0, False, "")
            CreateTemp(AdoConn1)
            ' A blank company name is replaced by a prompt asking the user to enter it under
            ' settings, so the first heading row is never empty.
            StoreName = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)


            BB = ""
            ' When prnsub3_TSQL returns False, the text it left in BB becomes the error
            ' description. Err.Raise then passes control to the outer Catch.
            If Not prnsub3_TSQL(BB) Then
                Err.Description = BB
                Err.Raise(1)
            End If

            sql.Clear()
            ' The left join keeps every temporary row even when TBA006 has no match for the vendor
            ' code. In that case C21 and C22 come back as DBNull, and the & "" calls below turn
            ' them into empty text. The rows are ordered by the first column.
            sql.AppendLine("select a.*,b.C21,b.C22 from (" & Ft_Tb("prnAPlist_220813_total") & " as a " & _
                               "left join TBA006 as b " & _
                               "on a.廠商編號=b.A01) " & _
                               " order by 1")

            AdoConn1.objCmd.CommandText = sql.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)
            Dim dst As New DataTable
            dst.Clear()


            ' "A" keeps only rows with a non-zero unpaid amount, and "B" keeps only rows with a
            ' non-zero paid amount. Any other value keeps every row. The filter runs on a copy's
            ' DefaultView, and ToTable returns a new table that replaces dt.
            Select Case ComTypeIn.SelectedValue
                Case "A"
                    Dim dtA As DataTable = dt.Copy
                    dt.Clear()
                    dtA.DefaultView.RowFilter = "未付帳款 <> 0 "
                    dt = dtA.DefaultView.ToTable
                Case "B"
                    Dim dtA As DataTable = dt.Copy
                    dt.Clear()
                    dtA.DefaultView.RowFilter = "已付帳款 <> 0 "
                    dt = dtA.DefaultView.ToTable
            End Select


            If dt.Rows.Count > 0 Then
                ' The maximum is the row count plus one, and the loop adds one per row. With 10
                ' rows the maximum is 11 and the bar stops at 10.
                ProgressBar1.Maximum = dt.Rows.Count + 1
                ProgressBar1.Value = 0


                Try
                    Dim tInfo As String = ""
                    ' AA(1) to AA(5) collect the column totals for the final row. A new Double
                    ' array already starts at zero, so AA(5) also begins at 0.
                    AA(1) = 0 : AA(2) = 0 : AA(3) = 0 : AA(4) = 0


                    ' LRec = 6 gives seven columns, 0 to 6. L_Rows is the next sheet row to write.
                    Dim L_Rows As Integer = 0, L_Page As Integer = 1, LRec As Integer = 6
                    Dim b_title As Boolean = True
                    GetExcelCol(LRec)
                    Dim workbook As New NPOI.HSSF.UserModel.HSSFWorkbook()
                    Dim sms As New System.IO.MemoryStream()
                    Dim sheet As NPOI.HSSF.UserModel.HSSFSheet = workbook.CreateSheet()
                    Dim dFormat As NPOI.HSSF.UserModel.HSSFDataFormat = workbook.CreateDataFormat()
                    workbook.CreateDataFormat()

                    '設定列印格式
                    For ii As Integer = 0 To LRec
                        ' NPOI column widths are in 1/256 of a character, so 2816 is 11
                        ' characters. The lines below override each column. For example, 2560 *
                        ' 1.9 = 4864 is 19 characters for the name column, and 2560 * 2 = 5120 is
                        ' 20 characters for the contact column.
                        sheet.SetColumnWidth(ii, 2816)
                    Next
                    sheet.SetColumnWidth(0, 2560 * 1.9)
                    sheet.SetColumnWidth(1, 3072)
                    sheet.SetColumnWidth(2, 3072)
                    sheet.SetColumnWidth(3, 2816)
                    sheet.SetColumnWidth(4, 2816)
                    sheet.SetColumnWidth(5, 3072)
                    sheet.SetColumnWidth(6, 2560 * 2)

                    '設定字形
                    Dim font_13 As NPOI.SS.UserModel.IFont = workbook.CreateFont()
                    ' Fonts are 14 bold for the centered headings, 12 bold for the left-aligned
                    ' info rows, 10 bold for column headers and 10 regular for body cells.
                    fun_excel_font(font_13, 14, True, 0)
                    Dim font_12 As NPOI.SS.UserModel.IFont = workbook.CreateFont()
                    fun_excel_font(font_12, 12, True, 0)
                    Dim font_10_FB As NPOI.SS.UserModel.IFont = workbook.CreateFont()
                    fun_excel_font(font_10_FB, 10, True, 0)
                    Dim font_10 As NPOI.SS.UserModel.IFont = workbook.CreateFont()
                    fun_excel_font(font_10, 10, False, 0)

                    Dim stypeD1 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    stypeD1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    stypeD1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    stypeD1.SetFont(font_13)

                    Dim stypeD2 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    stypeD2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    stypeD2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    stypeD2.SetFont(font_12)

                    Dim stypeD3 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    ' Column header style: bold, centered, with medium top and bottom borders.
                    stypeD3.BorderTop = NPOI.SS.UserModel.BorderStyle.MEDIUM
                    stypeD3.BorderBottom = NPOI.SS.UserModel.BorderStyle.MEDIUM
                    stypeD3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    stypeD3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    stypeD3.SetFont(font_10_FB)

                    Dim stypeD4 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    ' Body styles share a hair bottom border. D4 is left-aligned for text and D5
                    ' is right-aligned for amounts.
                    stypeD4.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    stypeD4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    stypeD4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    stypeD4.SetFont(font_10)
                    Dim stypeD5 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    stypeD5.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    stypeD5.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    stypeD5.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    stypeD5.SetFont(font_10)

                    Dim stypeD6 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    ' Totals styles share a thin top border. D6 is left-aligned for text and D7 is
                    ' right-aligned for amounts.
                    stypeD6.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    stypeD6.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    stypeD6.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    stypeD6.SetFont(font_10)
                    Dim stypeD7 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    stypeD7.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    stypeD7.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    stypeD7.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    stypeD7.SetFont(font_10)

                    Dim row As NPOI.HSSF.UserModel.HSSFRow = sheet.CreateRow(L_Rows)

                    For i = 0 To dt.Rows.Count - 1

                        ' b_title starts True and is set False at the end of this block, so the
                        ' five heading rows are written once, before the first data row. The
                        ' layout is: row 0 store name, row 1 title, row 2 print date, row 3 date
                        ' range and filters, row 4 column headers, row 5 first vendor.
                        If b_title = True Then
                            Dim cell As NPOI.HSSF.UserModel.HSSFCell = row.CreateCell(0)
                            cell.CellStyle = stypeD1
                            cell.SetCellValue(StoreName)
                            ' Each heading row calls setCellDataType with that row and the column
                            ' span 0 to LRec.
                            setCellDataType(sheet, L_Rows, 0, L_Rows, LRec)

                            L_Rows += 1
                            row = sheet.CreateRow(L_Rows)

                            cell = row.CreateCell(0)
                            cell.CellStyle = stypeD1
                            cell.SetCellValue(XPara)
                            setCellDataType(sheet, L_Rows, 0, L_Rows, LRec)

                            L_Rows += 1
                            row = sheet.CreateRow(L_Rows)

                            ' When PuC109 is "B", the print date line leaves out the warehouse
                            ' name.
                            If PuC109 = "B" Then
                                t = fw("列印日期:") & Cdays()
                            Else
                                t = fw("列印日期:") & Cdays() & fw(" 據點:") & ComboWarehouse.Text
                            End If

                            cell = row.CreateCell(0)
                            cell.CellStyle = stypeD2
                            cell.SetCellValue(t)
                            setCellDataType(sheet, L_Rows, 0, L_Rows, LRec)

                            L_Rows += 1
                            row = sheet.CreateRow(L_Rows)

                            Dim s As String = ""
                            ' Each non-blank filter adds a segment that starts with a full-width
                            ' comma, after the date range. For example, a vendor code plus a
                            ' keyword give "date range: d1~d2, vendor: [code] name, keyword: kw".
                            If txtC02.Text.Trim = "" Then
                                s = s & ""
                            Else
                                s = s & fw("，廠商: [") & txtC02.Text.Trim & "] " & LabC02.Text.Trim & ""
                            End If

                            If txtC04.Text.Trim = "" Then
                                s = s & ""
                            Else
                                s = s & fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim & ""
                            End If

                            If txtKW.Text.Trim = "" Then
                                s = s & ""
                            Else
                                s = s & fw("，關鍵字: ") & txtKW.Text.Trim & ""
                            End If

                            t = fw("日期區間:") & TxtDay1.Text & "~" & TxtDay2.Text & s
                            cell = row.CreateCell(0)
                            cell.CellStyle = stypeD2
                            cell.SetCellValue(t)
                            setCellDataType(sheet, L_Rows, 0, L_Rows, LRec)

                            L_Rows += 1
                            row = sheet.CreateRow(L_Rows)

                            ' All seven cells are created first, so GetCell never returns Nothing
                            ' when the headers are written.
                            For ji As Integer = 0 To LRec : Dim ce As NPOI.HSSF.UserModel.HSSFCell = row.CreateCell(ji) : Next

                            cell = row.GetCell(0) : cell.CellStyle = stypeD3 : cell.SetCellValue(fw("廠商名稱"))
                            cell = row.GetCell(1) : cell.CellStyle = stypeD3 : cell.SetCellValue(fw("前期未付帳款"))
                            cell = row.GetCell(2) : cell.CellStyle = stypeD3 : cell.SetCellValue(fw("應付帳款"))
                            cell = row.GetCell(3) : cell.CellStyle = stypeD3 : cell.SetCellValue(fw("已付帳款"))
                            cell = row.GetCell(4) : cell.CellStyle = stypeD3 : cell.SetCellValue(fw("未付帳款"))
                            cell = row.GetCell(5) : cell.CellStyle = stypeD3 : cell.SetCellValue(fw("未付帳款總計"))
                            cell = row.GetCell(6) : cell.CellStyle = stypeD3 : cell.SetCellValue(fw("聯絡資料"))

                            L_Rows += 1
                            row = sheet.CreateRow(L_Rows)

                            L_Page += 1
                            Row_bf = 5
                            b_title = False
                        End If

                        For j As Integer = 0 To LRec : Dim ce As NPOI.HSSF.UserModel.HSSFCell = row.CreateCell(j) : Next

                        Dim cell0 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(0)
                        cell0.CellStyle = stypeD4
                        ' Column 0 shows the vendor code in brackets followed by the name. Trim
                        ' removes padding from the code only.
                        cell0.SetCellValue("[" & Trim(dt.Rows(i)("廠商編號")) & "]" & dt.Rows(i)("廠商名稱") & "")

                        Dim cell1 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(1)
                        cell1.CellStyle = stypeD5
                        ' & "" turns DBNull into an empty string before CDBL_X converts it.
                        ' Missing amounts therefore go through the same conversion as present
                        ' ones.
                        cell1.SetCellValue(FormatRound(CDBL_X(dt.Rows(i)("前期未付帳款") & ""), False, False))

                        Dim cell2 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(2)
                        cell2.CellStyle = stypeD5
                        cell2.SetCellValue(FormatRound(CDBL_X(dt.Rows(i)("應付帳款") & ""), False, False))

                        Dim cell3 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(3)
                        cell3.CellStyle = stypeD5
                        cell3.SetCellValue(FormatRound(CDBL_X(dt.Rows(i)("已付帳款") & ""), False, False))

                        Dim cell4 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(4)
                        cell4.CellStyle = stypeD5
                        cell4.SetCellValue(FormatRound(CDBL_X(dt.Rows(i)("未付帳款") & ""), False, False))

                        Dim cell5 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(5)
                        cell5.CellStyle = stypeD5
                        ' Column 5 adds the prior unpaid amount to this period's unpaid amount. A
                        ' prior of 1000 plus 250 unpaid gives 1250.
                        cell5.SetCellValue(FormatRound(CDBL_X(dt.Rows(i)("前期未付帳款") & "") + CDBL_X(dt.Rows(i)("未付帳款") & ""), False, False))

                        Dim cell6 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(6)
                        cell6.CellStyle = stypeD4

                        ' Contact text joins cellphone, C21 and C22 in that order with ";",
                        ' skipping blank parts. Empty cellphone, C21 "A" and C22 "B" give "A;B",
                        ' with no leading separator.
                        tInfo = ""
                        If Trim(dt.Rows(i)("cellphone") & "") <> "" Then
                            tInfo &= Trim(dt.Rows(i)("cellphone") & "")
                        End If
                        If Trim(dt.Rows(i)("C21") & "") <> "" Then
                            If tInfo <> "" Then
                                tInfo &= ";" & Trim(dt.Rows(i)("C21") & "")
                            Else
                                tInfo &= Trim(dt.Rows(i)("C21") & "")
                            End If
                        End If

                        If Trim(dt.Rows(i)("C22") & "") <> "" Then
                            If tInfo <> "" Then
                                tInfo &= ";" & Trim(dt.Rows(i)("C22") & "")
                            Else
                                tInfo &= Trim(dt.Rows(i)("C22") & "")
                            End If
                        End If
                        cell6.SetCellValue(tInfo)

                        ' The totals use the same CDBL_X values as the cells, and AA(5) uses the
                        ' same sum as column 5. The totals row therefore matches the column sums
                        ' before FormatRound is applied.
                        AA(1) += CDBL_X(dt.Rows(i)("前期未付帳款") & "")
                        AA(2) += CDBL_X(dt.Rows(i)("應付帳款") & "")
                        AA(3) += CDBL_X(dt.Rows(i)("已付帳款") & "")
                        AA(4) += CDBL_X(dt.Rows(i)("未付帳款") & "")
                        AA(5) += CDBL_X(dt.Rows(i)("前期未付帳款") & "") + CDBL_X(dt.Rows(i)("未付帳款") & "")


                        Row_bf += 1
                        L_Rows += 1
                        ' A new row is created after every record. After the last record, that
                        ' empty row becomes the totals row.
                        row = sheet.CreateRow(L_Rows)

                        ProgressBar1.Value += 1
                    Next

                    ' The totals row reuses the row left open by the loop. Column 6 gets an empty
                    ' string only so it carries the top border.
                    For p As Integer = 0 To LRec : Dim ce As NPOI.HSSF.UserModel.HSSFCell = row.CreateCell(p) : Next
                    Dim cell11 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(0)
                    cell11.CellStyle = stypeD6 : cell11.SetCellValue(fw("合  計 :"))
                    Dim cell12 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(1)
                    cell12.CellStyle = stypeD7 : cell12.SetCellValue(FormatRound(AA(1), False, False))
                    Dim cell13 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(2)
                    cell13.CellStyle = stypeD7 : cell13.SetCellValue(FormatRound(AA(2), False, False))
                    Dim cell14 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(3)
                    cell14.CellStyle = stypeD7 : cell14.SetCellValue(FormatRound(AA(3), False, False))
                    Dim cell15 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(4)
                    cell15.CellStyle = stypeD7 : cell15.SetCellValue(FormatRound(AA(4), False, False))
                    Dim cell16 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(5)
                    cell16.CellStyle = stypeD7 : cell16.SetCellValue(FormatRound(AA(5), False, False))


                    Dim cell17 As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(6)
                    cell17.CellStyle = stypeD6 : cell17.SetCellValue("")


                    '設定列印格式

                    sheet.PrintSetup.PaperSize = 9
                    '直向
                    sheet.PrintSetup.Landscape = False

                    sheet.VerticallyCenter = False

                    '//水平置中(false  可選擇水平) 
                    sheet.HorizontallyCenter = False

                    ' FitToPage is False, so the print scale of 100 governs the layout and these
                    ' fit settings are not applied.
                    sheet.PrintSetup.FitWidth = 1
                    sheet.PrintSetup.FitHeight = 1

                    sheet.FitToPage = False
                    sheet.PrintSetup.Scale = 100

                    '設定儲存格格線 
                    sheet.DisplayGridlines = True
                    '設定列印格線
                    sheet.IsPrintGridlines = True

                    ' All four print margins are set to 0.3.
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)

                    ' The workbook is serialized into memory first, and the bytes are then copied
                    ' into a new file.
                    workbook.Write(sms)
                    sms.Flush()
                    sms.Position = 0

                    Dim strFile As String = ""
                    Dim buffer() As Byte = sms.ToArray
                    ' The file name is the current time down to milliseconds, so runs started in
                    ' different milliseconds do not overwrite each other.
                    strFile = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    Dim fs_new As New System.IO.FileStream(strFile, System.IO.FileMode.Create)
                    fs_new.Write(buffer, 0, buffer.Length)
                    fs_new.Flush()
                    fs_new.Close()

                    Dim t_err As String = ""
                    ' When pub_open_prnExcel returns False, its message in t_err is raised. The
                    ' inner Catch below re-raises to the outer handler.
                    If pub_open_prnExcel(X1, strFile, t_err) = False Then
                        Err.Description = t_err
                        Err.Raise(1)
                    End If
                Catch ex As Exception
                    Strings.Right(ex.StackTrace.ToString, 4)
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try

            Else
                ' This is reached when the query or the ComTypeIn filter leaves no rows. No
                ' workbook is built in that case.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' Every raised error arrives here and is shown to the user through ShowMsg.
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' The Finally block runs on success and on every error path. It drops the temporary
            ' table, shows the buttons again, hides the progress bar and disposes the query table.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnAPlist_220813_total"), 0, False, "")

            Button1.Visible = True
            Button2.Visible = True
            LinkLabel1.Visible = True
            ProgressBar1.Visible = False
            dt.Dispose()
            GC.Collect()
        End Try
    End Sub
#End Region
End Class
