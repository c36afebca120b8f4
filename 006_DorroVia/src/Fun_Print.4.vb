' Builds a paginated A4 sales printout as an .xls workbook with NPOI, saves it under the
' application's TEMP folder, then opens and prints it through the Excel instance X1.
' PrnExcelA4NPOI writes rows from tby (main items) and then tbz (sub items) into one sheet. It
' tracks the absolute row in ExcelPageSum and the line on the current page in intP.
' subExcelTitPrnNPOI writes each page header, subExcelSPTitNPOI the section title and
' subExcelEndNPOI the page footer, followed by a row break before the next page. Running totals
' pagesum, pagesum2, pagesum3 and XnPj are handed to every footer, and the three input tables are
' disposed when the routine ends.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Web
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports JalroTor
Imports SYRALIA.KTJ
Imports System.Deployment.Application
Imports System.Net.Security
Imports NPOI
Imports NPOI.HPSF
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.POIFS.FileSystem
Imports NPOI.SS.UserModel
Imports System.Text.RegularExpressions.Regex
Imports System.Security.Cryptography.X509Certificates
Imports ThoughtWorks.QRCode.Codec

Partial Module Fun_Print
    '使用NPOI

    Public Sub PrnExcelA4NPOI(ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable, ByRef formx As Form)
        Dim strTemp As String = ""
        Dim btstr As String = ""
        Dim gbstr As String = ""
        Dim tkey As String = ""

        ' Text printed in column A for the current row: either the discount remark or the item
        ' name, chosen by PuC25.
        Dim strCodeName As String '品名單位

        ' pagesum collects CodeM of priced main rows, pagesum2 collects ItemM of priced sub rows,
        ' and pagesum3 collects both; only the first two are cleared at each page break, so
        ' pagesum3 runs across the whole document.
        Dim pagesum As Double
        Dim pagesum2 As Double
        Dim pagesum3 As Double

        '*****************************************************
        Dim intP As Int32 = 1 '計算明細的行數

        ' Only priced sub rows add their 數量 here, and it is never reset, so every footer receives
        ' the quantity total so far.
        Dim XnPj As Double = 0  '合計總數量

        Dim intC24 As Integer = 0 '客制化列印用
        ' Lines per printed page, counting the header block; intP runs from 1 up to this value
        ' before a page is closed.
        Dim ExcelPcAll As Integer
        ' Page number handed to subExcelEndNPOI; it starts at 1 and goes up by one at each page
        ' break.
        Dim intDGT As Integer
        ' A detail line is only written while intP + ExcelTitCount <= ExcelPcAll, which keeps
        ' these five lines free at the page end for the footer.
        Dim ExcelTitCount As Integer = 5 '每頁表頭共佔用幾行excel
        Dim ItemUnit As New DataTable
        Dim bo As Boolean = True
        Dim ttf As String = ""


        ' getUnit fills ItemUnit from tbz; it is filtered later to append a unit to each sub
        ' item's quantity when PuC102 is "A".
        getUnit(tbz, ItemUnit)
        ' A numeric per-page setting below 19 stops the routine before any workbook is built, so
        ' the page arithmetic below can assume at least 22 lines per page.
        If IsNumeric(PuC44) = True Then '不可等於0
            If Convert.ToDouble(PuC44) < 19 Then
                MsgBox_fw(fw("請至【設定】【銷售單列印】【每頁商品列印數】設定大於19"))
                Exit Sub
            End If
        End If


        '目前規則  寫入excel 
        '明細按每頁列印數逐冊(從第1行開始插入表頭)  h=19   
        '1-5行 為第一冊    '19+1(空行)    第二冊   (每冊固定要再多空一行)
        print0(tby, tbz, True)
        intDGT = 1

        If PuC44 = 0 Then
            ExcelPcAll = 57 '設定打印總行數  +整0
        Else
            ' Example: PuC44 = 20 gives ExcelPcAll = 23, so detail lines can be written while intP
            ' <= 18 and the page closes once intP reaches 19.
            ExcelPcAll = PuC44 + 3  '每頁總行數 
        End If
        Try
            ' Excel_FlagList and subExcelTit run before the workbook exists; the strings strTemp,
            ' btstr, gbstr and tkey they receive are later handed to subExcelTitPrnNPOI for every
            ' page header.
            Excel_FlagList(tbx, tby, tbz)

            subExcelTit(strTemp, btstr, gbstr, tkey, tbx, formx)

            Try
                '開始帶入明細                
                Dim ExcelPageSum As Integer 'excel計算第一行往下行數，並記錄第5行~最後一行筆數                

                'excel記錄標題5行中的最後一空行
                Dim intSave5 As Integer
                Dim fg As String

                ' Both counters are reset together: ExcelPageSum is the 0-based NPOI row index,
                ' and intP is the 1-based line number within the current page.
                ExcelPageSum = 0
                intP = 1
                intC24 = 0

                intSave5 = 5
                ' Chr(64 + 5) is "E", a column letter that is passed on to subExcelSPTitNPOI.
                fg = Chr(64 + intSave5)    '第幾行

                '==============================以下開始新的寫入Excel程式==============================
                '取得明細的activesheet
                Dim workBook As HSSFWorkbook = New HSSFWorkbook
                ' The workbook is first serialised into this memory buffer, then copied to a file
                ' on disk.
                Dim stream As MemoryStream = New MemoryStream()

                Dim sheet As HSSFSheet = workBook.CreateSheet()

                '共用格式化檔  START
                Dim dataformat As IDataFormat = workBook.CreateDataFormat()

                '字型大小    
                Dim xobj_font_Tit As IFont = workBook.CreateFont()
                Dim xobj_font_Tit2 As IFont
                Dim xobj_font_Item As IFont
                Dim xobj_font_Item2 As IFont
                Dim xobj_font_Item3 As IFont '條碼用

                '標題格式        
                Dim cellStyle_Tit As HSSFCellStyle

                '表頭商品明細1開始(與單品不同處-是投行動條碼備註)
                Dim cellStyle_TitL2_Item As HSSFCellStyle
                Dim cellStyle_TitR2_Item As HSSFCellStyle
                Dim cellStyle_Itembf As HSSFCellStyle
                Dim cellStyle_ItemR2 As HSSFCellStyle


                Dim cellStyle_TitL_ItemTT As HSSFCellStyle
                Dim cellStyle_TitR_ItemTT As HSSFCellStyle
                Dim cellStyle_End As HSSFCellStyle

                Dim cellStyle_ToTalB As HSSFCellStyle

                '表頭商品明細1結束

                '表頭商品2開始(子項目)
                Dim cellStyle_TitL2_ItemsSub As HSSFCellStyle
                Dim cellStyle_TitL2_SPTIT As HSSFCellStyle '區間標題
                '表頭商品2結束

                Dim cellStyle_Item4 As HSSFCellStyle

                '項目寬度        
                fun_excel_font(xobj_font_Tit, 14, True, 0) '14 粗體
                xobj_font_Tit2 = workBook.CreateFont()
                fun_excel_font(xobj_font_Tit2, 12, True, 0) '12 粗體
                '公司客戶基本資料
                xobj_font_Item = workBook.CreateFont()
                fun_excel_font(xobj_font_Item, 10, True, 0) '10 粗體
                xobj_font_Item2 = workBook.CreateFont()
                fun_excel_font(xobj_font_Item2, 10, False, 0) '10 一般體
                xobj_font_Item3 = workBook.CreateFont()
                fun_excel_fontBarcod(xobj_font_Item3, 10, False, 0) '條碼字型


                '**************************************************************
                '要印記錄必須先設定好格式與要列印的頁數-->比較沒彈性(每張表頭表尾都要印)
                '差別用判斷行數
                cellStyle_Tit = workBook.CreateCellStyle()
                cellStyle_Tit.VerticalAlignment = VerticalAlignment.CENTER
                cellStyle_Tit.Alignment = HorizontalAlignment.CENTER
                cellStyle_Tit.SetFont(xobj_font_Tit)

                ' Bordered, centred title style; cellStyle_TitR2_Item below is the same except
                ' that it is right-aligned.
                cellStyle_TitL2_Item = workBook.CreateCellStyle
                cellStyle_TitL2_Item.BorderTop = BorderStyle.THIN
                cellStyle_TitL2_Item.BorderBottom = BorderStyle.THIN
                cellStyle_TitL2_Item.BorderLeft = BorderStyle.THIN
                cellStyle_TitL2_Item.BorderRight = BorderStyle.THIN

                cellStyle_TitL2_Item.VerticalAlignment = VerticalAlignment.CENTER
                cellStyle_TitL2_Item.Alignment = HorizontalAlignment.CENTER
                cellStyle_TitL2_Item.SetFont(xobj_font_Tit)


                cellStyle_TitR2_Item = workBook.CreateCellStyle
                cellStyle_TitR2_Item.BorderTop = BorderStyle.THIN
                cellStyle_TitR2_Item.BorderBottom = BorderStyle.THIN
                cellStyle_TitR2_Item.BorderLeft = BorderStyle.THIN
                cellStyle_TitR2_Item.BorderRight = BorderStyle.THIN

                cellStyle_TitR2_Item.VerticalAlignment = VerticalAlignment.CENTER
                cellStyle_TitR2_Item.Alignment = HorizontalAlignment.RIGHT
                cellStyle_TitR2_Item.SetFont(xobj_font_Tit)

                cellStyle_TitL_ItemTT = workBook.CreateCellStyle()
                cellStyle_TitL_ItemTT.VerticalAlignment = VerticalAlignment.CENTER
                cellStyle_TitL_ItemTT.Alignment = HorizontalAlignment.LEFT
                cellStyle_TitL_ItemTT.SetFont(xobj_font_Item)

                cellStyle_TitR_ItemTT = workBook.CreateCellStyle()
                cellStyle_TitR_ItemTT.VerticalAlignment = VerticalAlignment.CENTER
                cellStyle_TitR_ItemTT.Alignment = HorizontalAlignment.RIGHT
                cellStyle_TitR_ItemTT.SetFont(xobj_font_Item)
                cellStyle_TitR_ItemTT.WrapText = True


                ' The double top border marks where the footer block starts on each page.
                cellStyle_End = workBook.CreateCellStyle()
                cellStyle_End.BorderTop = BorderStyle.DOUBLE
                cellStyle_End.VerticalAlignment = VerticalAlignment.CENTER
                cellStyle_End.Alignment = HorizontalAlignment.LEFT
                cellStyle_End.SetFont(xobj_font_Item)

                cellStyle_ToTalB = workBook.CreateCellStyle()
                cellStyle_ToTalB.BorderTop = BorderStyle.THIN
                cellStyle_ToTalB.BorderBottom = BorderStyle.THIN
                cellStyle_ToTalB.VerticalAlignment = VerticalAlignment.CENTER
                cellStyle_ToTalB.Alignment = HorizontalAlignment.LEFT
                cellStyle_ToTalB.SetFont(xobj_font_Tit2)


                cellStyle_TitL2_ItemsSub = workBook.CreateCellStyle
                cellStyle_TitL2_ItemsSub.BorderTop = BorderStyle.THIN
                cellStyle_TitL2_ItemsSub.BorderBottom = BorderStyle.THIN

                cellStyle_TitL2_ItemsSub.VerticalAlignment = VerticalAlignment.CENTER
                cellStyle_TitL2_ItemsSub.Alignment = HorizontalAlignment.LEFT
                cellStyle_TitL2_ItemsSub.SetFont(xobj_font_Tit2)


                ' Boxed and centred in the 12-point bold font, for section headings.
                cellStyle_TitL2_SPTIT = workBook.CreateCellStyle
                cellStyle_TitL2_SPTIT.BorderTop = BorderStyle.THIN
                cellStyle_TitL2_SPTIT.BorderBottom = BorderStyle.THIN
                cellStyle_TitL2_SPTIT.BorderLeft = BorderStyle.THIN
                cellStyle_TitL2_SPTIT.BorderRight = BorderStyle.THIN

                cellStyle_TitL2_SPTIT.VerticalAlignment = VerticalAlignment.CENTER
                cellStyle_TitL2_SPTIT.Alignment = HorizontalAlignment.CENTER
                cellStyle_TitL2_SPTIT.SetFont(xobj_font_Tit2)

                ' cellStyle_Itembf holds left-aligned text (names and column F), cellStyle_ItemR2
                ' holds right-aligned numbers, and cellStyle_Item4 uses the barcode font.
                cellStyle_Itembf = workBook.CreateCellStyle
                cellStyle_Itembf.VerticalAlignment = VerticalAlignment.CENTER
                cellStyle_Itembf.Alignment = HorizontalAlignment.LEFT
                cellStyle_Itembf.SetFont(xobj_font_Item2)

                cellStyle_ItemR2 = workBook.CreateCellStyle
                cellStyle_ItemR2.VerticalAlignment = VerticalAlignment.CENTER
                cellStyle_ItemR2.Alignment = HorizontalAlignment.RIGHT
                cellStyle_ItemR2.SetFont(xobj_font_Item2)

                cellStyle_Item4 = workBook.CreateCellStyle
                cellStyle_Item4.VerticalAlignment = VerticalAlignment.CENTER
                cellStyle_Item4.Alignment = HorizontalAlignment.RIGHT
                cellStyle_Item4.SetFont(xobj_font_Item3)

                'excel列數及表頭行數及第一行、最後一行
                Dim row As HSSFRow = sheet.CreateRow(ExcelPageSum)
                Dim cell0 As HSSFCell = row.CreateCell(0)

                '先找出有沒有大標(印出表頭時,並增加一行)
                '寫入明細 ****************************************
                If tbz.Rows.Count = 0 And tby.Rows.Count = 0 Then
                    subExcelTitPrnNPOI(ExcelPageSum, intP, intSave5, strTemp, btstr, gbstr, tkey, formx, intC24, ExcelPcAll, workBook, sheet, row, cell0, cellStyle_Tit, cellStyle_Item4, cellStyle_TitL_ItemTT, cellStyle_ToTalB)
                    ' This is an assignment, not an increment, which is valid because this is the
                    ' first page; for example, ExcelPcAll = 23 with intP = 1 puts the footer at
                    ' row index 23.
                    ExcelPageSum = ExcelPcAll - intP + 1
                    row = sheet.CreateRow(ExcelPageSum)
                    subExcelEndNPOI(ExcelPageSum, intP, intSave5, pagesum, pagesum2, pagesum3, XnPj, intDGT, tbx, formx, workBook, sheet, row, cell0, cellStyle_End, cellStyle_TitL_ItemTT, cellStyle_TitR_ItemTT, True)
                End If

                ' The main-item pass; intP, ExcelPageSum, the totals and intDGT carry straight
                ' into the sub-item pass below, so sub items continue on the same page.
                For i = 0 To (tby.Rows.Count - 1)   '主項目
                    '-----------------------------------------------
                    '每頁列印總行數

                    If intP = 1 Then
                        subExcelTitPrnNPOI(ExcelPageSum, intP, intSave5, strTemp, btstr, gbstr, tkey, formx, intC24, ExcelPcAll, workBook, sheet, row, cell0, cellStyle_Tit, cellStyle_Item4, cellStyle_TitL_ItemTT, cellStyle_ToTalB)
                    End If
                    '子項目計算
                    'SP ************************************
                    If intP = intC24 + 1 Or i = 0 Then
                        ' No room left for a title plus detail, so the row index jumps to the page
                        ' end and the title is skipped; for example, ExcelPcAll 23 and intP 19
                        ' move the row index on by 4.
                        If (intP + ExcelTitCount) > ExcelPcAll Then
                            ExcelPageSum = ExcelPageSum + (ExcelPcAll - intP)
                            row = sheet.CreateRow(ExcelPageSum)
                        ElseIf intP + ExcelTitCount = ExcelPcAll Then
                            ExcelPageSum = ExcelPageSum + 1
                            intP = intP + 1
                            row = sheet.CreateRow(ExcelPageSum)
                        Else
                            ' "S" selects the main-item section title; the sub-item pass passes
                            ' "P".
                            subExcelSPTitNPOI(ExcelPageSum, intP, fg, "S", formx, sheet, row, cell0, cellStyle_ToTalB, cellStyle_TitL2_ItemsSub)
                        End If

                    End If
                    'SP 結束  *****************************

                    '主項目
                    If Trim(tby.Rows(i).Item("CodeName")) <> "" And (intP + ExcelTitCount) <= ExcelPcAll Then

                        strCodeName = ""
                        ' With PuC25 = "A", a non-empty 折扣備註 replaces the item name; otherwise the
                        ' trimmed CodeName is used.
                        If PuC25 = "A" Then
                            If Trim(tby.Rows(i).Item("折扣備註") & "") <> "" Then
                                strCodeName = Trim(tby.Rows(i).Item("折扣備註") & "")
                            Else
                                strCodeName = Trim(tby.Rows(i).Item("CodeName") & "")
                            End If
                        Else
                            strCodeName = Trim(tby.Rows(i).Item("CodeName") & "")
                        End If

                        '---------------------------------------------
                        If tby.Rows(i).Item("排序") = "1" Then
                            cell0 = row.CreateCell(0)
                            cell0.CellStyle = cellStyle_Itembf
                            cell0.SetCellValue(strCodeName)
                            cell0 = row.CreateCell(1)
                            cell0.CellStyle = cellStyle_ItemR2
                            cell0.SetCellValue(FormatRound(tby.Rows(i).Item("數量"), prn_hdot))
                            cell0 = row.CreateCell(2)
                            cell0.CellStyle = cellStyle_ItemR2
                            cell0.SetCellValue(FormatRound(tby.Rows(i).Item("定價"), prn_hdot))
                            cell0 = row.CreateCell(3)
                            cell0.CellStyle = cellStyle_ItemR2
                            cell0.SetCellValue(FormatRound(tby.Rows(i).Item("CodeM"), prn_hdot))
                            ' The discount column stays blank when PuC171 is "A", or when 折扣 is
                            ' 100 or 0, which means no discount; any other value is printed
                            ' through FormatRound.
                            If PuC171 = "A" Then
                                cell0 = row.CreateCell(4)
                                cell0.CellStyle = cellStyle_ItemR2
                                cell0.SetCellValue("")
                            Else
                                If Convert.ToInt32(tby.Rows(i).Item("折扣")) = 100 Or Convert.ToInt32(tby.Rows(i).Item("折扣")) = 0 Then
                                    cell0 = row.CreateCell(4)
                                    cell0.CellStyle = cellStyle_ItemR2
                                    cell0.SetCellValue("")
                                Else
                                    cell0 = row.CreateCell(4)
                                    cell0.CellStyle = cellStyle_ItemR2
                                    cell0.SetCellValue(FormatRound(tby.Rows(i).Item("折扣"), prn_hdot))
                                End If
                            End If
                            ' A row whose Code matches the POS service-charge item never shows
                            ' CodeV in column F.
                            If tby.Rows(i).Item("Code").ToString.Trim() = PuPOS服務費項目 Then
                                cell0 = row.CreateCell(5)
                                cell0.CellStyle = cellStyle_Itembf
                                cell0.SetCellValue("")
                            Else
                                cell0 = row.CreateCell(5)
                                cell0.CellStyle = cellStyle_Itembf
                                cell0.SetCellValue(IIf(PuC172 = "A", tby.Rows(i).Item("CodeV"), ""))
                            End If

                            '新增小計(一筆合計)
                            pagesum = pagesum + tby.Rows(i).Item("CodeM")
                            pagesum3 = pagesum3 + tby.Rows(i).Item("CodeM")
                        Else
                            cell0 = row.CreateCell(0)
                            cell0.CellStyle = cellStyle_Itembf
                            ' ChrW(12288) is the full-width ideographic space, which indents these
                            ' rows under the priced line above.
                            cell0.SetCellValue(ChrW(12288) + Trim(tby.Rows(i).Item("CodeName")))
                        End If
                        '----------------------------------------------輸入品項結束

                        If i <> tby.Rows.Count - 1 Then '不是最後一筆
                            If tby.Rows(i + 1).Item("排序") = "1" Then '如果下一筆是金額
                            End If
                        End If

                        ' Each handled row moves to a new sheet row, whether or not anything was
                        ' written to it.
                        ExcelPageSum = ExcelPageSum + 1
                        row = sheet.CreateRow(ExcelPageSum)
                    Else    '品號為空白處理
                        ExcelPageSum = ExcelPageSum + 1
                        row = sheet.CreateRow(ExcelPageSum)
                    End If
                    '-----------------------indexY Sub表頭結束---------------------------------------

                    If intP < ExcelPcAll Then '如果本頁行數小於該換頁行數則intP加1
                        intP = intP + 1
                    End If

                    ' If the last main row is reached and there are no sub items, the rest of the
                    ' page is padded and the closing footer is written with True; for example,
                    ' ExcelPcAll 23, intP 10 and intC24 0 move the row index on by 13.
                    If i = tby.Rows.Count - 1 And tbz.Rows.Count = 0 Then   '如果不是子項目,只能執行一次
                        ExcelPageSum = ExcelPageSum + (ExcelPcAll - intP - intC24)
                        row = sheet.CreateRow(ExcelPageSum)
                        subExcelEndNPOI(ExcelPageSum, intP, intSave5, pagesum, pagesum2, pagesum3, XnPj, intDGT, tbx, formx, workBook, sheet, row, cell0, cellStyle_End, cellStyle_TitL_ItemTT, cellStyle_TitR_ItemTT, True)
                    Else
                        ' The page is full when the next line would eat into the footer lines: the
                        ' rest of the page is padded, the footer is written with False, and the
                        ' page and its per-page totals are reset.
                        If intP + ExcelTitCount > ExcelPcAll Then '每頁輸入完成
                            ExcelPageSum = ExcelPageSum + (ExcelPcAll - intP - intC24)

                            row = sheet.CreateRow(ExcelPageSum)
                            subExcelEndNPOI(ExcelPageSum, intP, intSave5, pagesum, pagesum2, pagesum3, XnPj, intDGT, tbx, formx, workBook, sheet, row, cell0, cellStyle_End, cellStyle_TitL_ItemTT, cellStyle_TitR_ItemTT, False)
                            Try
                                ' The page break goes after the row of the last cell used; any
                                ' failure is ignored so that the workbook can still be saved.
                                sheet.SetRowBreak(cell0.RowIndex)
                            Catch ex As Exception
                            End Try

                            ' Only per-page totals and page counters are reset; pagesum3 and XnPj
                            ' keep running.
                            pagesum = 0
                            pagesum2 = 0
                            intP = 1
                            intC24 = 0
                            intDGT = intDGT + 1
                        End If
                    End If

                Next '-------------------------主項目

                '子項目            
                Dim ItemPcAllsub As Integer = 0 '子項目商品數

                '實作子項 START****************************

                For i = 0 To tbz.Rows.Count - 1

                    '-----------------------indexY sub表 頭開始----------------------------------------
                    '每頁列印總行數
                    If intP = 1 Then
                        subExcelTitPrnNPOI(ExcelPageSum, intP, intSave5, strTemp, btstr, gbstr, tkey, formx, intC24, ExcelPcAll, workBook, sheet, row, cell0, cellStyle_Tit, cellStyle_Item4, cellStyle_TitL_ItemTT, cellStyle_ToTalB)
                    End If

                    '子項目計算
                    'SP ************************************
                    If intP = intC24 + 1 Or i = 0 Then
                        If (intP + ExcelTitCount) > ExcelPcAll Then
                            ExcelPageSum = ExcelPageSum + (ExcelPcAll - intP)
                            row = sheet.CreateRow(ExcelPageSum)
                        ElseIf intP + ExcelTitCount = ExcelPcAll Then
                            ExcelPageSum = ExcelPageSum + 1
                            intP = intP + 1
                            row = sheet.CreateRow(ExcelPageSum)
                        Else
                            subExcelSPTitNPOI(ExcelPageSum, intP, fg, "P", formx, sheet, row, cell0, cellStyle_ToTalB, cellStyle_TitL2_ItemsSub)
                        End If

                    End If
                    'SP 結束  *****************************
                    Dim ps13 As Boolean = False

                    If Trim(tbz.Rows(i).Item("ItemName")) <> "" And (intP + ExcelTitCount) <= ExcelPcAll Then
                        strCodeName = ""

                        If PuC25 = "A" Then
                            If Trim(tbz.Rows(i).Item("折扣備註") & "") <> "" Then
                                strCodeName = Trim(tbz.Rows(i).Item("折扣備註") & "")
                            Else
                                strCodeName = Trim(tbz.Rows(i).Item("ItemName") & "")
                            End If
                        Else
                            strCodeName = Trim(tbz.Rows(i).Item("ItemName") & "")
                        End If
                        If tbz.Rows(i).Item("排序") = "1" Then
                            ItemPcAllsub = ItemPcAllsub + 1
                            If PuC55 = "A" Then
                                Try
                                    ' When PuC55 is "A", an image is looked for at
                                    ' Apppath\Image\Item followed by the trimmed Item code, with
                                    ' no file extension.
                                    If My.Computer.FileSystem.FileExists(Apppath + "\Image\Item" & tbz.Rows(i).Item("Item").ToString.Trim) = True Then
                                        ' The image row needs four more lines than a normal row;
                                        ' for example, ExcelPcAll 23 allows the image while intP
                                        ' <= 14.
                                        If intP + ExcelTitCount <= (ExcelPcAll - 4) Then
                                            ' A 90-point row gives the image room to show; intP is
                                            ' then advanced by 5 further down.
                                            row.HeightInPoints = 90

                                            Dim fd As Byte() = IO.File.ReadAllBytes(Apppath + "\Image\Item" & tbz.Rows(i).Item("Item").ToString.Trim)

                                            ' The file bytes are always registered as JPEG, and
                                            ' the anchor keeps the picture inside column A of the
                                            ' current row.
                                            Dim imageIdx As Integer = workBook.AddPicture(fd, PictureType.JPEG)
                                            Dim patriarch As HSSFPatriarch = sheet.CreateDrawingPatriarch()
                                            Dim anchor As HSSFClientAnchor = New HSSFClientAnchor(20, 10, 350, 250, 0, ExcelPageSum, 0, ExcelPageSum)
                                            Dim pict As HSSFPicture = patriarch.CreatePicture(anchor, imageIdx)
                                            ps13 = True
                                            cell0 = row.CreateCell(0)
                                            cell0.CellStyle = cellStyle_Itembf
                                            ' Space(38) is passed to PUC43_F only for rows that
                                            ' hold an image, while the other name cells receive an
                                            ' empty string.
                                            cell0.SetCellValue(PUC43_F(ItemPcAllsub, tbz, i, strCodeName, Space(38), False))
                                        Else
                                            '換頁做法
                                            If intP + ExcelTitCount <= ExcelPcAll Then '每頁輸入完成
                                                Dim ips6 As Integer = 0

                                                '加一行，再判斷是否換頁
                                                While intP + ExcelTitCount <= ExcelPcAll
                                                    intP = intP + 1
                                                    ExcelPageSum = ExcelPageSum + 1
                                                    'sub行數
                                                    ips6 = ips6 + 1
                                                    row = sheet.CreateRow(ExcelPageSum)
                                                End While   '增加換頁
                                                '本筆移到下一頁重印
                                                i = i - 1
                                                GoTo p8

                                            Else
                                                i = i - 1
                                                GoTo p8
                                            End If
                                        End If
                                    Else
                                        ps13 = False
                                        cell0 = row.CreateCell(0)
                                        cell0.CellStyle = cellStyle_Itembf
                                        cell0.SetCellValue(PUC43_F(ItemPcAllsub, tbz, i, strCodeName, "", False))
                                    End If
                                Catch ex As Exception
                                    ps13 = False
                                    cell0 = row.CreateCell(0)
                                    cell0.CellStyle = cellStyle_Itembf
                                    cell0.SetCellValue(PUC43_F(ItemPcAllsub, tbz, i, strCodeName, "", False))
                                End Try
                                '-------------------------------------存在則顯示圖檔----------------------------------------
                            Else
                                ps13 = False
                                cell0 = row.CreateCell(0)
                                cell0.CellStyle = cellStyle_Itembf
                                cell0.SetCellValue(PUC43_F(ItemPcAllsub, tbz, i, strCodeName, "", False))
                            End If

                            Dim bcstr As String = ""
                            If PuC102 = "A" Then
                                Dim iod As New DataTable
                                ' Single quotes in the item code are doubled so the value stays a
                                ' valid DataView RowFilter string literal.
                                ItemUnit.DefaultView.RowFilter = "商品代碼='" & Trim(tbz.Rows(i).Item("Item")).Replace("'", "''") & "'"
                                iod = ItemUnit.DefaultView.ToTable
                                ' The filter is cleared straight away, so the next lookup starts
                                ' from the full unit table.
                                ItemUnit.DefaultView.RowFilter = ""
                                If iod.Rows.Count >= 1 Then
                                    ' A unit that contains a digit is wrapped in parentheses
                                    ' before it is appended to the quantity; for example, "6pcs"
                                    ' becomes "(6pcs)", while "box" stays as it is.
                                    If System.Text.RegularExpressions.Regex.Match(iod.Rows(0).Item("單位"), "[0-9]").Success Then
                                        bcstr = "(" & Trim(iod.Rows(0).Item("單位")) & ")"
                                    Else
                                        bcstr = Trim(iod.Rows(0).Item("單位"))
                                    End If
                                Else
                                    bcstr = ""
                                End If
                            Else
                                bcstr = ""
                            End If
                            cell0 = row.CreateCell(1)
                            cell0.CellStyle = cellStyle_ItemR2
                            cell0.SetCellValue(FormatRound(tbz.Rows(i).Item("數量"), prn_hdot) & bcstr)
                            cell0 = row.CreateCell(2)
                            cell0.CellStyle = cellStyle_ItemR2
                            cell0.SetCellValue(FormatRound(tbz.Rows(i).Item("定價"), prn_hdot))
                            cell0 = row.CreateCell(3)
                            cell0.CellStyle = cellStyle_ItemR2
                            cell0.SetCellValue(FormatRound(tbz.Rows(i).Item("ItemM"), prn_hdot))
                            If PuC171 = "A" Then
                                cell0 = row.CreateCell(4)
                                cell0.CellStyle = cellStyle_ItemR2
                                cell0.SetCellValue("")
                            Else
                                If Convert.ToInt32(tbz.Rows(i).Item("折扣")) = 100 Or Convert.ToInt32(tbz.Rows(i).Item("折扣")) = 0 Then
                                    cell0 = row.CreateCell(4)
                                    cell0.CellStyle = cellStyle_ItemR2
                                    cell0.SetCellValue("")
                                Else
                                    cell0 = row.CreateCell(4)
                                    cell0.CellStyle = cellStyle_ItemR2
                                    cell0.SetCellValue(FormatRound(tbz.Rows(i).Item("折扣"), prn_hdot))
                                End If
                            End If
                            cell0 = row.CreateCell(5)
                            cell0.CellStyle = cellStyle_Itembf
                            cell0.SetCellValue(IIf(PuC172 = "A", tbz.Rows(i).Item("ItemV"), ""))
                            ' Priced sub rows feed the page sub-total, the document total and the
                            ' quantity total.
                            pagesum2 = pagesum2 + tbz.Rows(i).Item("ItemM")
                            pagesum3 = pagesum3 + tbz.Rows(i).Item("ItemM")
                            XnPj = XnPj + tbz.Rows(i).Item("數量")
                        Else
                            ' 排序 "9999" rows print only the indented name.
                            If tbz.Rows(i).Item("排序") = "9999" Then
                                cell0 = row.CreateCell(0)
                                cell0.CellStyle = cellStyle_Itembf
                                cell0.SetCellValue(ChrW(12288) & Trim(tbz.Rows(i).Item("ItemName")))
                            Else
                                X1.Cells(ExcelPageSum, 1) = ChrW(12288) + Trim(tbz.Rows(i).Item("ItemName") & IIf(tbz.Rows(i).Item("數量") <> 0, "*" & FormatRound(tbz.Rows(i).Item("數量")), ""))
                            End If

                        End If
                        '輸入品項結束*****************************

                        If i <> tbz.Rows.Count - 1 Then '不是最後一筆
                            If tbz.Rows(i + 1).Item("排序") = "1" Then
                            End If
                        End If

                        ExcelPageSum = ExcelPageSum + 1
                        row = sheet.CreateRow(ExcelPageSum)
                    Else
                        ExcelPageSum = ExcelPageSum + 1
                        row = sheet.CreateRow(ExcelPageSum)
                    End If

                    If intP < ExcelPcAll Then '如果本頁行數小於該換頁行數則intP加1
                        ' An image row counts as five page lines, so intP goes up by 5 instead of
                        ' 1.
                        If ps13 = False Then
                            intP = intP + 1
                        Else
                            intP = intP + 5
                        End If
                    End If
                    '輸入小計-------------------------------------------
                    If i = tbz.Rows.Count - 1 Then

                        ExcelPageSum = ExcelPageSum + (ExcelPcAll - intP - intC24)
                        row = sheet.CreateRow(ExcelPageSum)
                        subExcelEndNPOI(ExcelPageSum, intP, intSave5, pagesum, pagesum2, pagesum3, XnPj, intDGT, tbx, formx, workBook, sheet, row, cell0, cellStyle_End, cellStyle_TitL_ItemTT, cellStyle_TitR_ItemTT, True)
                    ElseIf intP + (ExcelTitCount) > ExcelPcAll Then '每頁列印的版面計算
                        ExcelPageSum = ExcelPageSum + (ExcelPcAll - intP - intC24)
                        row = sheet.CreateRow(ExcelPageSum)
