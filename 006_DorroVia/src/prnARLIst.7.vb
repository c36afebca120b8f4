' Builds an old-format (.xls) Excel workbook with NPOI that lists each customer in sdtRS with
' every document, the document's item lines, a total line per document and a grand total per
' customer. It then saves the workbook under the application's TEMP folder and passes the file to
' pub_open_prnExcel to open. Customer and document rows come from sdtRS, and the item lines for
' each document are looked up in dt by matching DataFrom and 單號. Checkboxes, date boxes, ComType,
' rbC04 and TxtC308 on the form decide which labels, note lines, columns and page layout appear.
' Each customer block ends with a page break, so each customer prints on its own page.
Imports MessagingToolkit.QRCode.Codec
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.ComponentModel

Imports System.IO
Imports NPOI
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports NPOI.POIFS
Imports System.Runtime.InteropServices.Marshal
Imports NPOI.SS.Util
Imports NPOI.SS
Imports System.Drawing.Imaging
Imports System.Web

Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form

    '指定顧客開啟EXCEL檔
    Private Sub open_excel_cus_new3(ByRef sdtRS As DataTable, ByRef cTitle1 As String, ByRef cTitle As String,
                                    ByVal dt As DataTable, ByRef reffineName As String)
        ' mkt_ClsName holds the 顧客編號 of the block being written, and comparing each row against it
        ' makes the outer loop act only once per customer.
        Dim mkt_ClsName As String
        ' Slots 6 to 11 gather one customer's totals for sheet columns 8 to 13; the other slots
        ' stay zero.
        Dim TSumAry(12) As Double
        Dim pay As String
        Dim strTmp As String = ""
        Dim strTmp1 As String = ""
        Dim strTmp2 As String = ""
        Dim strTmp3 As String = ""
        Dim Pspay As String = ""
        ' first_F is set again at each new customer, so the header block is written once, just
        ' before that customer's first document.
        Dim first_F As Boolean = True
        Dim tx1 As String = ""
        Dim dtx As DataTable = New DataTable
        Dim sItem As String
        Dim tx2 As String

        mkt_ClsName = ""
        ' reffineName is cleared here and never set again, so the caller always gets an empty
        ' string back.
        reffineName = ""

        Try
            Dim iCount As Integer = 0
            ' intSpCnt is the last column index, so a full-width row covers columns 0 to 13, which
            ' is 14 cells.
            Dim intSpCnt As Integer = 13
            Dim wbook As HSSFWorkbook = New HSSFWorkbook()
            Dim MemoryIO As MemoryStream = New MemoryStream()
            ' All customers go onto this one sheet. iCount is the index of the next row to write
            ' and moves forward, except for one step back, and page breaks keep the customers
            ' apart.
            Dim sheet1 As HSSFSheet = wbook.CreateSheet()
            Dim dataformat As HSSFDataFormat

            Dim font10 As HSSFFont = wbook.CreateFont()
            Dim font10b As HSSFFont = wbook.CreateFont()
            Dim font12b As HSSFFont = wbook.CreateFont()
            Dim font14b As HSSFFont = wbook.CreateFont()
            fun_excel_font(font10, 10, False, 0)
            fun_excel_font(font10b, 10, True, 0)
            fun_excel_font(font12b, 12, True, 0)
            fun_excel_font(font14b, 14, True, 0)

            ' Styles are shared workbook objects. Changing a property through one cell's
            ' CellStyle, as is done later for WrapText, changes it for every cell that uses the
            ' same style.
            Dim stlFSdata_bc As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlTitle_bc As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlFSdata_rs2 As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlDataD As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlTitle As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlTitle_ls As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlTitle_rs As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlData As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlFSdata_DF As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlDataR As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlFSdata_bc1 As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlDataC0 As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlDataD_Bd As HSSFCellStyle = wbook.CreateCellStyle()
            Dim stlFSdata_rs As HSSFCellStyle = wbook.CreateCellStyle()

            dataformat = wbook.CreateDataFormat()

            stlTitle.VerticalAlignment = VerticalAlignment.CENTER
            stlTitle.Alignment = HorizontalAlignment.CENTER
            stlTitle.SetFont(font12b)

            stlTitle_ls.VerticalAlignment = VerticalAlignment.CENTER
            stlTitle_ls.Alignment = HorizontalAlignment.LEFT
            stlTitle_ls.SetFont(font10b)

            stlTitle_rs.VerticalAlignment = VerticalAlignment.CENTER
            stlTitle_rs.Alignment = HorizontalAlignment.RIGHT
            stlTitle_rs.SetFont(font10b)

            stlTitle_bc.BorderTop = BorderStyle.THIN
            stlTitle_bc.BorderBottom = BorderStyle.THIN
            stlTitle_bc.VerticalAlignment = VerticalAlignment.CENTER
            stlTitle_bc.Alignment = HorizontalAlignment.CENTER
            stlTitle_bc.SetFont(font10b)

            stlFSdata_rs2.BorderTop = BorderStyle.THIN
            stlFSdata_rs2.VerticalAlignment = VerticalAlignment.CENTER
            stlFSdata_rs2.Alignment = HorizontalAlignment.CENTER
            stlFSdata_rs2.SetFont(font10b)

            stlDataD.VerticalAlignment = VerticalAlignment.CENTER
            stlDataD.Alignment = HorizontalAlignment.LEFT
            stlDataD.SetFont(font10b)

            stlFSdata_bc.VerticalAlignment = VerticalAlignment.CENTER
            stlFSdata_bc.Alignment = HorizontalAlignment.CENTER
            stlFSdata_bc.SetFont(font10)

            stlFSdata_DF.VerticalAlignment = VerticalAlignment.CENTER
            stlFSdata_DF.Alignment = HorizontalAlignment.LEFT
            stlFSdata_DF.SetFont(font10)

            stlFSdata_bc1.VerticalAlignment = VerticalAlignment.CENTER
            stlFSdata_bc1.Alignment = HorizontalAlignment.LEFT
            stlFSdata_bc1.WrapText = True
            stlFSdata_bc1.SetFont(font10)

            stlDataR.VerticalAlignment = VerticalAlignment.CENTER
            stlDataR.Alignment = HorizontalAlignment.RIGHT
            stlDataR.SetFont(font10)

            stlDataC0.VerticalAlignment = VerticalAlignment.CENTER
            stlDataC0.Alignment = HorizontalAlignment.CENTER
            stlDataC0.SetFont(font10)
            ' FormatData() gives the number format for this centred data style and for the
            ' grand-total style below.
            stlDataC0.DataFormat = dataformat.GetFormat(FormatData())

            stlFSdata_rs.BorderTop = BorderStyle.THIN
            stlFSdata_rs.VerticalAlignment = VerticalAlignment.CENTER
            stlFSdata_rs.Alignment = HorizontalAlignment.CENTER
            stlFSdata_rs.SetFont(font10b)
            stlFSdata_rs.DataFormat = dataformat.GetFormat(FormatData())

            Dim rowH As HSSFRow = sheet1.CreateRow(iCount)
            Dim oCell As HSSFCell
            Dim sTx As String = ""

            Dim bItms As Boolean = False
            ' When any of the column-hiding options is ticked, bItms switches to shorter customer
            ' labels and narrower column widths further down.
            If CheckCol_單價.Checked = True Or CheckCol_折數.Checked = True Or CheckCol_應退.Checked = True Or
                CheckCol_應收未清.Checked = True Or CheckCol_應退已清.Checked = True Then
                bItms = True
            End If

            Dim IsNum1 As Double = 0
            Dim IsNum2 As Double = 0
            ' Sorting a copy by 顧客編號 keeps each customer's rows together, which the change test
            ' below depends on. The copy also stays whole while sdtRS is cleared and reassigned
            ' inside the loop.
            dtx = sdtRS.AsEnumerable().OrderBy(Function(x) x("顧客編號")).CopyToDataTable()
            For Each drj In dtx.Rows

                ' These totals are reset on every outer row, but they are only filled and read
                ' inside the block for a new customer, so each customer starts from zero.
                TSumAry(6) = 0 : TSumAry(7) = 0
                TSumAry(8) = 0 : TSumAry(9) = 0
                TSumAry(10) = 0 : TSumAry(11) = 0

                ' Only a customer's first row enters this block, and the block handles all of that
                ' customer's rows at once; the customer's later outer rows do nothing.
                If mkt_ClsName <> drj("顧客編號").ToString.Trim Then
                    Dim mkt_UnitNO As String
                    Dim mkt_UnitName As String
                    mkt_ClsName = drj("顧客編號").ToString.Trim
                    first_F = True
                    ' On the first customer this empties the table the caller passed in. Because
                    ' sdtRS is ByRef, the caller's variable ends up pointing at the last
                    ' customer's filtered table.
                    sdtRS.Clear()
                    ' The second OrderBy becomes the main key, so rows come out ordered by 單號 and
                    ' then DataFrom. LINQ ordering is stable, so rows with the same pair keep
                    ' their 日期 order.
                    sdtRS = dtx.AsEnumerable().Where(Function(x) x("顧客編號") = mkt_ClsName).OrderBy(Function(x) x("日期")).OrderBy(Function(x) x("單號")).ThenBy(Function(x) x("DataFrom")).CopyToDataTable()
                    mkt_UnitNO = ""
                    mkt_UnitName = ""

                    For Each rs As DataRow In sdtRS.Rows()

                        If first_F Then
                            ' Cells 0 to 13 are created first so that GetCell returns a cell for
                            ' any column of this row.
                            For ii As Integer = 0 To intSpCnt
                                oCell = rowH.CreateCell(ii)
                            Next

                            oCell = rowH.GetCell(0)
                            oCell.CellStyle = stlTitle
                            oCell.SetCellValue(cTitle1)
                            ' Called with the row span from column 0 to intSpCnt, the same span
                            ' the second title row uses.
                            setCellDataType(sheet1, iCount, 0, iCount, intSpCnt)
                            iCount = iCount + 1
                            rowH = sheet1.CreateRow(iCount)

                            For ii As Integer = 0 To intSpCnt
                                oCell = rowH.CreateCell(ii)
                            Next
                            oCell = rowH.GetCell(0)
                            oCell.CellStyle = stlTitle
                            oCell.SetCellValue(cTitle)
                            setCellDataType(sheet1, iCount, 0, iCount, intSpCnt)
                            iCount = iCount + 1
                            rowH = sheet1.CreateRow(iCount)

                            For ii As Integer = 0 To intSpCnt
                                oCell = rowH.CreateCell(ii)
                            Next

                            oCell = rowH.GetCell(0)
                            oCell.CellStyle = stlTitle_rs
                            ' The shorter label is used when bItms is set, because column 0 is
                            ' narrowed in that case.
                            If bItms = True Then
                                oCell.SetCellValue("顧客:")
                            Else
                                oCell.SetCellValue("顧客名稱:")
                            End If

                            ' 統編 and 抬頭 are added only when they are not blank, so a customer with
                            ' neither shows just the bracketed id followed by the name.
                            sTx = "[" & rs("顧客編號").ToString.Trim & "]" & rs("顧客名稱").ToString.Trim
                            If Trim(rs("統編")) <> "" Then
                                sTx = sTx & " 統編:" & Trim(rs("統編"))
                            End If

                            If Trim(rs("抬頭")) <> "" Then
                                sTx = sTx & " 抬頭:" & Trim(rs("抬頭"))
                            End If
                            oCell = rowH.GetCell(1)
                            oCell.CellStyle = stlTitle_ls
                            oCell.SetCellValue(sTx)
                            setCellDataType(sheet1, iCount, 1, iCount, intSpCnt - 1)
                            iCount = iCount + 1
                            rowH = sheet1.CreateRow(iCount)

                            For ii As Integer = 0 To intSpCnt
                                oCell = rowH.CreateCell(ii)
                            Next

                            oCell = rowH.GetCell(0)
                            oCell.CellStyle = stlTitle_rs
                            If bItms = True Then
                                oCell.SetCellValue("聯絡:")
                            Else
                                oCell.SetCellValue("聯絡資訊:")
                            End If

                            oCell = rowH.GetCell(1)
                            oCell.CellStyle = stlTitle_ls
                            sTx = ""
                            ' Each phone part is added only when it is not blank; when both are
                            ' blank the cell holds an empty string.
                            If Trim(rs("cellphone1")) <> "" Then
                                sTx = sTx & "(電話)" & Trim(rs("cellphone1"))
                            End If

                            If Trim(rs("cellphone2")) <> "" Then
                                sTx = sTx & "(手機)" & Trim(rs("cellphone2"))
                            End If

                            oCell.SetCellValue(sTx)
                            setCellDataType(sheet1, iCount, 1, iCount, intSpCnt - 1)

                            iCount = iCount + 1
                            rowH = sheet1.CreateRow(iCount)

                            For ii As Integer = 0 To intSpCnt
                                oCell = rowH.CreateCell(ii)
                            Next

                            oCell = rowH.GetCell(0)
                            oCell.CellStyle = stlTitle_rs
                            oCell.SetCellValue("地址:")
                            oCell = rowH.GetCell(1)
                            oCell.CellStyle = stlTitle_ls
                            oCell.SetCellValue(rs("Address").ToString.Trim)
                            ' The address covers columns 1 to 4 and the fax covers 9 to 13 on the
                            ' same row.
                            setCellDataType(sheet1, iCount, 1, iCount, 4)

                            oCell = rowH.GetCell(8)
                            oCell.CellStyle = stlTitle_rs
                            oCell.SetCellValue("傳真:")
                            oCell = rowH.GetCell(9)
                            oCell.CellStyle = stlTitle_ls
                            oCell.SetCellValue(rs("傳真").ToString.Trim)
                            setCellDataType(sheet1, iCount, 9, iCount, 13)

                            iCount = iCount + 1
                            rowH = sheet1.CreateRow(iCount)

                            For ii As Integer = 0 To intSpCnt
                                oCell = rowH.CreateCell(ii)
                            Next

                            ' When CheckBox1 is ticked the date range is left off, so this row
                            ' carries only the print date.
                            If CheckBox1.Checked = False Then
                                oCell = rowH.GetCell(0)
                                oCell.CellStyle = stlTitle_rs
                                oCell.SetCellValue("日期:")
                                oCell = rowH.GetCell(1)
                                oCell.CellStyle = stlTitle_ls
                                oCell.SetCellValue(TxtDay1.Text + " ~ " + TxtDay2.Text)
                                setCellDataType(sheet1, iCount, 1, iCount, 4)
                            End If
                            oCell = rowH.GetCell(8)
                            oCell.CellStyle = stlTitle_rs
                            oCell.SetCellValue("列印日期:")
                            oCell = rowH.GetCell(9)
                            oCell.CellStyle = stlTitle_ls
                            oCell.SetCellValue(Cdays())
                            setCellDataType(sheet1, iCount, 9, iCount, 13)

                            iCount = iCount + 1
                            rowH = sheet1.CreateRow(iCount)

                            For ii As Integer = 0 To intSpCnt
                                oCell = rowH.CreateCell(ii)
                            Next

                            ' A height of 29 points gives room for the two-line headings in
                            ' columns 8 to 13.
                            rowH.HeightInPoints = 29

                            pay = fw("日期")
                            oCell = rowH.GetCell(0)
                            oCell.CellStyle = stlTitle_bc
                            oCell.SetCellValue(pay)

                            pay = fw("單號")
                            oCell = rowH.GetCell(1)
                            oCell.CellStyle = stlTitle_bc
                            oCell.SetCellValue(pay)

                            pay = fw("單別")
                            oCell = rowH.GetCell(2)
                            oCell.CellStyle = stlTitle_bc
                            oCell.SetCellValue(pay)

                            pay = fw("商品名稱")
                            oCell = rowH.GetCell(3)
                            oCell.CellStyle = stlTitle_bc
                            oCell.SetCellValue(pay)

                            pay = fw("數量")
                            oCell = rowH.GetCell(4)
                            oCell.CellStyle = stlTitle_bc
                            oCell.SetCellValue(pay)

                            pay = fw("單價")
                            oCell = rowH.GetCell(5)
                            oCell.CellStyle = stlTitle_bc
                            oCell.SetCellValue(pay)

                            pay = fw("折數")
                            oCell = rowH.GetCell(6)
                            oCell.CellStyle = stlTitle_bc
                            oCell.SetCellValue(pay)

                            pay = fw("金額")
                            oCell = rowH.GetCell(7)
                            oCell.CellStyle = stlTitle_bc
                            oCell.SetCellValue(pay)

                            ' The receivable heading shows ComType's text only when a type is
                            ' selected, rbC04 is checked and the value is not 00003. In every
                            ' other case it uses the default two-line heading.
                            If ComType.SelectedValue <> "" And rbC04.Checked Then
                                If ComType.SelectedValue = "00003" Then
                                    pay = fw("應收") & vbCrLf & fw("帳款")
                                Else
                                    pay = fw("應收 ") & vbCrLf & ComType.Text.Trim
                                End If
                            Else
                                pay = fw("應收") & vbCrLf & fw("帳款")
                            End If
                            oCell = rowH.GetCell(8)
                            oCell.CellStyle = stlTitle_bc
                            ' Setting WrapText through the cell changes stlTitle_bc itself, so
                            ' every header cell using that style wraps, and each vbCrLf splits a
                            ' heading over two lines.
                            oCell.CellStyle.WrapText = True
                            oCell.SetCellValue(pay)

                            pay = fw("應退") & vbCrLf & fw("帳款")
                            oCell = rowH.GetCell(9)
                            oCell.CellStyle = stlTitle_bc
                            oCell.CellStyle.WrapText = True
                            oCell.SetCellValue(pay)

                            pay = fw("應收") & vbCrLf & fw("已結清")
                            oCell = rowH.GetCell(10)
                            oCell.CellStyle = stlTitle_bc
                            oCell.CellStyle.WrapText = True
                            oCell.SetCellValue(pay)

                            pay = fw("應收") & vbCrLf & fw("未結清")
                            oCell = rowH.GetCell(11)
                            oCell.CellStyle = stlTitle_bc
                            oCell.CellStyle.WrapText = True
                            oCell.SetCellValue(pay)

                            pay = fw("應退") & vbCrLf & fw("已結清")
                            oCell = rowH.GetCell(12)
                            oCell.CellStyle = stlTitle_bc
                            oCell.CellStyle.WrapText = True
                            oCell.SetCellValue(pay)

                            pay = fw("應退") & vbCrLf & fw("未結清")
                            oCell = rowH.GetCell(13)
                            oCell.CellStyle = stlTitle_bc
                            oCell.CellStyle.WrapText = True
                            oCell.SetCellValue(pay)

                            iCount = iCount + 1
                            rowH = sheet1.CreateRow(iCount)

                            ' Clearing the flag here stops this customer's later documents from
                            ' repeating the header.
                            first_F = False

                        End If

                        ' Date, number and type are written only when 單號 or DataFrom differs from
                        ' the previous document's values.
                        If mkt_UnitNO <> rs("單號").ToString.Trim Or mkt_UnitName <> rs("DataFrom").ToString.Trim Then
                            mkt_UnitNO = rs("單號").ToString.Trim
                            mkt_UnitName = rs("DataFrom").ToString.Trim
                            oCell = rowH.CreateCell(0)
                            oCell.CellStyle = stlFSdata_bc
                            oCell.SetCellValue(rs("日期").ToString.Trim)

                            oCell = rowH.CreateCell(1)
                            oCell.CellStyle = stlFSdata_bc
                            oCell.SetCellValue(rs("單號").ToString.Trim)

                            oCell = rowH.CreateCell(2)
                            oCell.CellStyle = stlFSdata_bc
                            ' DataFrom codes 0, 1, 3 and 5 map to type labels; any other value
                            ' leaves column 2 empty.
                            Select Case rs("DataFrom").ToString.Trim
                                Case "0"
                                    oCell.SetCellValue("銷售")
                                Case "1"
                                    oCell.SetCellValue("銷退")
                                Case "3"
                                    oCell.SetCellValue("訂金")
                                Case "5"
                                    oCell.SetCellValue("其他")
                            End Select


                        End If

                        sItem = ""

                        ' The item lines for the current document are every row in dt whose
                        ' DataFrom and 單號 match the values kept above. If none match, no item rows
                        ' are written and the four amounts stay "0".
                        Dim AMT As EnumerableRowCollection(Of DataRow) = dt.AsEnumerable().Where(Function(x) x("DataFrom").ToString.Trim = mkt_UnitName And x("單號").ToString.Trim = mkt_UnitNO)

                        ' These are reset for each document so that amounts from an earlier
                        ' document never carry over.
                        strTmp = CStr(0) : strTmp1 = CStr(0) : strTmp2 = CStr(0) : strTmp3 = CStr(0)
                        For Each row In AMT
                            If row("產品代號").ToString.Trim <> "" Then
                                ' The product code is shown in brackets before the name when it is
                                ' present; 組合品 details are added on a new line.
                                sItem = "[" & row("產品代號").ToString.Trim & "]" & row("產品名稱").ToString.Trim
                            Else
                                sItem = row("產品名稱").ToString.Trim
                            End If

                            If row("組合品").ToString.Trim <> "" Then
                                sItem = sItem & vbCrLf & "[組合商品:" & row("組合品").ToString.Trim & "]"
                            End If

                            oCell = rowH.CreateCell(3)
                            ' stlFSdata_bc1 wraps text, so the 組合品 line shows under the product
                            ' name.
                            oCell.CellStyle = stlFSdata_bc1
                            oCell.SetCellValue(sItem)

                            oCell = rowH.CreateCell(4)
                            oCell.CellStyle = stlFSdata_bc
                            oCell.SetCellValue(FormatRound(row("數量").ToString.Trim, False, False))

                            oCell = rowH.CreateCell(5)
                            oCell.CellStyle = stlFSdata_bc
                            oCell.SetCellValue(FormatRound(row("單價").ToString.Trim, False, False))

                            oCell = rowH.CreateCell(6)
                            oCell.CellStyle = stlFSdata_bc
                            ' The discount is shown as the rounded 折扣數 with a percent sign added.
                            oCell.SetCellValue(FormatRound(row("折扣數").ToString.Trim, False, False) + "%")

                            oCell = rowH.CreateCell(7)
                            oCell.CellStyle = stlFSdata_bc
                            oCell.SetCellValue(FormatRound(row("金額").ToString.Trim, False, False))

                            ' Each item row overwrites these four values, so after the loop they
                            ' hold the figures from the last matching item row.
                            strTmp = FormatRound(row("運費").ToString.Trim, False, False)
                            strTmp1 = FormatRound(row("折扣金額").ToString.Trim, False, False)
                            strTmp2 = FormatRound(row("未稅額").ToString.Trim, False, False)
                            strTmp3 = FormatRound(row("稅額").ToString.Trim, False, False)

                            ' Each item gets its own row. After the loop, rowH is a new empty row
                            ' just below the last item.
                            iCount = iCount + 1
                            rowH = sheet1.CreateRow(iCount)
                        Next

                        tx1 = ""
                        ' With ckpay2 ticked, freight is shown when it is nonzero. 總額折扣 is added
                        ' when the discount is nonzero and there is no freight, and also whenever
                        ' freight is nonzero.
                        If ckpay2.Checked = True Then
                            If CDBL_X(strTmp) <> 0 Then
                                tx1 = tx1 & fw("運費") & ":" & strTmp & " "
                            End If

                            If CDBL_X(strTmp1) <> 0 And CDBL_X(strTmp) = 0 Then
                                tx1 = tx1 & fw("總額折扣") & ":" & strTmp1 & " "
                            ElseIf CDBL_X(strTmp) <> 0 Or CDBL_X(strTmp) <> 0 Then
                                tx1 = tx1 & fw("總額折扣") & ":" & strTmp1 & " "
                            End If

                        End If

                        ' Returns (DataFrom "1") are subtracted and all other types are added. For
                        ' example, a sale with 未稅額 1000 and 稅額 50 followed by a return with 200
                        ' and 10 leaves IsNum1 at 800 and IsNum2 at 40.
                        If rs("DataFrom").ToString.Trim = "1" Then
                            IsNum1 = IsNum1 - CDBL_X(strTmp2)
                            IsNum2 = IsNum2 - CDBL_X(strTmp3)
                        Else
                            IsNum1 = IsNum1 + CDBL_X(strTmp2)
                            IsNum2 = IsNum2 + CDBL_X(strTmp3)
                        End If

                        ' 含稅額 is the sum of the two parts, so 未稅額 1000 and 稅額 50 give 1050.
                        If ckpay.Checked = True AndAlso CDBL_X(strTmp2) <> 0 Then
                            Pspay = Convert.ToString(CDBL_X(strTmp2) + CDBL_X(strTmp3))
                            tx1 = tx1 & fw("未稅額:") & strTmp2 & " "
                            tx1 = tx1 & fw(" 稅額:") & strTmp3 & " "
                            tx1 = tx1 & fw(" 含稅額:") & Pspay & " "
                        End If

                        If ckpay2.Checked = True Then
                            ' Stored-value amounts are labelled 儲值抵扣 for sales and 儲值退回 for
                            ' returns. Other types show nothing even when the amount is nonzero.
                            If CDBL_X(rs("儲值抵扣")) <> 0 Then
                                If rs("DataFrom").ToString.Trim = "0" Then
                                    tx1 = tx1 & fw("儲值抵扣") & ":" & FormatRound(rs("儲值抵扣").ToString.Trim, False, False)
                                ElseIf rs("DataFrom").ToString.Trim = "1" Then
                                    tx1 = tx1 & fw("儲值退回") & ":" & FormatRound(rs("儲值抵扣").ToString.Trim, False, False)
                                End If
                            End If
                        End If

                        ' The note line uses the empty row left after the items. When neither
                        ' option is ticked, stepping iCount back makes the total line reuse that
                        ' index, so no blank row appears before it.
                        If ckpay.Checked = True Or ckpay2.Checked = True Then
                            oCell = rowH.CreateCell(4)
                            oCell.CellStyle = stlFSdata_DF
                            oCell.SetCellValue(tx1)
                            setCellDataType(sheet1, iCount, 4, iCount, intSpCnt)
                        Else
                            iCount = iCount - 1
                        End If

                        ' A remark gets its own row, covering columns 3 to 13, only when ckPrnPs
                        ' is ticked and Ps is not blank.
                        If ckPrnPs.Checked = True Then
                            If Trim(rs("Ps") & "") <> "" Then
                                iCount = iCount + 1
                                rowH = sheet1.CreateRow(iCount)
                                tx1 = ""
                                tx1 = tx1 & "[備註]" & Trim(rs("Ps") & "")
                                oCell = rowH.CreateCell(3)
                                oCell.CellStyle = stlFSdata_DF
                                oCell.SetCellValue(tx1)
                                setCellDataType(sheet1, iCount, 3, iCount, intSpCnt)
                            End If
                        End If

                        ' The document's total line goes on a new row. Columns 3 to 7 carry only
                        ' the top border, with 總計 in column 7.
                        iCount = iCount + 1
                        rowH = sheet1.CreateRow(iCount)

                        oCell = rowH.CreateCell(3)
                        oCell.CellStyle = stlFSdata_rs2

                        oCell = rowH.CreateCell(4)
                        oCell.CellStyle = stlFSdata_rs2

                        oCell = rowH.CreateCell(5)
                        oCell.CellStyle = stlFSdata_rs2

                        oCell = rowH.CreateCell(6)
                        oCell.CellStyle = stlFSdata_rs2

                        oCell = rowH.CreateCell(7)
                        oCell.CellStyle = stlFSdata_rs2
                        oCell.SetCellValue("總計")

                        ' The document totals are read from the row's own 應收帳款 … 應退未結清 fields, not
                        ' summed from its item lines.
                        pay = CDBL_X(rs("應收帳款"))
                        oCell = rowH.CreateCell(8)
                        oCell.CellStyle = stlFSdata_rs2
                        oCell.SetCellValue(FormatRound(pay, False, False))

                        pay = CDBL_X(rs("應退帳款"))
                        oCell = rowH.CreateCell(9)
                        oCell.CellStyle = stlFSdata_rs2
                        oCell.SetCellValue(FormatRound(pay, False, False))

                        pay = CDBL_X(rs("應收已結清"))
                        oCell = rowH.CreateCell(10)
                        oCell.CellStyle = stlFSdata_rs2
                        oCell.SetCellValue(FormatRound(pay, False, False))

                        pay = CDBL_X(rs("應收未結清"))
                        oCell = rowH.CreateCell(11)
                        oCell.CellStyle = stlFSdata_rs2
                        oCell.SetCellValue(FormatRound(pay, False, False))

                        pay = CDBL_X(rs("應退已結清"))
                        oCell = rowH.CreateCell(12)
                        oCell.CellStyle = stlFSdata_rs2
                        oCell.SetCellValue(FormatRound(pay, False, False))

                        pay = CDBL_X(rs("應退未結清"))
                        oCell = rowH.CreateCell(13)
                        oCell.CellStyle = stlFSdata_rs2
                        oCell.SetCellValue(FormatRound(pay, False, False))


                        ' The same six fields are added into the customer totals that are written
                        ' after the loop.
                        TSumAry(6) += rs("應收帳款")
                        TSumAry(7) += rs("應退帳款")
                        TSumAry(8) += rs("應收已結清")
                        TSumAry(9) += rs("應收未結清")
                        TSumAry(10) += rs("應退已結清")
                        TSumAry(11) += rs("應退未結清")

                        iCount = iCount + 1
                        rowH = sheet1.CreateRow(iCount)

                        ' The bar moves one step per document row. The UI is refreshed every 10
                        ' steps so the form stays responsive during long exports.
                        ProgressBar1.Value += 1
                        If ProgressBar1.Value Mod 10 = 0 Then Application.DoEvents()
                    Next

                    ' iCount already points just past the last total line, so the grand total row
                    ' sits directly below it.
                    rowH = sheet1.CreateRow(iCount)
                    For ii As Integer = 4 To intSpCnt
                        oCell = rowH.CreateCell(ii)
                        oCell.CellStyle = stlFSdata_rs2
                    Next

                    oCell = rowH.GetCell(4)
                    oCell.CellStyle = stlFSdata_rs2
                    oCell.SetCellValue(fw("總額合計 :"))
                    ' The 總額合計 label covers columns 4 and 5, and the six customer totals follow in
                    ' columns 8 to 13.
                    setCellDataType(sheet1, iCount, 4, iCount, 5)

                    oCell = rowH.GetCell(8)
                    oCell.CellStyle = stlFSdata_rs
                    oCell.SetCellValue(FormatRound(TSumAry(6), False, False))
                    oCell = rowH.GetCell(9)
                    oCell.CellStyle = stlFSdata_rs
                    oCell.SetCellValue(FormatRound(TSumAry(7), False, False))
                    oCell = rowH.GetCell(10)
                    oCell.CellStyle = stlFSdata_rs
                    oCell.SetCellValue(FormatRound(TSumAry(8), False, False))
                    oCell = rowH.GetCell(11)
                    oCell.CellStyle = stlFSdata_rs
                    oCell.SetCellValue(FormatRound(TSumAry(9), False, False))
                    oCell = rowH.GetCell(12)
                    oCell.CellStyle = stlFSdata_rs
                    oCell.SetCellValue(FormatRound(TSumAry(10), False, False))
                    oCell = rowH.GetCell(13)
                    oCell.CellStyle = stlFSdata_rs
                    oCell.SetCellValue(FormatRound(TSumAry(11), False, False))

                    tx2 = ""

                    ' A nonzero net 未稅額 adds one blank row before the unsettled summary. Both sums
                    ' are then reset for the next customer.
                    If CDBL_X(IsNum1) <> 0 Then
                        iCount = iCount + 1
                        rowH = sheet1.CreateRow(iCount)
                    End If
                    IsNum1 = 0 : IsNum2 = 0

                    iCount = iCount + 1
                    rowH = sheet1.CreateRow(iCount)
                    oCell = rowH.CreateCell(4)
                    oCell.CellStyle = stlDataD
                    ' The unsettled total is the customer's 應收未結清 plus 應退未結清, so 1200 and 300 give
                    ' 1500. tx2 is empty, so the text begins with a space.
                    oCell.SetCellValue(tx2 & " " & fw("未結清統計:") & FormatRound((CDBL_X(TSumAry(9)) + CDBL_X(TSumAry(11))).ToString, False, False))


                    iCount = iCount + 1
                    rowH = sheet1.CreateRow(iCount)
                    oCell = rowH.CreateCell(0)
                    oCell.CellStyle = stlFSdata_bc
                    ' This sets WrapText on stlFSdata_bc itself, so date, number and type cells
                    ' written later with that style also wrap.
                    oCell.CellStyle.WrapText = True
                    oCell.SetCellValue(TxtC308.Text.Trim)
                    ' The TxtC308 text gets a block four rows high, from iCount to iCount+3,
                    ' across all columns.
                    setCellDataType(sheet1, iCount, 0, iCount + 3, intSpCnt)

                    ' Skipping five rows leaves the four-row block plus one spare row before the
                    ' signature line.
                    iCount = iCount + 5
                    rowH = sheet1.CreateRow(iCount)
                    pay = ""
                    pay = pay & fw("審    核 ______________") & Space(4)
                    pay = pay & fw("製    表 ______________") & Space(4)
                    pay = pay & fw("簽    收 ______________")
                    ' The signature text is always built but only written when ckPrnSign is
                    ' ticked. Its rows are skipped either way, so the spacing does not change.
                    If ckPrnSign.Checked = True Then
                        oCell = rowH.CreateCell(0)
                        oCell.CellStyle = stlTitle
                        oCell.SetCellValue(pay)
                        setCellDataType(sheet1, iCount, 0, iCount + 1, intSpCnt)
                    End If

                    iCount = iCount + 1
                    rowH = sheet1.CreateRow(iCount)
                    oCell = rowH.CreateCell(0)
                    ' A row break after this row makes the next customer start on a new printed
                    ' page.
                    sheet1.SetRowBreak(oCell.RowIndex)
                    iCount = iCount + 1
                    rowH = sheet1.CreateRow(iCount)

                End If
            Next

            ' Widths are in 1/256 of a character: 2816 is 11 characters, 1792 is 7, 6400 is 25,
            ' 2560 is 10 and 2048 is 8. Column 13 keeps the default width.
            sheet1.SetColumnWidth(0, 2816)
            sheet1.SetColumnWidth(1, 2816)
            sheet1.SetColumnWidth(2, 1792)
            sheet1.SetColumnWidth(3, 6400)
            sheet1.SetColumnWidth(4, 2560)
            sheet1.SetColumnWidth(5, 2560)
            sheet1.SetColumnWidth(6, 2048)
            sheet1.SetColumnWidth(7, 2048)
            sheet1.SetColumnWidth(8, 2048)
            sheet1.SetColumnWidth(9, 2048)
            sheet1.SetColumnWidth(10, 2048)
            sheet1.SetColumnWidth(11, 2048)
            sheet1.SetColumnWidth(12, 2048)

            ' A width of 0 hides a column but keeps its data, so each ticked option drops that
            ' column from the printout.
            If CheckCol_單價.Checked = True Then sheet1.SetColumnWidth(5, 0)
            If CheckCol_折數.Checked = True Then sheet1.SetColumnWidth(6, 0)
            If CheckCol_應退.Checked = True Then sheet1.SetColumnWidth(9, 0)
            If CheckCol_應收未清.Checked = True Then sheet1.SetColumnWidth(11, 0)
            If CheckCol_應退已清.Checked = True Then sheet1.SetColumnWidth(12, 0)

            ' When any column is hidden, columns 0, 2, 3 and 4 shrink to 9, 6, 15 and 9 characters
            ' (2304, 1536, 3840 and 2304 divided by 256).
            If bItms = True Then
                sheet1.SetColumnWidth(0, 2304)
                sheet1.SetColumnWidth(2, 1536)
                sheet1.SetColumnWidth(3, 3840)
                sheet1.SetColumnWidth(4, 2304)
            End If

            sheet1.PrintSetup.PaperSize = 9
            sheet1.VerticallyCenter = False
            sheet1.HorizontallyCenter = False
            ' FitWidth and FitHeight only apply when FitToPage is on. With it off, the Scale set
            ' below controls the print size.
            sheet1.PrintSetup.FitWidth = 1
            sheet1.PrintSetup.FitHeight = 1
            sheet1.FitToPage = False
            sheet1.DisplayGridlines = True
            sheet1.IsPrintGridlines = False

            ' Portrait prints at 120% and landscape at 100%.
            If CheckCol_直印_2.Checked = True Then
                sheet1.PrintSetup.Landscape = False
                sheet1.PrintSetup.Scale = 120
            Else
                sheet1.PrintSetup.Landscape = True
                sheet1.PrintSetup.Scale = 100
            End If

            ' NPOI margins are given in inches, so each edge gets 0.3 inch.
            sheet1.SetMargin(MarginType.TopMargin, 0.3)
            sheet1.SetMargin(MarginType.LeftMargin, 0.3)
            sheet1.SetMargin(MarginType.RightMargin, 0.3)
            sheet1.SetMargin(MarginType.BottomMargin, 0.3)


            ' The workbook is written to memory, and the bytes are copied to a file named from the
            ' current time down to milliseconds, so exports made at different moments do not share
            ' a file.
            wbook.Write(MemoryIO)
            MemoryIO.Flush()
            MemoryIO.Position = 0
            Dim OutFile As FileStream
            Dim rXls As String = ""
            Dim buffer As Byte() = MemoryIO.ToArray()
            rXls = Apppath & String.Format("\TEMP\{0}.xls", Strings.Format(Now, "yyyyMMddHHmmssfff"))
            OutFile = New FileStream(rXls, FileMode.Create)
            OutFile.Write(buffer, 0, buffer.Length)
            OutFile.Flush()
            OutFile.Close()
            Dim s_msg As String = ""
            ' A False result from pub_open_prnExcel is turned into a raised error that carries its
            ' message, so it reaches the same handler as any other failure.
            If pub_open_prnExcel(X1, rXls, s_msg) = False Then
                Err.Description = s_msg
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' Inside the Catch, VB fills Err from the caught exception, so the box shows either
            ' s_msg or the exception's message. The sub then returns without rethrowing.
            MsgBox(Err.Description)
        End Try
    End Sub

End Class
