' Builds a paged .xls order statistics report when Button1 is clicked, writes it to a timestamped
' file under Apppath\TEMP and passes that file to pub_open_prnExcel. Records flow from CreateTemp
' and getprndt into tmpTBA001, then one at a time into a single NPOI HSSF sheet. Page breaks are
' simulated by counting line units in nLines1 against nMaxLine. Each page repeats a header block
' and ends in a subtotal row, and a grand total closes the sheet. The two temporary tables are
' dropped before CreateTemp and again in the outer Finally, which also restores the buttons hidden
' at the start.
Imports NPOI.XSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports System.IO
Imports NPOI.HSSF.Util
Partial Public Class prnItemOrderDl_SP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole export runs inside this handler on the form's thread. Any failure ends in the
    ''' outer Catch, which hands it to ShowMsg: an Err.Raise after a bad getprndt result, an empty
    ''' result, an NPOI or file exception, or a False from pub_open_prnExcel. The outer Finally then
    ''' drops the temporary tables and brings the buttons back.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim sTit, sTit1 As String
        Dim tmpTBA001 As New DataTable
        Dim sTitleBar As String = ""
        Dim strLine As String

        ' Row index of the sheet row being written. It starts at 0 and only grows; each new row is
        ' created at ydpos right after it is incremented, so it always points at the row that
        ' rowMaster holds.
        Dim ydpos As Integer
        ' Qty1 and Qty3 are the current page's quantity and amount sums and are zeroed in each
        ' page header. Qty2 and Qty4 add the same values over every record, are never reset, and
        ' feed the final 合  計 row.
        Dim Qty1 As Double
        Dim Qty2 As Double
        Dim Qty3 As Double
        Dim Qty4 As Double

        Try
            ' Hiding both buttons stops a second click while the report is built; the outer
            ' Finally makes them visible again on success and on failure.
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            ' FormatData() is also passed to df1.GetFormat for every numeric body, subtotal and
            ' total style below.
            cPrnNum = FormatData()

            sTit1 = ""
            ' sTit1 is emptied before TIT_AD is called with it; whatever it holds afterwards
            ' becomes the second line of the title.
            TIT_AD(ComboC63, sTit1)

            sTit = fw("《 商 品 訂 購 統 計 表 》") & strNewLine & sTit1

            ' Both tables are dropped first so CreateTemp starts from none, even when an earlier
            ' run left them behind; the same two drops run again in the outer Finally.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnItemOrderMoth"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnIOM_170921"), 0, False, "")

            ' CreateTemp runs after the drops and before getprndt fills tmpTBA001.
            CreateTemp(AdoConn1)

            ' Title text is the store name in 【】, or a prompt to enter the company name when
            ' PuStoreName is blank, followed by a line break and sTit.
            strLine = "【" & IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】" & strNewLine & sTit

            Dim tmpS As String = ""
            ' getprndt returns False with its message in tmpS. Setting Err.Description before
            ' Err.Raise makes that message travel with the raised error to the outer Catch.
            If Not getprndt(tmpTBA001, tmpS) Then
                Err.Description = tmpS
                Err.Raise(1)
            End If
            ' An empty result is handled as an error too, so no workbook or file is created and
            ' ShowMsg reports the no-data message.
            If tmpTBA001.Rows.Count = 0 Then
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

            ' The bar advances once per record written. A record pushed to a new page jumps past
            ' the increment and is counted only when it is finally written, so the value never
            ' passes Maximum.
            ProgressBar1.Maximum = tmpTBA001.Rows.Count
            '--------------------------------------------------------------
            ' 以上是準備資料的程式碼
            '--------------------------------------------------------------
            Try

                ' nLines1 counts line units used on the current page against nMaxLine. nLines2 is
                ' only the target row index used when the last page is padded down to its bottom.
                Dim nLines1, nLines2 As Integer
                nLines1 = 0
                nLines2 = 0
                ' The page number is printed in each header and incremented right after it, so the
                ' first page shows 1.
                Dim nNumberOfPage As Integer = 1
                Dim bFirstFlag As Boolean
                'Excel物件
                Dim book As New NPOI.HSSF.UserModel.HSSFWorkbook()
                ' The workbook is HSSF, the binary .xls format, which matches the .xls extension
                ' of the file written at the end. msNpoi receives the workbook before it is copied
                ' to disk.
                Dim msNpoi As New MemoryStream()
                '建立Sheet和DataFormat
                Dim sheet1 As NPOI.HSSF.UserModel.HSSFSheet = book.CreateSheet()
                ' df1 turns the FormatData string and "0.00%" into format indexes for the styles
                ' below.
                Dim df1 As NPOI.HSSF.UserModel.HSSFDataFormat = book.CreateDataFormat()
                Dim tmpDF As NPOI.SS.UserModel.IDataFormat = book.CreateDataFormat()
                '建立字型
                Dim font1 As NPOI.SS.UserModel.IFont = book.CreateFont()
                ' Each font is set up by fun_excel_font with its own arguments. font4 and font5
                ' repeat the arguments of font2 and font3 and then get a red color for the warning
                ' styles.
                fun_excel_font(font1, 16, True, 0)
                Dim font2 As NPOI.SS.UserModel.IFont = book.CreateFont()
                fun_excel_font(font2, 12, True, 0)
                Dim font3 As NPOI.SS.UserModel.IFont = book.CreateFont()
                fun_excel_font(font3, 12, False, 0)
                Dim font3b As NPOI.SS.UserModel.IFont = book.CreateFont()
                fun_excel_fontBarcod(font3b, 10, False, 0)
                Dim font4 As NPOI.SS.UserModel.IFont = book.CreateFont()
                fun_excel_font(font4, 12, True, 0)
                font4.Color = HSSFColor.RED.index
                Dim font5 As NPOI.SS.UserModel.IFont = book.CreateFont()
                fun_excel_font(font5, 12, False, 0)
                font5.Color = HSSFColor.RED.index
                '建立Cell樣式
                Dim style1 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '置中
                style1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER '水平
                style1.SetFont(font1)

                Dim style1_2 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '靠左
                style1_2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style1_2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT '水平
                style1_2.SetFont(font2)

                Dim style1_3 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '金額
                style1_3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style1_3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT '水平
                style1_3.DataFormat = df1.GetFormat(FormatData)
                style1_3.SetFont(font2)

                Dim style1_X As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '靠右
                style1_X.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style1_X.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '水平
                style1_X.SetFont(font2)

                Dim style1_4 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '金額
                style1_4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style1_4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '水平
                style1_4.DataFormat = df1.GetFormat(FormatData)
                style1_4.SetFont(font2)

                Dim style1_5 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '置中
                style1_5.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style1_5.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER '水平
                style1_5.SetFont(font2)

                Dim style2 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '置中 + 框線
                style2.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                style2.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                style2.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                style2.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                style2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER '水平
                style2.SetFont(font1)

                Dim style2_2 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '靠右 + 框線
                style2_2.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                style2_2.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                style2_2.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                style2_2.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                style2_2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style2_2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '水平
                style2_2.SetFont(font1)

                Dim style3 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '表頭 + 上下框線
                style3.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                style3.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                style3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT '水平
                style3.SetFont(font2)

                Dim style3_2 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '置中 + 框線
                style3_2.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                style3_2.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                style3_2.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                style3_2.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                style3_2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style3_2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER '水平
                style3_2.SetFont(font3)

                ' style4 is the normal text body cell with a hair bottom line. style4b differs
                ' only by bottom vertical alignment and is used for the barcode in a tall picture
                ' row.
                Dim style4 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '表身 + 單格 + 底線
                style4.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                style4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT '水平
                style4.SetFont(font3)

                Dim style4b As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '表身 + 單格 + 底線
                style4b.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                style4b.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.BOTTOM '垂直
                style4b.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT '水平
                style4b.SetFont(font3)

                ' style4c is the right-aligned numeric body style. style4d and style4e replace the
                ' bottom line with a thin top border, for the page subtotal rows and the grand
                ' total row.
                Dim style4c As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '表身 + 單格 + 金額
                style4c.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                style4c.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                style4c.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                style4c.DataFormat = df1.GetFormat(FormatData)
                style4c.SetFont(font3)

                Dim style4d As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '小計 + 單格 + 金額
                style4d.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                style4d.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                style4d.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                style4d.DataFormat = df1.GetFormat(FormatData)
                style4d.SetFont(font3)

                Dim style4e As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '合計 + 單格 + 金額
                style4e.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                style4e.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                style4e.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                style4e.DataFormat = df1.GetFormat(FormatData)
                style4e.SetFont(font3)

                Dim style5 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '表身 + 單格 + 金額 + 底邊
                style5.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                style5.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style5.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '水平
                style5.DataFormat = df1.GetFormat(FormatData)
                style5.SetFont(font2)

                ' style6, in bold red, marks an order quantity above stock. style7, in red, marks
                ' stock at or below zero and negative 差額 values, and also prints the legend line.
                Dim style6 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '表身 + 單格 + 金額 + 底邊
                style6.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                style6.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style6.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '水平
                style6.DataFormat = df1.GetFormat(FormatData)
                style6.SetFont(font4)

                Dim style7 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '表身 + 單格 + 金額 + 底邊
                style7.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                style7.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style7.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '水平
                style7.DataFormat = df1.GetFormat(FormatData)
                style7.SetFont(font5)

                Dim style9 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '條碼字型
                style9.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style9.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '水平
                style9.SetFont(font3b)

                ' The margin rate cell holds a fraction, so 0.25 shows as 25.00%.
                Dim style10 As NPOI.HSSF.UserModel.HSSFCellStyle = book.CreateCellStyle()              '百分比 + 底邊
                style10.BorderBottom = NPOI.SS.UserModel.BorderStyle.DASHED
                style10.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER '垂直
                style10.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER '水平
                style10.DataFormat = df1.GetFormat("0.00%")
                style10.SetFont(font3)

                Dim rowMaster As HSSFRow
                Dim cell As HSSFCell
                ' ydpos is still 0 here, so the first page header starts on the sheet's first row.
                rowMaster = sheet1.CreateRow(ydpos)
                '---------------------------------------------------------------------------------------------
                '調整欄寬
                Dim colMaxindex As Integer
                ' colMaxindex ends as the index of the last header column. ComboC45 "3" drops the
                ' 量差 column, each checked option adds one column, and the three cost columns 7 to
                ' 9 count either way. Example: ComboC45 not "3" with only ckBuy checked gives 8 +
                ' 1 + 3 = 12, and 採購未到 is written in column 12.
                If ComboC45.SelectedValue = "3" Then
                    colMaxindex = 7
                Else
                    colMaxindex = 8
                End If

                If ckBuy.Checked Then
                    colMaxindex = colMaxindex + 1
                End If
                If ckstand.Checked Then
                    colMaxindex = colMaxindex + 1
                End If
                If ckTip.Checked Then
                    colMaxindex = colMaxindex + 1
                End If

                ' Columns 7 to 9 are always laid out. When ckCosts is unchecked they get width 0,
                ' so they keep their place but stay hidden; the width settings near the end never
                ' touch these three columns.
                If ckCosts.Checked = True Then
                    colMaxindex = colMaxindex + 3
                    sheet1.SetColumnWidth(7, 10 * 256)
                    sheet1.SetColumnWidth(8, 10 * 256)
                    sheet1.SetColumnWidth(9, 10 * 256)
                Else
                    colMaxindex = colMaxindex + 3
                    sheet1.SetColumnWidth(7, 0)
                    sheet1.SetColumnWidth(8, 0)
                    sheet1.SetColumnWidth(9, 0)
                End If

                '---------------------------------------------------------------------------------------------
                '資料行
                bFirstFlag = True

                ' Each pass writes one record, after a page header when bFirstFlag is set. A
                ' record that does not fit steps j back and jumps to NextPage, leaving the Try
                ' block, which VB allows; the loop's increment then brings the same record back on
                ' the new page.
                For j As Integer = 0 To tmpTBA001.Rows.Count - 1
                    If bFirstFlag Then
                        ' nMaxLine is reset for every page because each picture row lowers it by
                        ' 5. The value 42 is the number of line units one page may use.
                        nMaxLine = 42
                        Dim sLine As String = ""
                        Dim sLine2 As String = ""
                        Dim bLogIMG01 As Boolean = False

                        ' The page sums restart here, so the subtotal at a page end covers only
                        ' that page's records.
                        Qty1 = 0
                        Qty3 = 0
                        ' When the logo file exists it is added to the workbook and anchored from
                        ' column 0 to column 0 on the title row. The picture is drawn inside that
                        ' one cell, placed by the four offsets.
                        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
                            bLogIMG01 = True
                            Dim picbyte As Byte() = System.IO.File.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)
                            Dim picIndex = book.AddPicture(picbyte, PictureType.JPEG)
                            Dim patriarch As HSSFPatriarch = sheet1.CreateDrawingPatriarch()
                            Dim anchor As New HSSFClientAnchor(20, 10, 1000, 245, 0, ydpos, 0, ydpos) '距左邊界, 距上邊界, 距右邊界, 距下邊界
                            Dim pita As NPOI.HSSF.UserModel.HSSFPicture = patriarch.CreatePicture(anchor, picIndex)
                        End If

                        ' The title row is taller when a logo is drawn, which gives the picture
                        ' its room.
                        If bLogIMG01 Then
                            rowMaster.HeightInPoints = 68
                        Else
                            rowMaster.HeightInPoints = 51
                        End If

                        ' With a logo the title starts in column 1 so it clears the picture.
                        ' setCellDataType gets the title row twice and a column range that ends at
                        ' colMaxindex in both cases.
                        If bLogIMG01 Then
                            cell = rowMaster.CreateCell(1)
                            cell.CellStyle = style1
                            cell.SetCellValue(strLine)
                            setCellDataType(sheet1, ydpos, 1, ydpos, colMaxindex)
                        Else
                            cell = rowMaster.CreateCell(0)
                            cell.CellStyle = style1
                            cell.SetCellValue(strLine)
                            setCellDataType(sheet1, ydpos, 0, ydpos, colMaxindex)
                        End If
                        ydpos = ydpos + 1
                        rowMaster = sheet1.CreateRow(ydpos)
                        ' Header and data rows use a fixed 17-point height. The line counting
                        ' depends on it, and a 102-point picture row equals six such lines.
                        rowMaster.HeightInPoints = 17

                        ' This is the starting line count for the header block; the logo's taller
                        ' title row counts as one extra line.
                        If bLogIMG01 Then
                            nLines1 = 4
                        Else
                            nLines1 = 3
                        End If
                        cell = rowMaster.CreateCell(0)
                        cell.CellStyle = style1_2
                        ' The period text uses columns 0 to 5, and the page number uses column 6
                        ' up to colMaxindex.
                        cell.SetCellValue(ComboDate.Text & fw("區間: ") & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim)
                        setCellDataType(sheet1, ydpos, 0, ydpos, 5)

                        cell = rowMaster.CreateCell(6)
                        cell.CellStyle = style1_X
                        cell.SetCellValue(fw("頁:") & nNumberOfPage.ToString)
                        setCellDataType(sheet1, ydpos, 6, ydpos, colMaxindex)

                        ydpos = ydpos + 1
                        rowMaster = sheet1.CreateRow(ydpos)
                        rowMaster.HeightInPoints = 17

                        ' The print date from Cdays() spans the full table width.
                        sTitleBar = fw("列印日期: ") & Cdays()
                        cell = rowMaster.CreateCell(0)
                        cell.CellStyle = style1_2
                        cell.SetCellValue(sTitleBar)
                        setCellDataType(sheet1, ydpos, 0, ydpos, colMaxindex)

                        ' sLine always begins with the order-state label, so the row below it is
                        ' always written. The ComboQty text is added only when ComboC45 is not "3"
                        ' and ComboQty has a value, ComboC44 only when it has a value, and the
                        ' ComboC63 location only when PuC109 is not "B".
                        sLine = sLine & "訂單狀態: " & ComboC45.Text & "　"
                        If ComboC45.SelectedValue <> "3" Then
                            If ComboQty.SelectedValue <> "" Then
                                sLine = sLine & "，" & ComboQty.Text & "　"
                            End If
                        End If
                        If Fun_App10.Trim(ComboC44.SelectedValue) <> "" Then
                            sLine = sLine & "印單: " & ComboC44.Text & "　"
                        End If

                        If PuC109 <> "B" Then
                            sLine = sLine & "據點: " & ComboC63.Text & "　"
                        End If

                        If sLine <> "" Then
                            ydpos = ydpos + 1
                            rowMaster = sheet1.CreateRow(ydpos)
                            rowMaster.HeightInPoints = 17
                            cell = rowMaster.CreateCell(0)
                            cell.CellStyle = style1_2
                            cell.SetCellValue(sLine)
                            setCellDataType(sheet1, ydpos, 0, ydpos, colMaxindex)
                        End If

                        ' sLine2 joins the staff part and the customer part with "，" only when
                        ' both are present. The customer comes from LabC when it has text,
                        ' otherwise from TxtC, and the row is written only if at least one part
                        ' exists.
                        If Fun_App10.Trim(ComboEmp.SelectedValue) <> "" Then
                            If sLine2.Trim = "" Then
                                sLine2 = sLine2 & "服務員：" & ComboEmp.Text
                            Else
                                sLine2 = sLine2 & "，服務員：" & ComboEmp.Text
                            End If
                        End If

                        If Fun_App10.Trim(LabC.Text) <> "" Then
                            If sLine2.Trim = "" Then
                                sLine2 = sLine2 & "顧客：" & LabC.Text
                            Else
                                sLine2 = sLine2 & "，顧客：" & LabC.Text
                            End If
                        ElseIf Fun_App10.Trim(TxtC.Text) <> "" Then
                            If sLine2.Trim = "" Then
                                sLine2 = sLine2 & "顧客：" & TxtC.Text
                            Else
                                sLine2 = sLine2 & "，顧客：" & TxtC.Text
                            End If
                        End If

                        If sLine2 <> "" Then
                            ydpos = ydpos + 1
                            rowMaster = sheet1.CreateRow(ydpos)
                            rowMaster.HeightInPoints = 17
                            cell = rowMaster.CreateCell(0)
                            cell.CellStyle = style1_2
                            cell.SetCellValue(sLine2)
                            setCellDataType(sheet1, ydpos, 0, ydpos, colMaxindex)
                        End If

                        ydpos = ydpos + 1
                        rowMaster = sheet1.CreateRow(ydpos)
                        rowMaster.HeightInPoints = 17

                        ' Headers 0 to 9 are written on every page, including the cost headers
                        ' that zero width hides when ckCosts is off.
                        cell = rowMaster.CreateCell(0)
                        cell.CellStyle = style3
                        cell.SetCellValue(fw("條碼"))               '邊線(格)
                        cell = rowMaster.CreateCell(1)
                        cell.CellStyle = style3
                        cell.SetCellValue(fw("商品名稱"))               '邊線(格)
                        cell = rowMaster.CreateCell(2)
                        cell.CellStyle = style3
                        cell.SetCellValue(fw("單價"))  '邊線(格)
                        cell = rowMaster.CreateCell(3)
                        cell.CellStyle = style3
                        cell.SetCellValue(fw("訂單量"))  '邊線(格)
                        cell = rowMaster.CreateCell(4)
                        cell.CellStyle = style3
                        cell.SetCellValue(fw("折扣"))  '邊線(格)
                        cell = rowMaster.CreateCell(5)
                        cell.CellStyle = style3
                        cell.SetCellValue(fw("金額"))  '邊線(格)
                        cell = rowMaster.CreateCell(6)
                        cell.CellStyle = style3
                        cell.SetCellValue(fw("庫存量"))  '邊線(格)
                        cell = rowMaster.CreateCell(7)
                        cell.CellStyle = style3
                        cell.SetCellValue(fw("平均成本"))  '邊線(格)
                        cell = rowMaster.CreateCell(8)
                        cell.CellStyle = style3
                        cell.SetCellValue(fw("毛利"))  '邊線(格)
                        cell = rowMaster.CreateCell(9)
                        cell.CellStyle = style3
                        cell.SetCellValue(fw("毛利率"))  '邊線(格)

                        '只有需列量與建議才多秀出量差
                        Dim ncolNo As Integer = 10
                        ' Columns after 10 are packed with no gaps: each optional one is written
                        ' at ncolNo + 1 and then moves ncolNo on. Example: ComboC45 not "3" with
                        ' ckBuy and ckTip checked gives 量差 10, 庫存-訂購 11, 採購未到 12, 商品備註 13. For "3"
                        ' 量差 is left out and 庫存-訂購 takes column 10, so every option shifts one
                        ' column left.
                        If ComboC45.SelectedValue <> "3" Then
                            cell = rowMaster.CreateCell(ncolNo)
                            cell.CellStyle = style3
                            cell.SetCellValue(fw("量差"))  '邊線(格)
                            ncolNo = ncolNo + 1

                            cell = rowMaster.CreateCell(ncolNo)
                            cell.CellStyle = style3
                            cell.SetCellValue(fw("庫存-訂購"))               '邊線(格)

                            If ckBuy.Checked Then
                                cell = rowMaster.CreateCell(ncolNo + 1)
                                cell.CellStyle = style3
                                cell.SetCellValue(fw("採購未到"))  '邊線(格)
                                ncolNo = ncolNo + 1
                            End If

                            If ckstand.Checked Then
                                cell = rowMaster.CreateCell(ncolNo + 1)
                                cell.CellStyle = style3
                                cell.SetCellValue(fw("架位"))  '邊線(格)
                                ncolNo = ncolNo + 1
                            End If

                            If ckTip.Checked Then
                                cell = rowMaster.CreateCell(ncolNo + 1)
                                cell.CellStyle = style3
                                cell.SetCellValue(fw("商品備註"))  '邊線(格)
                            End If
                        Else
                            cell = rowMaster.CreateCell(ncolNo)
                            cell.CellStyle = style3
                            cell.SetCellValue(fw("庫存-訂購"))               '邊線(格)

                            If ckBuy.Checked Then
                                cell = rowMaster.CreateCell(ncolNo + 1)
                                cell.CellStyle = style3
                                cell.SetCellValue(fw("採購未到"))  '邊線(格)
                                ncolNo = ncolNo + 1
                            End If

                            If ckstand.Checked Then
                                cell = rowMaster.CreateCell(ncolNo + 1)
                                cell.CellStyle = style3
                                cell.SetCellValue(fw("架位"))  '邊線(格)
                                ncolNo = ncolNo + 1
                            End If

                            If ckTip.Checked Then
                                cell = rowMaster.CreateCell(ncolNo + 1)
                                cell.CellStyle = style3
                                cell.SetCellValue(fw("商品備註"))  '邊線(格)
                            End If
                        End If

                        ' The data rows start below the headers. The header row counts as one
                        ' line, and the page number moves on here so the next header shows the
                        ' following number.
                        ydpos = ydpos + 1
                        rowMaster = sheet1.CreateRow(ydpos)
                        rowMaster.HeightInPoints = 17
                        nLines1 = nLines1 + 1
                        nNumberOfPage += 1 '每次換頁 +1
                        bFirstFlag = False
                    End If 'bFirstFlag
                    '--------------------------------------------------------------------------------------------------------------------


                    If ckPuC55.Checked Then
                        ' In picture mode, a record with a file Item<商品代碼> under Apppath\Image
                        ' gets a tall row holding that picture. Any exception while checking,
                        ' reading or adding the picture falls to the Catch, which writes the plain
                        ' barcode instead.
                        Try

                            If My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & tmpTBA001.Rows(j)("商品代碼").ToString.Trim) Then '測試檔案是否存在

                                ' A picture row is 102 points, six 17-point lines, so it needs
                                ' five lines beyond the usual one. It fits when nLines1 + 1 <=
                                ' nMaxLine - 5, and nMaxLine then drops by 5 so later checks
                                ' account for the extra space. Example: nMaxLine 42 and nLines1 36
                                ' give 37 <= 37, so the picture fits and nMaxLine becomes 37.
                                If nLines1 + 1 <= nMaxLine - 5 Then
                                    Dim picbyte As Byte() = System.IO.File.ReadAllBytes(Apppath & "\Image\Item" & tmpTBA001.Rows(j)("商品代碼").ToString.Trim)
                                    Dim picIndex = book.AddPicture(picbyte, PictureType.JPEG)
                                    Dim patriarch As HSSFPatriarch = sheet1.CreateDrawingPatriarch()
                                    Dim anchor As New HSSFClientAnchor(20, 10, 1000, 200, 0, ydpos, 0, ydpos) '距左邊界, 距上邊界, 距右邊界, 距下邊界
                                    Dim pita As NPOI.HSSF.UserModel.HSSFPicture = patriarch.CreatePicture(anchor, picIndex)

                                    rowMaster.HeightInPoints = 102

                                    cell = rowMaster.CreateCell(0)
                                    cell.CellStyle = style4b
                                    cell.SetCellValue(Fun_App10.Trim(tmpTBA001.Rows(j)("條碼")) & "")

                                    nMaxLine = nMaxLine - 5

                                ElseIf nLines1 + 1 <= nMaxLine Then
                                    '先空行
                                    Do While nLines1 + 1 <= nMaxLine
                                        ' The picture does not fit but the page still has room, so
                                        ' blank 17-point rows fill it up to nMaxLine. Example:
                                        ' nMaxLine 42 and nLines1 38 give 39 > 37, so four blank
                                        ' rows bring nLines1 to 42.
                                        nLines1 = nLines1 + 1
                                        ydpos = ydpos + 1
                                        rowMaster = sheet1.CreateRow(ydpos)
                                        rowMaster.HeightInPoints = 17
                                    Loop
                                    ' Stepping j back before the jump makes the Next increment
                                    ' land on this record again, so it is written after the page
                                    ' subtotal and a new header.
                                    j = j - 1
                                    GoTo NextPage
                                Else
                                    ' The page is already full, so the record goes straight to
                                    ' NextPage and is retried. Nothing from it has been added to
                                    ' the sums or the progress bar yet, so it is counted only
                                    ' once.
                                    j = j - 1
                                    GoTo NextPage
                                End If

                            Else
                                ' When no image file is found, the barcode is written with the
                                ' normal style and no leading line break.
                                cell = rowMaster.CreateCell(0)
                                cell.CellStyle = style4
                                cell.SetCellValue(Fun_App10.Trim(tmpTBA001.Rows(j)("條碼") & ""))
                            End If
                        Catch ex As Exception
                            ' The barcode gets a leading vbCrLf here and in the non-picture branch
                            ' below, but not when picture mode found no file.
                            cell = rowMaster.CreateCell(0)
                            cell.CellStyle = style4
                            cell.SetCellValue(vbCrLf & Fun_App10.Trim(tmpTBA001.Rows(j)("條碼") & ""))
                        End Try
                    Else
                        cell = rowMaster.CreateCell(0)
                        cell.CellStyle = style4
                        cell.SetCellValue(vbCrLf & Fun_App10.Trim(tmpTBA001.Rows(j)("條碼") & ""))
                    End If

                    Dim tmpA01 As String = ""                                       '--------修正組合商品的項目加入代稱
                    ' A non-empty 配組 adds a group label taken from TBA011.C01 on the row whose A01
                    ' equals it. Single quotes are doubled so the value stays inside the SQL
                    ' string literal.
                    If Fun_App10.Trim(tmpTBA001.Rows(j)("配組") & "") = "" Then
                        tmpA01 = ""
                    Else
                        tmpA01 = Fun_Days.Fun_GetData(AdoConn1, " select C01 From TBA011 Where A01='" & Replace(Fun_App10.Trim(tmpTBA001.Rows(j)("配組") & ""), "'", "''") & "'", False)
                        tmpA01 = fw("_組合：") & tmpA01 & "　"
                    End If

                    Dim mystr As String
                    Dim CItemC01 As String = ""
                    ' With CkItemcode checked, the item code in brackets comes before the name and
                    ' any group label, for example "[A100]" followed by the name.
                    If CkItemcode.Checked Then
                        CItemC01 = "[" & Fun_App10.Trim(tmpTBA001.Rows(j)("商品代碼") & "") & "]" & tmpTBA001.Rows(j)("商品名稱") & "" & tmpA01
                    Else
                        CItemC01 = tmpTBA001.Rows(j)("商品名稱") & "" & tmpA01
                    End If

                    cell = rowMaster.CreateCell(1)
                    cell.CellStyle = style4
                    cell.SetCellValue(CItemC01)                     '邊線(格)

                    mystr = ""
                    ' When PuC101 is "A", the unit text is appended to the order quantity and the
                    ' stock cells, and those cells are then written as strings.
                    If PuC101 = "A" Then
                        mystr = " " & tmpTBA001.Rows(j)("單位") & ""
                    Else
                        mystr = ""
                    End If

                    cell = rowMaster.CreateCell(2)
                    cell.CellStyle = style4c
                    ' The price passes through CDBL_X and FormatRound, and its display format
                    ' comes from style4c.
                    cell.SetCellValue(FormatRound(CDBL_X(tmpTBA001.Rows(j)("單價") & ""), False, False))                       '單價
                    cell = rowMaster.CreateCell(3)
                    ' When ComboC45 is not "3", the quantity turns bold red if the order exceeds
                    ' current stock, and showmsg1 makes the legend print after the grand total.
                    ' Example: 訂單數量 5 against 目前庫存 3 turns red; equal values stay plain.
                    If ComboC45.SelectedValue <> "3" Then

                        '訂單數 > 庫存數 顯示紅字
                        If (CDBL_X(tmpTBA001.Rows(j)("訂單數量"))) > CDBL_X(tmpTBA001.Rows(j)("目前庫存")) Then
                            cell.CellStyle = style6
                            showmsg1 = True
                        Else
                            cell.CellStyle = style5
                        End If

                    Else
                        cell.CellStyle = style5
                    End If
                    ' The quantity is displayed through CINT_X, while the page and grand sums
                    ' below add the raw 訂單數量 value.
                    cell.SetCellValue(FormatRound(CINT_X(tmpTBA001.Rows(j)("訂單數量") & ""), False, False).ToString & mystr)                      '訂單數量

                    cell = rowMaster.CreateCell(4)
                    cell.CellStyle = style4c
                    ' The discount is written as text: the CDBL_X value followed by a percent
                    ' sign, such as 90%.
                    cell.SetCellValue(CDBL_X(tmpTBA001.Rows(j)("折扣")) & "%")                       '折數

                    cell = rowMaster.CreateCell(5)
                    cell.CellStyle = style4c
                    cell.SetCellValue(FormatRound(CDBL_X(tmpTBA001.Rows(j)("金額") & ""), False, False))              '金額
                    cell = rowMaster.CreateCell(6)
                    ' Stock at or below zero is shown in red, including a stock of exactly 0.
                    If CDBL_X(tmpTBA001.Rows(j)("目前庫存")) <= 0 Then
                        cell.CellStyle = style7
                    Else
                        cell.CellStyle = style4c
                    End If
                    cell.SetCellValue(FormatRound(tmpTBA001.Rows(j)("目前庫存"), False, False).ToString & mystr)

                    ' Columns 7 to 9 are filled only when ckCosts is checked; otherwise they stay
                    ' empty as well as hidden.
                    If ckCosts.Checked = True Then
                        cell = rowMaster.CreateCell(7)
                        cell.CellStyle = style4c
                        cell.SetCellValue(FormatRound(tmpTBA001.Rows(j)("平均成本"), False, False))
                        cell = rowMaster.CreateCell(8)
                        cell.CellStyle = style4c
                        cell.SetCellValue(FormatRound(tmpTBA001.Rows(j)("毛利"), False, False))
                        ' The margin rate is 毛利 / 金額 as a fraction; for example, 30 / 120 = 0.25,
                        ' which shows as 25.00%. A zero amount writes 0 instead, because Double
                        ' division by zero gives Infinity or NaN rather than raising an error.
                        If CDBL_X(tmpTBA001.Rows(j)("金額") & "") = 0 Then
                            cell = rowMaster.CreateCell(9)
                            cell.CellStyle = style10
                            cell.SetCellValue(0)
                        Else
                            cell = rowMaster.CreateCell(9)
                            cell.CellStyle = style10
                            cell.SetCellValue(CDBL_X(tmpTBA001.Rows(j)("毛利") & "") / CDBL_X(tmpTBA001.Rows(j)("金額") & ""))
                        End If

                    End If

                    '只有需列量與建議才多秀出量差
                    Dim nCol As Integer = 10
                    ' nCol packs the columns the same way ncolNo does in the header, so each value
                    ' lands under its heading; the two blocks and colMaxindex must change
                    ' together.
                    If ComboC45.SelectedValue <> "3" Then

                        '量差
                        cell = rowMaster.CreateCell(nCol)
                        ' 量差 shows 差額 only when it is negative and 0 otherwise, while 庫存-訂購 always
                        ' shows 差額, in red when negative. Example: 差額 -4 gives -4 in both columns;
                        ' 差額 6 gives 0 and 6. 差額 is compared to 0 directly, so it has to hold a
                        ' number.
                        If tmpTBA001.Rows(j)("差額") < 0 Then               '量差合計 
                            cell.CellStyle = style7
                            cell.SetCellValue(FormatRound(tmpTBA001.Rows(j)("差額"), False, False))
                        Else
                            cell.CellStyle = style4c
                            cell.SetCellValue(FormatRound("0", False, False))
                        End If
                        nCol = nCol + 1

                        '庫存-需列
                        cell = rowMaster.CreateCell(nCol)
                        If tmpTBA001.Rows(j)("差額") < 0 Then               '庫存-需列 
                            cell.CellStyle = style7
                            cell.SetCellValue(FormatRound(tmpTBA001.Rows(j)("差額"), False, False))
                        Else
                            cell.CellStyle = style4c
                            cell.SetCellValue(FormatRound(tmpTBA001.Rows(j)("差額"), False, False))
                        End If

                        If ckBuy.Checked Then
                            cell = rowMaster.CreateCell(nCol + 1)
                            cell.CellStyle = style4c
                            cell.SetCellValue(FormatRound(tmpTBA001.Rows(j)("採購未到"), False, False))  '邊線(格)
                            nCol = nCol + 1
                        End If

                        If ckstand.Checked Then
                            cell = rowMaster.CreateCell(nCol + 1)
                            cell.CellStyle = style4
                            cell.SetCellValue(Fun_App10.Trim(tmpTBA001.Rows(j)("架位") & ""))  '邊線(格)
                            nCol = nCol + 1
                        End If

                        If ckTip.Checked Then
                            cell = rowMaster.CreateCell(nCol + 1)
                            cell.CellStyle = style4
                            ' WrapText is set on the style object, which every cell using style4
                            ' shares. From the first such row on, barcode, name and 架位 cells wrap
                            ' as well.
                            cell.CellStyle.WrapText = True
                            cell.SetCellValue(tmpTBA001.Rows(j)("商品備註") & "")  '邊線(格)
                        End If
                    Else
                        '庫存-需列
                        cell = rowMaster.CreateCell(nCol)
                        ' For ComboC45 "3" there is no 量差 column, so 庫存-訂購 takes column 10. Here
                        ' 採購未到 is written as the raw value, without FormatRound.
                        If tmpTBA001.Rows(j)("差額") < 0 Then               '庫存-需列 
                            cell.CellStyle = style7
                            cell.SetCellValue(FormatRound(tmpTBA001.Rows(j)("差額"), False, False))
                        Else
                            cell.CellStyle = style4c
                            cell.SetCellValue(FormatRound(tmpTBA001.Rows(j)("差額"), False, False))
                        End If

                        If ckBuy.Checked Then
                            cell = rowMaster.CreateCell(nCol + 1)
                            cell.CellStyle = style4c
                            cell.SetCellValue(tmpTBA001.Rows(j)("採購未到"))  '邊線(格)
                            nCol = nCol + 1
                        End If

                        If ckstand.Checked Then
                            cell = rowMaster.CreateCell(nCol + 1)
                            cell.CellStyle = style4
                            cell.SetCellValue(Fun_App10.Trim(tmpTBA001.Rows(j)("架位") & ""))  '邊線(格)
                            nCol = nCol + 1
                        End If

                        If ckTip.Checked Then
                            cell = rowMaster.CreateCell(nCol + 1)
                            cell.CellStyle = style4
                            cell.SetCellValue(tmpTBA001.Rows(j)("商品備註") & "")  '邊線(格)
                        End If
                    End If

                    ' Each written record adds to both the page sums and the grand sums. The jumps
                    ' to NextPage skip this point, so a retried record is added only when it is
                    ' written.
                    Qty2 = Qty2 + tmpTBA001.Rows(j)("訂單數量")
                    Qty1 = Qty1 + tmpTBA001.Rows(j)("訂單數量")
                    Qty4 = Qty4 + tmpTBA001.Rows(j)("金額")
                    Qty3 = Qty3 + tmpTBA001.Rows(j)("金額")
                    ' Each data row uses one line unit; a picture row's five extra units were
                    ' already taken from nMaxLine.
                    nLines1 = nLines1 + 1                                          '行數加一
                    ydpos = ydpos + 1
                    ' The next row is created in advance, so rowMaster always points at an empty
                    ' row for the next record, subtotal or total.
                    rowMaster = sheet1.CreateRow(ydpos)
                    rowMaster.HeightInPoints = 17
                    ProgressBar1.Value += 1

                    '--------------------------------------------------------------------------------------------------------------------'
                    If nLines1 < nMaxLine Then
                        If j = tmpTBA001.Rows.Count - 1 Then '最後一筆, 補空行到頁底後出小計
                            If nMaxLine - nLines1 > 0 Then
                                ' Example: ydpos 20, nLines1 15 and nMaxLine 42 give nLines2 = 47.
                                ' Rows 20 to 47 are created anew, and the subtotal goes on row 47.
                                nLines2 = ydpos + (nMaxLine - nLines1)
                                For nRow As Integer = ydpos To nLines2
                                    rowMaster = sheet1.CreateRow(nRow)
                                    rowMaster.HeightInPoints = 17
                                Next
                                ydpos = nLines2

                                ' The subtotal row holds the page quantity in column 3 and the
                                ' page amount in column 5. The top-border style goes on every
                                ' column up to colMaxindex so the rule runs across the whole
                                ' table.
                                cell = rowMaster.CreateCell(0)
                                cell.CellStyle = style4d
                                cell.SetCellValue(fw("小  計:"))

                                cell = rowMaster.CreateCell(1)
                                cell.CellStyle = style4d
                                cell = rowMaster.CreateCell(2)
                                cell.CellStyle = style4d
                                cell = rowMaster.CreateCell(3)
                                cell.CellStyle = style4d
                                cell.SetCellValue(FormatRound(Qty1, False, False))
                                cell = rowMaster.CreateCell(4)
                                cell.CellStyle = style4d
                                cell = rowMaster.CreateCell(5)
                                cell.CellStyle = style4d
                                cell.SetCellValue(FormatRound(Qty3, False, False))

                                For col As Integer = 6 To colMaxindex
                                    cell = rowMaster.CreateCell(col)
                                    cell.CellStyle = style4d
                                Next

                                ydpos = ydpos + 1
                                rowMaster = sheet1.CreateRow(ydpos)
                                rowMaster.HeightInPoints = 17
                            Else
                                cell = rowMaster.CreateCell(0)
                                cell.CellStyle = style4d
                                cell.SetCellValue(fw("小  計:"))

                                cell = rowMaster.CreateCell(1)
                                cell.CellStyle = style4d
                                cell = rowMaster.CreateCell(2)
                                cell.CellStyle = style4d
                                cell = rowMaster.CreateCell(3)
                                cell.CellStyle = style4d
                                cell.SetCellValue(FormatRound(Qty1, False, False))
                                cell = rowMaster.CreateCell(4)
                                cell.CellStyle = style4d
                                cell = rowMaster.CreateCell(5)
                                cell.CellStyle = style4d
                                cell.SetCellValue(FormatRound(Qty3, False, False))

                                For col As Integer = 6 To colMaxindex
                                    cell = rowMaster.CreateCell(col)
                                    cell.CellStyle = style4d
                                Next

                                ydpos = ydpos + 1
                                rowMaster = sheet1.CreateRow(ydpos)
                                rowMaster.HeightInPoints = 17
                            End If
                        End If
                        Continue For
                    End If

' Control reaches this point after a record brings nLines1 up to nMaxLine, or by a jump from a
' picture record that did not fit. bFirstFlag makes the next pass write a new header, which also
' resets the page sums.
NextPage:
                    '換頁
                    bFirstFlag = True
                    ' At a page end before the last record, the subtotal is followed by one spare
                    ' blank row before the next header. On the last record only the row for the
                    ' grand total follows.
                    If j <> tmpTBA001.Rows.Count - 1 Then
                        cell = rowMaster.CreateCell(0)
                        cell.CellStyle = style4d
                        cell.SetCellValue(fw("小  計:"))

                        cell = rowMaster.CreateCell(1)
                        cell.CellStyle = style4d
                        cell = rowMaster.CreateCell(2)
                        cell.CellStyle = style4d
                        cell = rowMaster.CreateCell(3)
                        cell.CellStyle = style4d
                        cell.SetCellValue(FormatRound(Qty1, False, False))
                        cell = rowMaster.CreateCell(4)
                        cell.CellStyle = style4d
                        cell = rowMaster.CreateCell(5)
                        cell.CellStyle = style4d
                        cell.SetCellValue(FormatRound(Qty3, False, False))

                        For col As Integer = 6 To colMaxindex
                            cell = rowMaster.CreateCell(col)
                            cell.CellStyle = style4d
                        Next

                        ydpos = ydpos + 1
                        rowMaster = sheet1.CreateRow(ydpos)
                        rowMaster.HeightInPoints = 17
                        ydpos = ydpos + 1
                        rowMaster = sheet1.CreateRow(ydpos)
                        rowMaster.HeightInPoints = 17
                    Else
                        cell = rowMaster.CreateCell(0)
                        cell.CellStyle = style4d
                        cell.SetCellValue(fw("小  計:"))

                        cell = rowMaster.CreateCell(1)
                        cell.CellStyle = style4d
                        cell = rowMaster.CreateCell(2)
                        cell.CellStyle = style4d
                        cell = rowMaster.CreateCell(3)
                        cell.CellStyle = style4d
                        cell.SetCellValue(FormatRound(Qty1, False, False))
                        cell = rowMaster.CreateCell(4)
                        cell.CellStyle = style4d
                        cell = rowMaster.CreateCell(5)
                        cell.CellStyle = style4d
                        cell.SetCellValue(FormatRound(Qty3, False, False))

                        For col As Integer = 6 To colMaxindex
                            cell = rowMaster.CreateCell(col)
                            cell.CellStyle = style4d
                        Next

                        ydpos = ydpos + 1
                        rowMaster = sheet1.CreateRow(ydpos)
                        rowMaster.HeightInPoints = 17
                    End If

                Next

                ' The DataTable is emptied once the loop is done; it is disposed in the outer
                ' Finally, which also covers the error paths.
                tmpTBA001.Clear()
                tmpTBA001.Reset()
                '合計-------------------------------------------------------------------------------------------------------------
                cell = rowMaster.CreateCell(0)
                cell.CellStyle = style4e
                cell.SetCellValue(fw("合  計:"))

                cell = rowMaster.CreateCell(1)
                cell.CellStyle = style4e
                cell = rowMaster.CreateCell(2)
                cell.CellStyle = style4e
                cell = rowMaster.CreateCell(3)
                cell.CellStyle = style4e
                cell.SetCellValue(FormatRound(Qty2, False, False))
                cell = rowMaster.CreateCell(4)
                cell.CellStyle = style4e
                cell = rowMaster.CreateCell(5)
                cell.CellStyle = style4e
                cell.SetCellValue(FormatRound(Qty4, False, False))

                For col As Integer = 6 To colMaxindex
                    cell = rowMaster.CreateCell(col)
                    cell.CellStyle = style4e
                Next

                ydpos = ydpos + 1
                rowMaster = sheet1.CreateRow(ydpos)
                rowMaster.HeightInPoints = 17

                ' showmsg1 is set in the loop when an order quantity exceeds stock; the legend
                ' under the totals explains the red quantities.
                If showmsg1 Then
                    cell = rowMaster.CreateCell(3)
                    cell.CellStyle = style7
                    cell.SetCellValue(fw("( 紅字 = 目前庫存 < 訂單量 )"))
                End If

                bFirstFlag = True
                '-------------------------------------------------------------------------------------------------------------

                '商品資料表
                sheet1.PrintSetup.PaperSize = 9  'A4
                sheet1.PrintSetup.Landscape = False
                sheet1.VerticallyCenter = False '垂直置中
                sheet1.HorizontallyCenter = True  '水平置中
                ' FitToPage is False, so Excel ignores the fit width and height set here and
                ' prints at the 100 percent scale. Paper size 9 is A4 in Excel's numbering.
                sheet1.PrintSetup.FitWidth = 1  '調整為1頁寬
                sheet1.PrintSetup.FitHeight = 1  '調整為1頁高 
                sheet1.FitToPage = False
                sheet1.PrintSetup.Scale = 100  '列印比例
                sheet1.DisplayGridlines = True '畫格線與否
                sheet1.IsPrintGridlines = False  '列印格線與否
                '設定邊界
                sheet1.SetMargin(MarginType.TopMargin, 0.3)     '上
                ' NPOI margins are in inches, so all four sides get 0.3 inch.
                sheet1.SetMargin(MarginType.LeftMargin, 0.3)     '左
                sheet1.SetMargin(MarginType.RightMargin, 0.3)     '右
                sheet1.SetMargin(MarginType.BottomMargin, 0.3)     '下
                '---------------------------------------------------------------------------------------------
                '設定欄寬
                sheet1.SetColumnWidth(0, 12 * 256)
                ' Widths are in 1/256 of a character, so 24 * 256 is 24 characters. Columns 7 to 9
                ' keep the widths set from ckCosts earlier.
                sheet1.SetColumnWidth(1, 24 * 256)

                sheet1.SetColumnWidth(3, 8 * 256)
                sheet1.SetColumnWidth(2, 7 * 256)
                sheet1.SetColumnWidth(4, 9 * 256)
                sheet1.SetColumnWidth(5, 9 * 256)
                sheet1.SetColumnWidth(6, 8 * 256)


                sheet1.SetColumnWidth(10, 8 * 256)
                sheet1.SetColumnWidth(11, 13 * 256)
                sheet1.SetColumnWidth(12, 8 * 256)
                sheet1.SetColumnWidth(13, 40 * 256)
                sheet1.SetColumnWidth(14, 40 * 256)
                ' When ckPrice is unchecked, the price, discount and amount columns 2, 4 and 5 get
                ' width 0, overriding the widths just set; their values stay in the cells.
                If ckPrice.Checked = True Then
                    sheet1.SetColumnWidth(2, 7 * 256)
                    sheet1.SetColumnWidth(4, 9 * 256)
                    sheet1.SetColumnWidth(5, 9 * 256)
                Else
                    sheet1.SetColumnWidth(2, 0)
                    sheet1.SetColumnWidth(4, 0)
                    sheet1.SetColumnWidth(5, 0)
                End If
                '---------------------------------------------------------------------------------------------

                '寫到Stream
                book.Write(msNpoi)
                msNpoi.Flush()
                msNpoi.Position = 0
                ' Position is reset before ToArray, which copies the whole buffer no matter where
                ' Position stands.
                Dim ms As Byte() = msNpoi.ToArray()

                ' The file name is the current time down to the millisecond under Apppath\TEMP, so
                ' repeated clicks write separate files. The TEMP folder must already exist, or
                ' FileStream throws and the outer Catch reports it.
                Dim tmpFileNm As String = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))

                ' FileMode.Create replaces any file with the same name, and the stream is closed
                ' before the path is passed on.
                Dim fs As New FileStream(tmpFileNm, FileMode.Create)
                fs.Write(ms, 0, ms.Length)
                fs.Flush()
                fs.Close()

                Dim S2 As String = ""
                ' pub_open_prnExcel gets the written file's path; a False result raises its
                ' message from S2.
                If Not pub_open_prnExcel(X1, tmpFileNm, S2) Then
                    Err.Description = S2
                    Err.Raise(1)
                End If
            Catch ex As Exception
                ' Err holds the caught exception's details here, so raising again passes its
                ' message on to the outer Catch and ShowMsg.
                Err.Description = Err.Description
                Err.Raise(1)
            Finally
                ' This block runs even when building the sheet failed. Column B of X1 gets width
                ' 19 when ckBuy is checked and 30 otherwise.
                If ckBuy.Checked Then
                    X1.Columns("B:B").ColumnWidth = 19
                Else
                    X1.Columns("B:B").ColumnWidth = 30
                End If
            End Try

        Catch ex As Exception
            ' ShowMsg is the one place where any error from this handler is reported to the user.
            ShowMsg(Me, ex, Err, "", True)

        Finally
            ' The temporary tables are dropped whether or not the report succeeded, matching the
            ' drops before CreateTemp.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnItemOrderMoth"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnIOM_170921"), 0, False, "")

            ' These lines restore the buttons and the progress bar that were changed at the start,
            ' on success and on failure alike.
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            tmpTBA001.Dispose()
            GC.Collect()

        End Try
    End Sub


End Class
