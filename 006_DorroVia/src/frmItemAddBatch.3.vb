' Exports the ticked rows of the form's table mydt to an .xls workbook built with NPOI, laid out
' as a template for entering items in batch. sub_prn2 first checks that mydt has rows and that at
' least one row has CK=1. It then loads three code-to-name lookup tables and builds a protected
' sheet with an instruction row, a heading row and one row per ticked item. It writes the sheet to
' a time-stamped file under the TEMP folder of Fun_Days.Apppath and passes that path to
' pub_open_prnExcel together with X1. Failures are raised as errors and reported through ShowMsg,
' and the progress bar is hidden in the outer Finally.
Imports System.IO
Imports Ionic.Zip
Imports NPOI
Imports NPOI.HSSF
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS
Imports NPOI.SS.UserModel

Partial Public Class frmItemAddBatch
    Inherits Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; results show only as message boxes, the ShowMsg
    ''' report or the written file, so a caller gets no success flag back.
    ''' </summary>
    Private Sub sub_prn2()
        Dim myS As String
        myS = ""
        Dim myShopdt, myAreaPricedt, myGroupbuydt As New DataTable
        Dim myprice(9) As Double
        Try
            ' An empty table ends the method before the progress bar is shown; the Exit Sub still
            ' runs the outer Finally.
            If mydt.Rows.Count <= 0 Then

                MsgBox_fw(fw("沒有查詢任何資料。"), MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
            ' The filter narrows the default view to ticked rows so that ToTable can count them.
            ' When nothing is ticked, the filter is cleared before returning so the view shows
            ' every row again. On the path that continues, the export loop reads mydt.Rows
            ' directly, which a view filter does not narrow, so the loop tests CK itself.
            mydt.DefaultView.RowFilter = "CK=1"
            If mydt.DefaultView.ToTable.Rows.Count = 0 Then
                mydt.DefaultView.RowFilter = ""
                MsgBox_fw(fw("請先勾選商品。"), MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            ' The three lookups share one command and adapter, so CommandText and SelectCommand
            ' are set again before each Fill. Each result maps A01 to C01 and later turns an
            ' item's C02, C07 or C08 into the text shown in columns 2, 3 and 4.
            myS = "select A01,C01 from TBA013"
            Dim dcty2 As New DataTable
            AdoConn1.objCmd.CommandText = myS
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dcty2)

            myS = "select A01,C01 from TBA105"
            Dim dcty3 As New DataTable
            AdoConn1.objCmd.CommandText = myS
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dcty3)

            myS = "select A01,C01 from TBA115"
            Dim dcty4 As New DataTable
            AdoConn1.objCmd.CommandText = myS
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dcty4)


            If mydt.Rows.Count > 0 Then
                ' The bar advances once for every row of mydt, ticked or not, so the maximum is
                ' the total row count plus one. With 50 rows the maximum is 51 and the bar stops
                ' at 50.
                ProgressBar1.Maximum = mydt.Rows.Count + 1
                ProgressBar1.Value = 0
                Try


                    ' rowIndexi is the index of the next sheet row to create. With ncoli = 16,
                    ' each row gets cells 0 through 16, which is 17 cells; column 16 is a blank
                    ' extra column.
                    Dim rowIndexi = 0
                    Dim ncoli = 16
                    Dim workbook As New HSSFWorkbook
                    Dim ms As New MemoryStream
                    Dim sheet As HSSFSheet = workbook.CreateSheet
                    Dim fontP As HSSFFont = workbook.CreateFont
                    Dim fontH As HSSFFont = workbook.CreateFont
                    Dim redfont As NPOI.SS.UserModel.IFont = workbook.CreateFont
                    ' Red is used for the instruction row through csMain and blue for the heading
                    ' row through csTitle.
                    redfont.Color = HSSFColor.RED.index
                    Dim rfont As NPOI.SS.UserModel.IFont = workbook.CreateFont
                    rfont.Color = HSSFColor.BLUE.index
                    ' Protects sheet 0, the one just created, with a fixed password. After
                    ' protection, only cells whose style sets IsLocked = False can be edited in
                    ' Excel. Styles left at the default stay locked.
                    workbook.GetSheetAt(0).ProtectSheet("123456")

                    ' All four fonts get size 12. fontH differs from fontP only in the last
                    ' argument, and rfont differs from redfont in the boolean argument.
                    Fun_Excel.fun_excel_font(redfont, 12, False, 0)
                    Fun_Excel.fun_excel_font(rfont, 12, True, 0)
                    Fun_Excel.fun_excel_font(fontP, 12, False, 0)
                    Fun_Excel.fun_excel_font(fontH, 12, False, 10)

                    Dim csP1 As HSSFCellStyle = workbook.CreateCellStyle
                    Dim csP2 As HSSFCellStyle = workbook.CreateCellStyle
                    Dim csP3 As HSSFCellStyle = workbook.CreateCellStyle
                    Dim csN1 As HSSFCellStyle = workbook.CreateCellStyle
                    Dim csN2 As HSSFCellStyle = workbook.CreateCellStyle
                    Dim csN3 As HSSFCellStyle = workbook.CreateCellStyle
                    Dim csH As HSSFCellStyle = workbook.CreateCellStyle
                    Dim csMain As HSSFCellStyle = workbook.CreateCellStyle
                    Dim csTitle As HSSFCellStyle = workbook.CreateCellStyle
                    Dim dataFormat As NPOI.SS.UserModel.IDataFormat = workbook.CreateDataFormat
                    csP1.VerticalAlignment = VerticalAlignment.Center
                    csP1.Alignment = HorizontalAlignment.Left
                    csP1.SetFont(fontP)
                    csP3.BorderBottom = BorderStyle.Thin
                    csP3.VerticalAlignment = VerticalAlignment.Center
                    csP3.Alignment = HorizontalAlignment.Left
                    csP3.SetFont(fontP)
                    csP2.BorderBottom = BorderStyle.Thin
                    csP2.VerticalAlignment = VerticalAlignment.Center
                    csP2.Alignment = HorizontalAlignment.Right
                    csP2.SetFont(fontP)

                    csN1.BorderBottom = BorderStyle.Dotted
                    csN1.VerticalAlignment = VerticalAlignment.Center
                    csN1.Alignment = HorizontalAlignment.Left
                    csN1.SetFont(fontP)
                    csN1.IsLocked = False
                    ' "@" is Excel's text format, so entries typed into these cells later stay
                    ' text; a barcode such as 00123 keeps its leading zeros.
                    csN1.DataFormat = dataFormat.GetFormat("@")

                    csN2.BorderBottom = BorderStyle.Dotted
                    csN2.VerticalAlignment = VerticalAlignment.Center
                    csN2.Alignment = HorizontalAlignment.Right
                    ' csN2 is the unlocked numeric style, using the number format string held in
                    ' Fun_Days.FormatData. It is used for the price and stock columns.
                    csN2.DataFormat = dataFormat.GetFormat(Fun_Days.FormatData)
                    csN2.SetFont(fontP)
                    csN2.IsLocked = False

                    csN3.BorderBottom = BorderStyle.Dotted
                    csN3.VerticalAlignment = VerticalAlignment.Center
                    csN3.Alignment = HorizontalAlignment.Right
                    csN3.DataFormat = dataFormat.GetFormat(Fun_Days.FormatData)
                    csN3.SetFont(fontH)

                    csH.VerticalAlignment = VerticalAlignment.Center
                    csH.Alignment = HorizontalAlignment.Left
                    csH.DataFormat = dataFormat.GetFormat("@")
                    csH.SetFont(fontP)
                    ' csH is the one style explicitly set locked and shaded. It holds column 0,
                    ' the item code, whose instruction above says it cannot be added or changed.
                    csH.IsLocked = True
                    csH.FillForegroundColor = HSSFColor.LightTurquoise.index
                    csH.FillPattern = FillPattern.SolidForeground


                    csMain.BorderTop = BorderStyle.Thin
                    csMain.BorderBottom = BorderStyle.Thin
                    csMain.BorderLeft = BorderStyle.Thin
                    csMain.BorderRight = BorderStyle.Thin
                    csMain.VerticalAlignment = VerticalAlignment.Center
                    csMain.Alignment = HorizontalAlignment.Left
                    csMain.DataFormat = dataFormat.GetFormat("@")
                    csMain.SetFont(redfont)
                    csMain.IsLocked = False
                    csMain.WrapText = True

                    csTitle.BorderTop = BorderStyle.Thin
                    csTitle.BorderBottom = BorderStyle.Thin
                    csTitle.BorderLeft = BorderStyle.Thin
                    csTitle.BorderRight = BorderStyle.Thin
                    csTitle.VerticalAlignment = VerticalAlignment.Center
                    csTitle.Alignment = HorizontalAlignment.Left
                    csTitle.DataFormat = dataFormat.GetFormat("@")
                    csTitle.SetFont(rfont)
                    csTitle.IsLocked = False
                    csTitle.WrapText = True


                    ' Row 0 is the instruction row. Every cell 0 through 16 is created first so
                    ' that each GetCell below returns an existing cell.
                    Dim dr1 As HSSFRow = sheet.CreateRow(rowIndexi)
                    dr1 = sheet.CreateRow(rowIndexi)
                    Dim cell As HSSFCell

                    For i As Integer = 0 To ncoli
                        cell = dr1.CreateCell(i)
                    Next

                    cell = dr1.GetCell(0)
                    cell.CellStyle = csMain
                    ' Setting WrapText through cell.CellStyle changes the shared csMain object and
                    ' therefore every cell using it; the style is already set to wrap.
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("不可新增修改"))
                    cell = dr1.GetCell(1)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("輸入商品名稱"))
                    cell = dr1.GetCell(2)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("輸入分類代碼或分類名稱"))
                    cell = dr1.GetCell(3)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    ' Columns 3 and 4 are marked as optional. The vbCrLf breaks plus wrapping give
                    ' multi-line instructions in one cell.
                    cell.SetCellValue(fw("【輸入分類代碼或分類名稱】" & vbCrLf & "[選擇性輸入]"))
                    cell = dr1.GetCell(4)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("【輸入分類代碼或分類名稱】" & vbCrLf & "[選擇性輸入]"))
                    cell = dr1.GetCell(5)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("[請輸入數值]"))
                    cell = dr1.GetCell(6)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("[請輸入數值]"))
                    cell = dr1.GetCell(7)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("[請輸入數值]"))
                    cell = dr1.GetCell(8)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("[請輸入數值]"))
                    cell = dr1.GetCell(9)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    ' Column 9 accepts one of four codes, Y, N, E or D. The exported value below
                    ' is copied unchanged from C48.
                    cell.SetCellValue(fw("【請輸入代碼Y/N/E/D】" & vbCrLf &
                                         "Y -採購建議、提醒缺貨" & vbCrLf &
                                         "N -不建議、不提醒" & vbCrLf &
                                         "E -不建議、提醒缺貨" & vbCrLf &
                                         "D -售完失效停售"
                                         ))
                    cell = dr1.GetCell(10)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    ' Columns 10, 11 and 12 each accept only Y or N. Each line of the instruction
                    ' gives one code's meaning.
                    cell.SetCellValue(fw("【請輸入代碼Y/N】" & vbCrLf &
                                         "Y -是" & vbCrLf &
                                         "N -否"
                                         ))
                    cell = dr1.GetCell(11)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("【請輸入代碼Y/N】" & vbCrLf &
                                         "Y -失效商品" & vbCrLf &
                                         "N -有效商品"
                                         ))
                    cell = dr1.GetCell(12)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("【請輸入代碼Y/N】" & vbCrLf &
                                         "Y -手動輸入" & vbCrLf &
                                         "N -自動計算"
                                         ))
                    cell = dr1.GetCell(13)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("[請輸入數值]"))
                    cell = dr1.GetCell(14)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("[請輸入數值]"))
                    cell = dr1.GetCell(15)
                    cell.CellStyle = csMain
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("【請輸入內容】" & vbCrLf &
                                         "[選擇性輸入]"))

                    ' Row 1 is the heading row in csTitle. Its column order must match the order
                    ' in which each item row is filled below.
                    rowIndexi += 1
                    dr1 = sheet.CreateRow(rowIndexi)
                    For i1 As Integer = 0 To ncoli
                        cell = dr1.CreateCell(i1)
                    Next
                    cell = dr1.GetCell(0)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("商品代碼"))
                    cell = dr1.GetCell(1)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("商品名稱"))
                    cell = dr1.GetCell(2)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("商品分類"))
                    cell = dr1.GetCell(3)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("商品單位"))
                    cell = dr1.GetCell(4)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("採購單位"))
                    cell = dr1.GetCell(5)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("條碼"))
                    cell = dr1.GetCell(6)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("售價"))
                    cell = dr1.GetCell(7)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("進貨價"))
                    cell = dr1.GetCell(8)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("員工價"))
                    cell = dr1.GetCell(9)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("採購建議"))
                    cell = dr1.GetCell(10)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("免稅商品"))
                    cell = dr1.GetCell(11)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("失效"))
                    cell = dr1.GetCell(12)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("補貨/安全存量計算"))
                    cell = dr1.GetCell(13)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("補貨點"))
                    cell = dr1.GetCell(14)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("安全存量"))
                    cell = dr1.GetCell(15)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    cell.SetCellValue(fw("備註"))
                    cell = dr1.GetCell(16)
                    cell.CellStyle = csTitle
                    cell.CellStyle.WrapText = True
                    ' Column 16 has an empty heading, and each item row also writes an empty
                    ' string there.
                    cell.SetCellValue("")

                    ' Item rows start at sheet row 2, just under the two header rows.
                    rowIndexi += 1


                    myS = ""
                    ' Walks every row of mydt, not the filtered view, and tests CK after trimming.
                    ' rowIndexi advances only for ticked rows, so rows with CK values 1, 0 and 1
                    ' become sheet rows 2 and 3 with no gap between them.
                    For Each dr As DataRow In mydt.Rows
                        If Fun_App10.Trim(dr("CK") & "") = "1" Then

                            dr1 = sheet.CreateRow(rowIndexi)
                            For iX As Integer = 0 To ncoli
                                cell = dr1.CreateCell(iX)
                            Next
                            cell = dr1.GetCell(0)
                            cell.CellStyle = csH
                            ' The item code is trimmed before writing, while the name in column 1
                            ' is written as stored.
                            cell.SetCellValue(Fun_App10.Trim(dr("A01") & ""))
                            cell = dr1.GetCell(1)
                            cell.CellStyle = csN1
                            cell.SetCellValue(dr("C01") & "")
                            cell = dr1.GetCell(2)
                            cell.CellStyle = csN1
                            ' Finds the first lookup row whose A01 equals the item's C02 and
                            ' writes its C01 name rather than the code. When nothing matches,
                            ' FirstOrDefault gives Nothing, and that is what is passed to
                            ' SetCellValue.
                            myS = (From x In dcty2 Where x("A01") = dr("C02")).Select(Function(x) x("C01")).FirstOrDefault
                            cell.SetCellValue(myS)

                            cell = dr1.GetCell(3)
                            cell.CellStyle = csN1
                            ' Same lookup pattern as column 2, using C07 against the second table.
                            myS = (From x In dcty3 Where x("A01") = dr("C07")).Select(Function(x) x("C01")).FirstOrDefault
                            cell.SetCellValue(myS)

                            cell = dr1.GetCell(4)
                            cell.CellStyle = csN1
                            ' Same lookup pattern again, using C08 against the third table.
                            myS = (From x In dcty4 Where x("A01") = dr("C08")).Select(Function(x) x("C01")).FirstOrDefault
                            cell.SetCellValue(myS)

                            cell = dr1.GetCell(5)
                            cell.CellStyle = csN1
                            cell.SetCellValue(dr("C30") & "")

                            cell = dr1.GetCell(6)
                            cell.CellStyle = csN2
                            cell.SetCellValue(Convert.ToDouble(dr("C09") & ""))

                            cell = dr1.GetCell(7)
                            cell.CellStyle = csN2
                            cell.SetCellValue(Convert.ToDouble(dr("C05") & ""))

                            cell = dr1.GetCell(8)
                            cell.CellStyle = csN2
                            cell.SetCellValue(Convert.ToDouble(dr("C06") & ""))
                            cell = dr1.GetCell(9)
                            cell.CellStyle = csN1
                            cell.SetCellValue(dr("C48") & "")

                            cell = dr1.GetCell(10)
                            cell.CellStyle = csN1
                            cell.SetCellValue(dr("C59") & "")

                            cell = dr1.GetCell(11)
                            cell.CellStyle = csN1
                            ' Column 11 is derived: a C27 of "1" after trimming becomes Y, and any
                            ' other value, including an empty one, becomes N.
                            If Fun_App10.Trim(dr("C27") & "") = "1" Then
                                cell.SetCellValue("Y")
                            Else
                                cell.SetCellValue("N")
                            End If

                            cell = dr1.GetCell(12)
                            cell.CellStyle = csN1
                            cell.SetCellValue(dr("C56") & "")

                            cell = dr1.GetCell(13)
                            cell.CellStyle = csN2
                            ' Column 13 takes C37 and column 14 takes C36. This matches the
                            ' heading order, which puts the reorder point before the safety stock.
                            cell.SetCellValue(Convert.ToDouble(dr("C37") & ""))

                            cell = dr1.GetCell(14)
                            cell.CellStyle = csN2
                            cell.SetCellValue(Convert.ToDouble(dr("C36") & ""))

                            cell = dr1.GetCell(15)
                            cell.CellStyle = csN1
                            cell.SetCellValue(dr("C38") & "")

                            cell = dr1.GetCell(16)
                            cell.CellStyle = csN1
                            cell.SetCellValue("")
                            rowIndexi += 1
                        End If

                        ' Advances for every row, ticked or not. DoEvents runs every tenth step so
                        ' that window messages, including the bar's repaint, are handled during a
                        ' long export.
                        ProgressBar1.Value += 1
                        If ProgressBar1.Value Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next

                    ' Widths are in 1/256 of a character. 4096 is 16 characters and 8448 is 33;
                    ' 1920*4 = 7680 is 30, and 1600*4 = 6400 is 25.
                    sheet.SetColumnWidth(0, 4096)
                    sheet.SetColumnWidth(1, 8448)
                    sheet.SetColumnWidth(2, 8448)
                    sheet.SetColumnWidth(3, 8448)
                    sheet.SetColumnWidth(4, 8448)
                    sheet.SetColumnWidth(5, 4096)
                    sheet.SetColumnWidth(6, 4096)
                    sheet.SetColumnWidth(7, 4096)
                    sheet.SetColumnWidth(8, 4096)
                    sheet.SetColumnWidth(9, 1920 * 4)
                    sheet.SetColumnWidth(10, 1600 * 4)
                    sheet.SetColumnWidth(11, 1600 * 4)
                    sheet.SetColumnWidth(12, 1600 * 4)
                    sheet.SetColumnWidth(13, 4096)
                    sheet.SetColumnWidth(14, 4096)
                    sheet.SetColumnWidth(15, 8448)
                    sheet.SetColumnWidth(16, 3840)

                    ' The sheet prints in portrait, centred horizontally, at 100% scale. Because
                    ' FitToPage is False, the FitWidth and FitHeight values of 1 do not shrink the
                    ' printout.
                    sheet.PrintSetup.PaperSize = 9
                    sheet.PrintSetup.Landscape = False
                    sheet.VerticallyCenter = False
                    sheet.HorizontallyCenter = True
                    sheet.PrintSetup.FitWidth = 1
                    sheet.PrintSetup.FitHeight = 1
                    sheet.FitToPage = False
                    sheet.PrintSetup.Scale = 100
                    sheet.DisplayGridlines = True
                    sheet.IsPrintGridlines = True

                    ' The workbook is serialized to memory first. ToArray copies the whole buffer
                    ' whatever Position is set to.
                    workbook.Write(ms)
                    ms.Flush()
                    ms.Position = 0
                    Dim bytes() As Byte = ms.ToArray()

                    ' The file name is the current time to the millisecond, a 17-digit name such
                    ' as yyyyMMddHHmmssfff yields. The TEMP folder must already exist, and
                    ' FileMode.Create replaces any file with the same name.
                    Dim xlsPath = Fun_Days.Apppath + String.Format("\TEMP\{0}.xls", Strings.Format(Now, "yyyyMMddHHmmssfff"))
                    Dim fs As New FileStream(xlsPath, FileMode.Create)
                    fs.Write(bytes, 0, bytes.Length)

                    fs.Flush()
                    fs.Close()

                    myS = ""
                    ' pub_open_prnExcel receives X1 and the new path. If it returns False, the
                    ' text it leaves in myS becomes the error description and is raised for the
                    ' outer handler.
                    If pub_open_prnExcel(X1, xlsPath, myS) = False Then
                        Err.Description = myS
                        Err.Raise(1)
                    End If


                Catch ex As Exception
                    ' Any failure while building, saving or opening the file is raised again as
                    ' error number 1, keeping the current Err description. The outer Catch then
                    ' reports it through ShowMsg.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' X1 is released after every attempt in this block, whether or not the file
                    ' was built and opened.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1) '釋放
                End Try

            Else
                ' Raised when mydt has no rows at this point, so the message reaches the user
                ' through the same ShowMsg path as other errors.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' The final True argument is passed on to ShowMsg together with the form, the
            ' exception and Err.
            ShowMsg(Me, ex, Err, "", True)

        Finally
            ' Runs on every exit, including the early Exit Sub returns, so the bar never stays
            ' visible after the method ends.
            ProgressBar1.Visible = False
            myShopdt.Dispose()
        End Try
    End Sub

End Class