' Also entered from the image-overflow path, with intP already padded to the page end.
p8:
                        subExcelEndNPOI(ExcelPageSum, intP, intSave5, pagesum, pagesum2, pagesum3, XnPj, intDGT, tbx, formx, workBook, sheet, row, cell0, cellStyle_End, cellStyle_TitL_ItemTT, cellStyle_TitR_ItemTT, False)
                        Try
                            sheet.SetRowBreak(cell0.RowIndex)
                        Catch ex As Exception

                        End Try

                        pagesum = 0
                        pagesum2 = 0
                        intP = 1
                        intC24 = 0
                        intDGT = intDGT + 1
                    End If

                    ' i is -1 only when the first sub item could not fit on its page and was sent
                    ' back to be retried; instead of retrying, the routine raises an error that
                    ' asks the user to change the per-page line count.
                    If i = -1 Then
                        ttf = "目前列印模式一頁資料,超過設定每頁列印行數" & PuC44 & "行" & vbCrLf2
                        ttf = ttf & "請至【系統設定】【列印、硬體設備】【銷售單據列印】" & vbCrLf2
                        ttf = ttf & "調整每頁列印明細行數!!"
                        Err.Description = ttf
                        Err.Raise(1)
                    End If
                Next    'sub項目

                ' Paper size code 9 is A4; the page is printed portrait and centred horizontally.
                sheet.PrintSetup.PaperSize = 9 ' A4
                sheet.PrintSetup.Landscape = False
                '置中設定
                sheet.VerticallyCenter = False
                sheet.HorizontallyCenter = True
                sheet.PrintSetup.FitWidth = 1  'A4
                sheet.PrintSetup.FitHeight = 1
                ' With FitToPage off, the 100% scale applies and the FitWidth/FitHeight values
                ' have no effect.
                sheet.FitToPage = False
                sheet.PrintSetup.Scale = 100

                ' Gridlines are shown on screen but left out of the printout.
                sheet.DisplayGridlines = True   '畫面上顯示格線
                sheet.IsPrintGridlines = False  '格線不要列印
                sheet.SetMargin(MarginType.TopMargin, 0.3)
                sheet.SetMargin(MarginType.LeftMargin, 0.3)
                sheet.SetMargin(MarginType.RightMargin, 0.3)
                sheet.SetMargin(MarginType.BottomMargin, 0.3)

                ' Column widths are given in 1/256 of a character, so 256 * 51 makes column A 51
                ' characters wide.
                sheet.SetColumnWidth(0, 256 * (51))  'A列的寬度為51
                sheet.SetColumnWidth(1, 256 * (5)) 'B列的寬度為5
                sheet.SetColumnWidth(2, 256 * (7)) 'C列的寬度為7
                sheet.SetColumnWidth(3, 256 * (8)) 'D列的寬度為8
                sheet.SetColumnWidth(4, 256 * (5)) 'E列的寬度為5
                sheet.SetColumnWidth(5, 256 * (10)) 'F列的寬度為10

                workBook.Write(stream)

                stream.Flush()
                stream.Position = 0
                ' ToArray copies the whole buffer, no matter where the position is.
                Dim fb() As Byte = stream.ToArray()
                Dim ts As String = ""

                ' A millisecond timestamp in the name gives each run its own file in Apppath\TEMP.
                ts = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))

                Dim fStream As FileStream = New FileStream(ts, FileMode.Create)
                fStream.Write(fb, 0, fb.Length)
                fStream.Flush()
                fStream.Close()
                Dim ss54 As String = ""
                ' pub_open_prnExcel opens the saved file in X1; when it returns False, its message
                ' in ss54 is raised as the error.
                If pub_open_prnExcel(X1, ts, ss54) = False Then
                    Err.Description = ss54
                    Err.Raise(1)
                End If

            Catch ex As Exception
                Err.Description = Err.Description
                Err.Raise(1)
            Finally

                ' Printing runs in Finally: when PuC244 is "A", the active workbook is printed
                ' with PuC14 copies first.
                If bo = True Then
                    If PuC244 = "A" Then
                        X1.ActiveWorkbook.PrintOutEx(Copies:=PuC14) 'Copies 預設份數
                        ' PuC53 "B" adds PuC70 more copies, "C" adds PuC70 and then PuC71 copies,
                        ' and any other value prints nothing further.
                        Select Case PuC53
                            Case "B"
                                X1.ActiveWorkbook.PrintOutEx(Copies:=PuC70) 'Copies 預設份數
                            Case "C"
                                X1.ActiveWorkbook.PrintOutEx(Copies:=PuC70) 'Copies 預設份數
                                X1.ActiveWorkbook.PrintOutEx(Copies:=PuC71) 'Copies 預設份數
                            Case Else  '("A", "")
                                '不印第2,第3聯

                        End Select

                    End If
                    ' Releasing the COM reference to X1 means this routine holds no Excel
                    ' reference after it returns.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                End If
            End Try


        Catch ex As Exception
            ' Errors raised inside, including the page-overflow message, end up here and are shown
            ' to the user rather than passed to the caller.
            MsgBox_fw(ErrStr(ex, Err))
        Finally
            ' The caller's tables are disposed here on every exit path, so callers must not use
            ' them after this call.
            tbx.Dispose() '(8)主檔資訊       表頭   第一筆
            tby.Dispose() '(8)主檔資訊       表頭   第一筆
            tbz.Dispose() '(9)明細檔資訊     中間
            ' A forced collection after the Office interop and NPOI work frees large buffers and
            ' COM wrappers sooner.
            GC.Collect()
        End Try

    End Sub

End Module
