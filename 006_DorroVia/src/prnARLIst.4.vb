' Builds an NPOI .xls workbook listing receivable, received and outstanding amounts per document
' from a DataTable, then saves it under the application's TEMP folder and opens it through
' pub_open_prnExcel. A single method creates the fonts and cell styles up front, then walks the
' rows with a row cursor k that only moves forward, so every block lands below the previous one.
' Heading text is read from the form's controls (filters, radio button, type combo), and the
' print-remarks and signature check boxes add optional content. Running sums collected in the loop
' feed the totals row written after it.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form

#Region "excel_spr2"
    ''' <summary>
    ''' Column layout is fixed at eight columns, 0 to MaxTotR. When sdtRS has no rows the loop body
    ''' never runs, so no heading block is written and the totals row, all zeros, lands on row 0.
    ''' </summary>
    Private Sub open_excel_spr2(ByRef sdtRS As DataTable _
                                     , ByRef cTitle1 As String _
                                     , ByRef cTitle As String)
        '==================================================
        Dim MaxTotR As Integer '最大列

        ' Only slots 6, 7 and 8 are used, matching the sheet columns they total (receivable,
        ' received, outstanding).
        Dim TotalC(8) As Double '合計
        Dim sql As String
        Dim cSum As Integer
        Dim i As Integer
        Dim j As Integer, jj As Integer
        Dim k As Integer, cnt As Integer = 0
        Dim f1 As Integer
        '=============================
        Dim booNewPage As Boolean
        Dim numPg As Integer = 0

        Try
            TotalC(6) = 0
            TotalC(7) = 0
            TotalC(8) = 0
            '=============================
            numPg = 1
            k = 0
            ' Last column index; the sheet spans columns 0 to 7, and both the pre-created cell
            ' loops and the full-width calls use it.
            MaxTotR = 7
            booNewPage = True

            f1 = Fun_Excel.GetExcelCol(MaxTotR)
            Dim workbook As NPOI.HSSF.UserModel.HSSFWorkbook
            workbook = New NPOI.HSSF.UserModel.HSSFWorkbook

            Dim ms As New MemoryStream() ' 使用記憶體資料流
            Dim sheet As NPOI.HSSF.UserModel.HSSFSheet = workbook.CreateSheet()
            Dim dataFormatCustom As NPOI.HSSF.UserModel.HSSFDataFormat = workbook.CreateDataFormat()
            Dim dataFormat = workbook.CreateDataFormat()
            '-----
            sheet.SetColumnWidth(0, (11 + 1) * 256) '單號
            sheet.SetColumnWidth(1, (8 + 1) * 256) '日期
            sheet.SetColumnWidth(2, (12 + 1) * 256) '名稱
            sheet.SetColumnWidth(3, (9 + 1) * 256) '收款方式
            sheet.SetColumnWidth(4, (18 + 1) * 256) '聯絡資料
            sheet.SetColumnWidth(5, (10 + 1) * 256) '應收帳款
            sheet.SetColumnWidth(6, (10 + 1) * 256) '已收帳款
            sheet.SetColumnWidth(7, (10 + 1) * 256) '未收帳款
            '-----
            Dim baseFont As NPOI.SS.UserModel.IFont = workbook.CreateFont()
            Fun_Excel.fun_excel_font(baseFont, 14, True)

            Dim baseFont_12 As NPOI.SS.UserModel.IFont = workbook.CreateFont()
            Fun_Excel.fun_excel_font(baseFont_12, 12, True)

            Dim baseFont_Std_B As NPOI.SS.UserModel.IFont = workbook.CreateFont() '標題
            Fun_Excel.fun_excel_font(baseFont_Std_B, 10, True)

            Dim baseFont_Std As NPOI.SS.UserModel.IFont = workbook.CreateFont() '內容
            Fun_Excel.fun_excel_font(baseFont_Std, 10)
            '============ Start =================

            '---標題大小---
            Dim cs_Title As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
            cs_Title.VerticalAlignment = VerticalAlignment.Center
            cs_Title.Alignment = HorizontalAlignment.Center
            cs_Title.SetFont(baseFont)

            Dim cs_Title2 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
            cs_Title2.VerticalAlignment = VerticalAlignment.Center
            cs_Title2.Alignment = HorizontalAlignment.Left
            cs_Title2.SetFont(baseFont_12)
            '---標題大小---

            '---TITLE---
            Dim cs_Std_B As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
            ' Heading cells get medium top and bottom borders; data cells below only get a hair
            ' bottom border.
            cs_Std_B.BorderTop = BorderStyle.MEDIUM
            cs_Std_B.BorderBottom = BorderStyle.MEDIUM
            cs_Std_B.VerticalAlignment = VerticalAlignment.Center
            cs_Std_B.Alignment = HorizontalAlignment.Center
            cs_Std_B.SetFont(baseFont_Std_B)

            Dim cs_Std_B_A02 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
            cs_Std_B_A02.BorderBottom = BorderStyle.HAIR
            cs_Std_B_A02.VerticalAlignment = VerticalAlignment.Center
            cs_Std_B_A02.Alignment = HorizontalAlignment.Left
            cs_Std_B_A02.SetFont(baseFont_Std)
            '---TITLE---

            '---內容---
            Dim cs_Std As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
            cs_Std.VerticalAlignment = VerticalAlignment.Center
            cs_Std.Alignment = HorizontalAlignment.Left
            cs_Std.SetFont(baseFont_Std)

            ' Right-aligned so the three amount columns line up on their digits.
            Dim cs_Num01 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
            cs_Num01.BorderBottom = BorderStyle.HAIR
            cs_Num01.VerticalAlignment = VerticalAlignment.Center
            cs_Num01.Alignment = HorizontalAlignment.Right
            cs_Num01.SetFont(baseFont_Std)
            '---內容---

            '--合計--
            Dim cs_Sum As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
            cs_Sum.BorderTop = BorderStyle.THIN
            cs_Sum.VerticalAlignment = VerticalAlignment.Center
            cs_Sum.Alignment = HorizontalAlignment.Left
            cs_Sum.SetFont(baseFont_Std)


            Dim cs_Sum_1 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
            cs_Sum_1.BorderTop = BorderStyle.THIN
            cs_Sum_1.VerticalAlignment = VerticalAlignment.Center
            cs_Sum_1.Alignment = HorizontalAlignment.Right
            cs_Sum_1.SetFont(baseFont_Std)
            '--合計--
            '-----
            Dim cRow As NPOI.HSSF.UserModel.HSSFRow
            ' Row 0 is created before the loop because the heading block writes into cRow first
            ' and only then creates the next row.
            cRow = sheet.CreateRow(k)

            cnt = sdtRS.Rows.Count - 1
            For i = 0 To cnt
                '--TITLE---
                If booNewPage Then


                    ' booNewPage starts True and is set False at the end of this block, so the
                    ' five heading rows are written once, ahead of the first data row: rows 0 and
                    ' 1 hold the two titles, row 2 the print date, row 3 the filter line, row 4
                    ' the column names, and data starts at row 5.
                    Dim cell0 As HSSFCell = cRow.CreateCell(0)

                    cell0.CellStyle = cs_Title
                    cell0.SetCellValue(cTitle1)
                    '合併儲存格
                    Fun_Excel.setCellDataType(sheet, k, 0, k, MaxTotR)
                    k += 1
                    cRow = sheet.CreateRow(k)

                    Dim cell1 As HSSFCell = cRow.CreateCell(0)

                    cell1.CellStyle = cs_Title
                    cell1.SetCellValue(cTitle)
                    '合併儲存格
                    Fun_Excel.setCellDataType(sheet, k, 0, k, MaxTotR)
                    k += 1
                    cRow = sheet.CreateRow(k)


                    ' The warehouse text from ComboWarehouse is appended only when Fun_Days.PuC109
                    ' is not "B".
                    If Fun_Days.PuC109 = "B" Then
                        sql = fw("列印日期:") + Cdays()
                    Else
                        sql = fw("列印日期:") + Cdays() + fw(" 據點:") + ComboWarehouse.Text
                    End If

                    Dim cell0A3 As HSSFCell = cRow.CreateCell(0)

                    cell0A3.CellStyle = cs_Title2
                    cell0A3.SetCellValue(sql) ' 列印日期
                    '合併儲存格
                    Fun_Excel.setCellDataType(sheet, k, 0, k, MaxTotR)
                    k += 1
                    cRow = sheet.CreateRow(k)
                    '第4行
                    sql = ""
                    ' Each filled filter adds its own piece led by a full-width comma; empty
                    ' filters add nothing. All pieces are then placed after the date range, e.g.
                    ' with only a keyword the line is the date-range label, TxtDay1~TxtDay2, then
                    ' the keyword piece.
                    If txtC04.Text.Trim = "" Then
                        sql = sql & ""
                    Else
                        sql = sql & fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim & ""
                    End If

                    If txtC02.Text.Trim = "" Then
                        sql = sql & ""
                    Else
                        sql = sql & fw("，廠商: [") & txtC02.Text.Trim & "] " & LabC02.Text.Trim & ""
                    End If

                    If txtKW.Text.Trim = "" Then
                        sql = sql & ""
                    Else
                        sql = sql & fw("，關鍵字: ") & txtKW.Text.Trim & ""
                    End If

                    sql = fw("日期區間:") & TxtDay1.Text & "~" & TxtDay2.Text & sql

                    Dim cell0A4 As HSSFCell = cRow.CreateCell(0)

                    cell0A4.CellStyle = cs_Title2
                    cell0A4.SetCellValue(sql)

                    '合併儲存格
                    Fun_Excel.setCellDataType(sheet, k, 0, k, MaxTotR)
                    k += 1
                    cRow = sheet.CreateRow(k)


                    ' All eight cells are created first so the GetCell calls below never return
                    ' Nothing for columns 0 to 7.
                    For j = 0 To MaxTotR
                        Dim cell1R As HSSFCell = cRow.CreateCell(j)
                    Next j


                    ' The radio button decides whether columns 0 and 2 are headed as sales
                    ' document and customer, or as return document and supplier.
                    If rbC04.Checked = True Then


                        '第5行 標題
                        Dim cell0H As HSSFCell = cRow.GetCell(0)

                        cell0H.CellStyle = cs_Std_B
                        cell0H.SetCellValue(fw("銷售單號"))
                        '----------
                        Dim cell2 As HSSFCell = cRow.GetCell(2)

                        cell2.CellStyle = cs_Std_B
                        cell2.SetCellValue(fw("顧客名稱"))
                        '----------
                    Else
                        '第5行 標題
                        Dim cell0H As HSSFCell = cRow.GetCell(0)

                        cell0H.CellStyle = cs_Std_B
                        cell0H.SetCellValue(fw("退貨單號"))
                        '----------
                        Dim cell2 As HSSFCell = cRow.GetCell(2)

                        cell2.CellStyle = cs_Std_B
                        cell2.SetCellValue(fw("廠商名稱"))
                        '----------
                    End If

                    Dim cell1H As HSSFCell = cRow.GetCell(1)

                    cell1H.CellStyle = cs_Std_B
                    cell1H.SetCellValue("日期")
                    Dim cell3 As HSSFCell = cRow.GetCell(3)

                    cell3.CellStyle = cs_Std_B
                    cell3.SetCellValue("收款方式")

                    Dim cell4 As HSSFCell = cRow.GetCell(4)

                    cell4.CellStyle = cs_Std_B
                    cell4.SetCellValue("聯絡資料")

                    '-----
                    If ComType.SelectedValue <> "" And rbC04.Checked = True Then
                        ' Reached only when a type is selected and rbC04 is checked; "00003" keeps
                        ' the plain receivable heading, any other value puts the type's display
                        ' text into the column 5 heading.
                        If ComType.SelectedValue = "00003" Then
                            '-----
                            Dim cell5 As HSSFCell = cRow.GetCell(5)


                            cell5.CellStyle = cs_Std_B
                            cell5.SetCellValue(fw("應收帳款"))
                            '----------
                        Else
                            '-----
                            Dim cell5 As HSSFCell = cRow.GetCell(5)

                            cell5.CellStyle = cs_Std_B
                            cell5.SetCellValue(fw("應收 ") & ComType.Text.Trim)
                            '----------
                        End If
                    Else
                        '-----
                        Dim cell5 As HSSFCell = cRow.GetCell(5)

                        cell5.CellStyle = cs_Std_B
                        cell5.SetCellValue(fw("應收帳款"))
                        '----------
                    End If

                    '-----
                    Dim cell6 As HSSFCell = cRow.GetCell(6)

                    cell6.CellStyle = cs_Std_B
                    cell6.SetCellValue(fw("已收帳款"))
                    '----------
                    Dim cell7 As HSSFCell = cRow.GetCell(7)

                    cell7.CellStyle = cs_Std_B
                    cell7.SetCellValue(fw("未收帳款"))
                    '----------
                    k += 1
                    cRow = sheet.CreateRow(k)

                    numPg += 1

                    cSum = 5
                    booNewPage = False
                End If


                ' Each data row again pre-creates columns 0 to 7 so GetCell is safe; column 8 is
                ' created separately below.
                For jj = 0 To MaxTotR
                    Dim cell1R As HSSFCell = cRow.CreateCell(jj)
                Next jj
                '----------------------------------------------------------------------------------------------


                Dim cell0R As HSSFCell = cRow.GetCell(0)

                cell0R.CellStyle = cs_Std_B_A02
                cell0R.SetCellValue(sdtRS.Rows(i)("A01"))
                '-----
                Dim cell1RR As HSSFCell = cRow.GetCell(1)

                cell1RR.CellStyle = cs_Std_B_A02
                cell1RR.SetCellValue(sdtRS.Rows(i)("C01"))
                '----------
                Dim cell2R As HSSFCell = cRow.GetCell(2)

                cell2R.CellStyle = cs_Std_B_A02
                cell2R.SetCellValue(sdtRS.Rows(i)("C04N"))
                '-----
                If CInt(sdtRS.Rows(i)("C37")) = 0 Then
                    ' A row whose C37 amount is zero shows a blank payment method instead of its
                    ' ARType value.
                    Dim cell3R As HSSFCell = cRow.GetCell(3)

                    cell3R.CellStyle = cs_Std_B_A02
                    cell3R.SetCellValue("")
                Else
                    Dim cell3R As HSSFCell = cRow.GetCell(3)

                    cell3R.CellStyle = cs_Std_B_A02
                    cell3R.SetCellValue(sdtRS.Rows(i)("ARType"))
                End If

                '----------
                Dim cell4R As HSSFCell = cRow.GetCell(4)

                cell4R.CellStyle = cs_Std_B_A02
                cell4R.SetCellValue(sdtRS.Rows(i)("cellphone"))
                '-----
                Dim cell5R As HSSFCell = cRow.GetCell(5)


                cell5R.CellStyle = cs_Num01
                ' Column 5 comes from C37, column 6 from C38 and column 7 from Balance; these are
                ' the same fields summed into TotalC below.
                cell5R.SetCellValue(FormatRound(sdtRS.Rows(i)("C37")))
                '----------
                Dim cell6R As HSSFCell = cRow.GetCell(6)


                cell6R.CellStyle = cs_Num01
                cell6R.SetCellValue(FormatRound(sdtRS.Rows(i)("C38")))
                Dim cell7R As HSSFCell = cRow.GetCell(7)


                cell7R.CellStyle = cs_Num01
                cell7R.SetCellValue(FormatRound(sdtRS.Rows(i)("Balance")))
                '----------


                If ckPrnPs.Checked = True Then
                    ' Remarks go into column 8, outside the 0 to 7 range, so they have no heading,
                    ' no set width and are not covered by the full-width title rows.
                    Dim cellR As HSSFCell = cRow.CreateCell(8)


                    cellR.CellStyle = cs_Std
                    cellR.SetCellValue(Fun_App10.Trim(sdtRS.Rows(i)("Ps") & ""))
                End If


                '数值列 总计
                TotalC(6) += sdtRS.Rows(i)("C37")
                ' Totals are summed from the raw field values, while cells show FormatRound
                ' output, so the totals row is not a sum of the displayed figures.
                TotalC(7) += sdtRS.Rows(i)("C38")
                TotalC(8) += sdtRS.Rows(i)("Balance")
                '====================================================================
                '设置每页行数
                cSum = cSum + 1

                ' Advancing here leaves an empty created row after the last data row, which the
                ' totals block below fills.
                k += 1
                cRow = sheet.CreateRow(k)

                ' ProgressBar1.Value must stay within its Maximum, so the caller has to size the
                ' bar for at least sdtRS.Rows.Count steps before calling.
                ProgressBar1.Value += 1

            Next i
            '----------------------------------------------------------------------------------------------

            For jk = 0 To MaxTotR
                ' The totals row reuses the row left open by the loop; columns 0 to 4 only carry
                ' the top border, with the label in column 3.
                Dim cell1R As HSSFCell = cRow.CreateCell(jk)
            Next jk
            '-----
            Dim cell0RR As HSSFCell = cRow.GetCell(0)

            cell0RR.CellStyle = cs_Sum
            cell0RR.SetCellValue("")
            '-----
            Dim cell1RRx As HSSFCell = cRow.GetCell(1)

            cell1RRx.CellStyle = cs_Sum
            cell1RRx.SetCellValue("")
            '-----
            Dim cell2RR As HSSFCell = cRow.GetCell(2)

            cell2RR.CellStyle = cs_Sum
            cell2RR.SetCellValue("")
            '-----
            Dim cell3RR As HSSFCell = cRow.GetCell(3)

            cell3RR.CellStyle = cs_Sum
            cell3RR.SetCellValue(fw("合  計 :"))
            '-----
            Dim cell4RR As HSSFCell = cRow.GetCell(4)

            cell4RR.CellStyle = cs_Sum
            cell4RR.SetCellValue("")
            '-----
            Dim cell5RR As HSSFCell = cRow.GetCell(5)

            cell5RR.CellStyle = cs_Sum_1
            cell5RR.SetCellValue(Fun_Days.FormatRound(TotalC(6)))
            '----------
            Dim cell6RR As HSSFCell = cRow.GetCell(6)

            cell6RR.CellStyle = cs_Sum_1
            cell6RR.SetCellValue(Fun_Days.FormatRound(TotalC(7)))
            '----------
            Dim cell7RR As HSSFCell = cRow.GetCell(7)

            cell7RR.CellStyle = cs_Sum_1
            cell7RR.SetCellValue(Fun_Days.FormatRound(TotalC(8)))
            '----------
            k = k + 2
            cRow = sheet.CreateRow(k)
            '-----
            sql = ""
            ' The variable is reused here for the signature-line text, three labelled blanks
            ' separated by four spaces.
            sql &= fw("審    核 ______________") + Space(4)
            sql &= fw("製    表 ______________") + Space(4)
            sql &= fw("簽    收 ______________")

            ' Without the check box the text is built but never written, and the sheet ends at the
            ' totals row.
            If ckPrnSign.Checked Then


                Dim cellX As HSSFCell = cRow.CreateCell(0)

                cellX.CellStyle = cs_Title
                cellX.SetCellValue(sql)

                '合併儲存格
                Fun_Excel.setCellDataType(sheet, k, 0, k + 1, MaxTotR)
            End If

            ''---------------
            sheet.PrintSetup.PaperSize = 9
            ' With FitToPage False, Excel ignores the FitWidth and FitHeight settings and prints
            ' at the 100 percent scale.
            sheet.PrintSetup.Landscape = True
            sheet.VerticallyCenter = False
            sheet.HorizontallyCenter = True
            sheet.PrintSetup.FitWidth = 1
            sheet.PrintSetup.FitHeight = 1
            sheet.FitToPage = False
            sheet.PrintSetup.Scale = 100
            sheet.DisplayGridlines = True

            'GridLine，是用來代表網格線的，也就是儲存格的框線是否顯現，
            'true為顯現，false為不顯現。
            '======================================
            sheet.IsPrintGridlines = True
            ' Excel sheet margins are measured in inches, so every side gets 0.3 inch.
            sheet.SetMargin(MarginType.TopMargin, 0.3)
            sheet.SetMargin(MarginType.LeftMargin, 0.3)
            sheet.SetMargin(MarginType.RightMargin, 0.3)

            sheet.SetMargin(MarginType.BottomMargin, 0.3)

            '產出檔案
            workbook.Write(ms) '輸出至記憶體
            ' ToArray below copies the whole buffer whatever the stream position is.
            ms.Flush()
            ms.Position = 0

            Dim s_Infile As String = "" '輸出檔
            Dim buffer As Byte() = ms.ToArray ' 取得位元組值

            ' The name is the current time down to milliseconds, 17 digits; two exports within the
            ' same millisecond would get the same path, and FileMode.Create would replace the
            ' earlier file.
            s_Infile = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))

            Dim fs As New FileStream(s_Infile, FileMode.Create) ' 建立檔案串流
            fs.Write(buffer, 0, buffer.Length) ' 寫入檔案串流
            fs.Flush()
            fs.Close()

            Dim errMsg As String = ""
            ' A False result carries its reason in errMsg, which becomes the raised error's
            ' description.
            If pub_open_prnExcel(X1, s_Infile, errMsg) = False Then
                Err.Description = errMsg
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' Every failure, including the one raised when opening the file fails, leaves here as
            ' error number 1 carrying the current Err.Description.
            Err.Description = Err.Description
            Err.Raise(1)
        End Try
    End Sub
#End Region
End Class
