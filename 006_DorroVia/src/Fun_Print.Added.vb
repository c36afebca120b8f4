Imports System.Drawing.Printing
Imports NPOI.HSSF.UserModel
Partial Module Fun_Print
    ''' <summary>Opens the two-part invoice printer on serial port cPort; rRead gets what the printer has sent back ("" for none).</summary>
    Public Sub Iv2_ready(ByRef sp1 As IO.Ports.SerialPort, ByVal cPort As String, ByRef rRead As String)
        rRead = ""
        If sp1.IsOpen Then sp1.Close()
        sp1.PortName = cPort.Trim
        sp1.BaudRate = 9600
        sp1.Encoding = Text.Encoding.GetEncoding(950)
        sp1.Open()
        If sp1.BytesToRead > 0 Then rRead = sp1.ReadExisting()
    End Sub
    ''' <summary>Sends the whole text gathered for the printer and closes the port.</summary>
    Public Sub Iv2_sendall(ByRef sp1 As IO.Ports.SerialPort, ByVal cnPrint As String)
        If Not sp1.IsOpen Then Exit Sub
        sp1.Write(cnPrint)
        sp1.Close()
    End Sub
    ''' <summary>
    ''' An invoice (TBINVO.A01) may be voided or allowed only up to the filing day of its two-month
    ''' period: the 15th of the month after the period. False with rErr past that day.
    ''' </summary>
    Public Function get_發票可作廢折讓日期(ByVal strA01 As String, ByRef rErr As String) As Boolean
        rErr = ""
        Dim d As String = SqlValueP(AdoConn1, "select C01 from TBINVO where A01=?", strA01)
        If Not IsDate(d) Then rErr = fw("發票開立日期錯誤:") & d : Return False
        Dim c As Date = CDate(d)
        Dim last As Date = New Date(c.Year, c.Month + (c.Month Mod 2), 1)
        If Today > last.AddMonths(1).AddDays(14) Then
            rErr = fw("發票已超過申報期限(") & FormatDay(last.AddMonths(1).AddDays(14), "yyyy/MM/dd") & fw(")，無法作廢或折讓")
            Return False
        End If
        Return True
    End Function

    ''' <summary>Prints the document on its printer; bolQuiet prints without the page-progress window (labels, slips in a row).
    ''' False when it could not be printed (the reason is shown).</summary>
    Public Function PrintDocument_print(ByRef doc As PrintDocument, Optional ByVal bolQuiet As Boolean = False) As Boolean
        Try
            If bolQuiet Then doc.PrintController = New StandardPrintController
            doc.Print()
            Return True
        Catch ex As Exception
            MsgBox_fw(fw("列印失敗:") & " " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' How the custom Excel template of document tb (TBA123.C02) is filled: "A" and "C" by Excel (rFormat3 True for "C",
    ''' fun_Exceldefprn3), anything else by NPOI (True).
    ''' </summary>
    Public Function pub_套印跑法(ByVal tb As String, ByRef rFormat3 As Boolean) As Boolean
        Dim mode As String = SqlP_Get(AdoConn1, "select C02 from TBA123 where A01=?", tb.Trim)
        rFormat3 = mode = "C"
        Return mode <> "A" AndAlso mode <> "C"
    End Function

    ''' <summary>e-invoice PDF style of the mail (PuC400): A4 2, A5 3, default 1.</summary>
    Public Function fun_電子發票mail格式() As Integer
        Return If(PuC400 = "A", 2, If(PuC400 = "C", 3, 1))
    End Function
    ''' <summary>Download style (PuC421) of the invoice PDF at the second provider for a buyer with a tax ID; 0 (whole A4) without.</summary>
    Public Function fun_電子發票mail格式_光貿(ByVal taxID As String) As Integer
        Return If(taxID.Trim = "", 0, CINT_X(PuC421))
    End Function

    ''' <summary>The sale's customer (TBB009.C04) must have an e-mail address (TBA037.C14) to mail the invoice to.</summary>
    Public Function fun_chack_SalesOrder_InvMail(ByVal saleNo As String, ByRef rErr As String) As Boolean
        If SqlP_Get(AdoConn1, "select b.C14 from TBB009 a inner join TBA037 b on a.C04=b.A01 where a.A01=?", saleNo.Trim) <> "" Then Return True
        rErr = "銷售單號:" & saleNo & vbCrLf2 & "顧客未輸入E-Mail，無法寄送發票。"
        Return False
    End Function

    ''' <summary>Mails the invoice PDF (Temp\invoice.pdf) to the sale's customer from the shop's address.</summary>
    Public Function fun_SalesMail(ByVal saleNo As String, ByVal invoice As String, ByRef rErr As String) As Boolean
        If Not fun_chack_SalesOrder_InvMail(saleNo, rErr) Then Return False
        Dim mailTo As String = SqlP_Get(AdoConn1, "select b.C14 from TBB009 a inner join TBA037 b on a.C04=b.A01 where a.A01=?", saleNo.Trim)
        Dim pdf As String = Application.StartupPath & String.Format("\Temp\{0}.pdf", invoice.Trim)
        Dim acc As DataRow = If(mail_list.Rows.Count > 0, mail_list.Rows(0), Nothing)
        Dim pw As String = If(acc IsNot Nothing AndAlso mail_list.Columns.Contains("C02"), acc("C02") & "", "")
        Return UserSendEMail(fw("電子發票開立通知") & " " & invoice, fw("銷售單號:") & saleNo & "<br>" & fw("發票號碼:") & invoice,
                             PuStoreMail, PuStoreMail, pw, PuStoreName, mailTo, If(IO.File.Exists(pdf), pdf, ""), rErr)
    End Function

    ''' <summary>A member carrier can be issued only with the e-invoice account of the warehouse set (PuC283/PuC284, or TBA001WHM.C283/C284).</summary>
    Public Function pub_ck_會員載具_Apply_boolean(ByRef DB As EZTSlogic.ClassDB, ByVal whID As String, ByRef rErr As String) As Boolean
        Dim ok As Boolean = If(PuC109 = "B", PuC283.Trim <> "" AndAlso PuC284.Trim <> "",
                               SqlP_Get(DB, "select A01 from TBA001WHM where A01=? and C283<>'' and C284<>''", whID.Trim) <> "")
        If Not ok Then rErr = fw("未設定電子發票帳號，無法開立會員載具:") & " " & whID
        Return ok
    End Function

    ' The invoice on the two-part serial invoice printer.
    ''' <summary>
    ''' Builds the invoice for the serial invoice printer into cnPrint, 24 columns wide: the seller, time, title, buyer's tax ID and
    ''' document number of tbx, one name line and one price*quantity/amount line per item of tby and tbz, then Prn2InvoiceEnd.
    ''' Returns 0, or 1 when it failed.
    ''' </summary>
    Public Function Prn2Invoice(ByRef sp1 As IO.Ports.SerialPort, ByRef formx As Form, ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable,
                                ByRef cnPrint As String, ByRef prPrintStr As String, ByVal bolPos As Boolean) As Integer
        Try
            Dim r As DataRow = tbx.Rows(0), intPage As Integer = 1
            cnPrint = ""
            Iv2_Write(cnPrint, PrnStr(24, If(PuC109 = "B", PuC72, r("公司名稱") & ""), False), sp1)
            Iv2_Write(cnPrint, PrnStr(24, fw("統一編號:") & If(PuC109 = "B", PuC37, r("公司統編") & ""), False), sp1)
            Iv2_Write(cnPrint, PrnStr(24, r("發票時間") & "", False), sp1)
            Iv2_Write(cnPrint, PrnStr(24, r("發票抬頭") & "", False), sp1)
            If Trim(r("統一編號") & "") <> "" Then Iv2_Write(cnPrint, PrnStr(24, fw("統一編號:") & r("統一編號"), False), sp1)
            Iv2_Write(cnPrint, PrnStr(24, fw("單號:") & r("A01"), False), sp1)
            Iv2_Write(cnPrint, ReStr("-", 24), sp1)
            For Each t As DataTable In {tby, tbz}
                For Each d As DataRow In t.Rows
                    If Fun_App10.Trim(d("項目名稱")) = "" Then Continue For
                    Dim q As Double = CDBL_X(d("數量")), amt As Double = CDBL_X(d("金額"))
                    Iv2_Write(cnPrint, PrnStr(24, Fun_App10.Trim(d("項目名稱")), False), sp1)
                    Iv2_Write(cnPrint, PrnStr(12, FormatRound(If(q = 0, 0, amt / q), True, False), True) & PrnStr(5, "*" & FormatRound(q, True, False), True) &
                              PrnStr(7, FormatRound(amt, True, False), True), sp1)
                Next
            Next
            Prn2InvoiceEnd(sp1, formx, tbx, cnPrint, intPage, bolPos)
            prPrintStr = cnPrint
            Return 0
        Catch ex As Exception
            Return 1
        End Try
    End Function

    ' Members of Fun_Print that its pieces and the sale forms call.
    ''' <summary>Print the staff column for services / for products (set by Excel_FlagList).</summary>
    Public Pub_PRN_PEOPLE_CODE As Boolean, Pub_PRN_PEOPLE_ITEM As Boolean
    ''' <summary>Serial number on the invoice printer (ini MIDEREL/INV3CK), as frmDSInvoiceSet keeps it.</summary>
    Public INV3_CK As Boolean

    Private Function TbxText(ByVal tb As DataTable, ByVal col As String) As String
        If tb Is Nothing OrElse tb.Rows.Count = 0 OrElse Not tb.Columns.Contains(col) Then Return ""
        Return Trim(tb.Rows(0)(col) & "")
    End Function
    ''' <summary>The staff column is printed for services/products only when some line of them names staff.</summary>
    Public Sub Excel_FlagList(ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable)
        Pub_PRN_PEOPLE_CODE = tby.Columns.Contains("CodeV") AndAlso tby.Select("CodeV<>''").Length > 0
        Pub_PRN_PEOPLE_ITEM = tbz.Columns.Contains("ItemV") AndAlso tbz.Select("ItemV<>''").Length > 0
    End Sub
    ''' <summary>
    ''' The four head texts of the A4 sale sheet: company, form title, the 14-place number followed by
    ''' its date, and the customer lines (joined by Chr(13)).
    ''' </summary>
    Public Sub subExcelTit(ByRef cTitle As String, ByRef cTitle1 As String, ByRef cMsg As String, ByRef cMsg2 As String, ByRef tbx As DataTable, ByRef formx As Form)
        cTitle = TbxText(tbx, "公司名稱")
        cTitle1 = formx.Text
        cMsg = Left(TbxText(tbx, "A01") & Space(14), 14) & fw(" 日期：") & TbxText(tbx, "C01") & " " & TbxText(tbx, "C02")
        cMsg2 = TbxText(tbx, "VName")
        For Each c As String In {"Vdata", "Vdata2"}
            If TbxText(tbx, c) <> "" Then cMsg2 &= Chr(13) & TbxText(tbx, c)
        Next
    End Sub
    ''' <summary>Writes the head of a page from row RS of X1, as subExcelTitPrnNPOI does on a workbook.</summary>
    Public Sub subExcelTitPrn(ByRef RS As Integer, ByRef CS As Integer, ByRef RSin As Integer, ByRef cTitle As String, ByRef cTitle1 As String,
                              ByRef cMsg As String, ByRef cMsg2 As String, ByRef formx As Form, ByRef TitRows As Integer, ByRef VPage As Integer)
        Dim last As String = Chr(64 + RSin)
        TitRows = 0
        For Each t As Object In {cTitle, cTitle1, cMsg.Substring(14), cMsg2}
            X1.Cells(RS, 1) = t
            X1.Range("A" & RS & ":" & last & RS).Font.Size = If(TitRows = 0, 16, 10)
            RS += 1 : CS += 1 : TitRows += 1
        Next
        X1.Cells(RS - 2, RSin) = cMsg.Substring(0, 14)
        Dim n As Integer = sCount(cMsg2, Chr(13))
        If n > 0 Then VPage -= n
    End Sub
    ''' <summary>
    ''' Writes a page's foot at row RS: the service, product and page totals and the quantity, and on
    ''' the last page (bolEnd) the amount paid and the change; then the next page starts (CS = 1).
    ''' </summary>
    Public Sub subExcelEnd(ByRef RS As Integer, ByRef CS As Integer, ByRef RSin As Integer, ByRef CodeM As Double, ByRef ItemM As Double,
                           ByRef TotalM As Double, ByRef Qty As Double, ByRef XLpage As Integer, ByRef tbx As DataTable, ByRef formx As Form, ByVal bolEnd As Boolean)
        Dim last As String = Chr(64 + RSin)
        Excel_boder_line(X1, "A", RS, last, RS, 1, 2, 8)
        X1.Cells(RS, 1) = fw("服務小計：") & FormatRound(CodeM, True, False) & "  " & fw("商品小計：") & FormatRound(ItemM, True, False)
        X1.Cells(RS, 2) = Qty
        X1.Cells(RS, 4) = FormatRound(TotalM, True, False)
        If bolEnd Then
            RS += 1
            X1.Cells(RS, 1) = fw("實付：") & TbxText(tbx, "實付") & "  " & fw("找零：") & TbxText(tbx, "找零")
        End If
        RS += 1
        X1.Cells(RS, RSin) = fw("頁: ") & XLpage
        RS += 1 : CS = 1 : XLpage += 1
    End Sub
    ''' <summary>The same foot as subExcelEnd, written into the NPOI sheet at row nPoint.</summary>
    Public Sub subExcelEndNPOI(ByRef nPoint As Integer, ByRef nLine As Integer, ByRef nColumn As Integer, ByRef pagesum As Double, ByRef pagesum2 As Double,
                               ByRef pagesum3 As Double, ByRef XnPj As Double, ByRef intDGT As Integer, ByRef tbx As DataTable, ByRef formx As Form,
                               ByRef workbook As HSSFWorkbook, ByRef sheet As HSSFSheet, ByRef row As HSSFRow, ByRef cell As HSSFCell,
                               ByRef styEnd As HSSFCellStyle, ByRef styL As HSSFCellStyle, ByRef styR As HSSFCellStyle, ByVal bolEnd As Boolean)
        cell = PutCell(row, 0, fw("服務小計：") & FormatRound(pagesum, True, False) & "  " & fw("商品小計：") & FormatRound(pagesum2, True, False), styL)
        cell = PutCell(row, 1, XnPj.ToString, styR)
        cell = PutCell(row, 3, FormatRound(pagesum3, True, False), styR)
        If bolEnd Then
            nPoint += 1 : row = sheet.CreateRow(nPoint)
            cell = PutCell(row, 0, fw("實付：") & TbxText(tbx, "實付") & "  " & fw("找零：") & TbxText(tbx, "找零"), styEnd)
        End If
        nPoint += 1 : row = sheet.CreateRow(nPoint)
        intDGT += 1
        cell = PutCell(row, nColumn, fw("頁: ") & intDGT, styR)
        nPoint += 1 : row = sheet.CreateRow(nPoint)
        nLine = 1
    End Sub
    Private Function PutCell(ByVal row As HSSFRow, ByVal c As Integer, ByVal v As String, ByVal s As HSSFCellStyle) As HSSFCell
        PutCell = row.CreateCell(c) : PutCell.CellStyle = s : PutCell.SetCellValue(v)
    End Function
    ''' <summary>Grows the page-row list to XLpageC places, keeping what it holds.</summary>
    Public Sub fun_ArrToArr(ByRef XLpageS() As Integer, ByVal XLpageC As Integer)
        ReDim Preserve XLpageS(Math.Max(XLpageC, 1) - 1)
    End Sub
    ''' <summary>Empties the active sheet of X1.</summary>
    Public Sub ExcelCLS()
        X1.Cells.Clear()
    End Sub
    ''' <summary>
    ''' Places the picture file at column col, row row of X1's active sheet, width by height points
    ''' (0: its own size), moved by dLeft/dTop; False with rMsg when it can't.
    ''' </summary>
    Public Function ExcelinertPic_套印(ByVal col As Integer, ByVal row As Integer, ByVal file As String, ByVal nOff As Integer, ByVal width As Double, ByVal height As Double,
                                     ByRef rMsg As String, Optional ByVal dLeft As Double = 0, Optional ByVal dTop As Double = 0, Optional ByVal bolLock As Boolean = False) As Boolean
        Try
            Dim c As Object = X1.Cells(row, col)
            Dim sh As Object = X1.ActiveSheet.Shapes.AddPicture(file, False, True, c.Left + dLeft + nOff, c.Top + dTop, If(width > 0, width, -1), If(height > 0, height, -1))
            Return sh IsNot Nothing
        Catch ex As Exception
            rMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>Places the item's picture (Image\Item&lt;code&gt;) in row row, column col, height points high; picRow gets the row.</summary>
    Public Function ExcelinertPic(ByVal row As Integer, ByRef picRow As Object, ByVal item As String, ByVal col As Integer, ByVal height As Double) As Boolean
        picRow = row
        Return ExcelinertPic_套印(col, row, Apppath & "\Image\Item" & item, 0, 0, height, "")
    End Function
    ''' <summary>Places the logo picture in row row, width by height points; bMove keeps it off the text.</summary>
    Public Function ExcelTitPic(ByVal row As Integer, ByVal height As Double, ByVal width As Double, ByVal file As String, ByVal dLeft As Double, ByVal dTop As Double, ByVal bMove As Boolean) As Boolean
        Return ExcelinertPic_套印(1, row, file, 0, width, height, "", dLeft, dTop)
    End Function

    ''' <summary>Writes one line for the two-part invoice printer.</summary>
    Public Sub Iv2_Write(ByRef cnPrint As String, ByVal line As String, ByRef sp1 As IO.Ports.SerialPort)
        cnPrint &= line & vbCrLf
    End Sub
    ''' <summary>Ends the page on the invoice printer (form feed).</summary>
    Public Sub Iv2_newpage(ByRef cnPrint As String, ByRef sp1 As IO.Ports.SerialPort)
        cnPrint &= Chr(12)
    End Sub

    ''' <summary>Column offsets of the A4 texts: a narrow paper (PuC207 other than "B") takes 10 places less.</summary>
    Public Sub print_size_ch()
        Dim d As Integer = If(PuC207 = "B", 0, -10)
        A4_font_tit = d : A4_font_item = d
        A431_font_all = d : A431_font_item = d : A431_font_ser = d : A431_font_num1 = 0 : A431_font_num2 = 0
    End Sub
    ''' <summary>The sale's head, services and products for the A4 sheet: all its lines.</summary>
    Public Sub Sub_PrnA4All_SQL(ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable, ByVal strA01 As String, ByVal strA02 As String, ByRef formx As Form)
        sub_PrnA58_78_SQL(tbx, tby, tbz, strA01, strA02, formx, True)
    End Sub
    ''' <summary>The A4 text of the whole sale: the last page lands in cnPrint (earlier full pages print as PrnXA431 prints them).</summary>
    Public Function PrnXA4ALL(ByVal bolAll As Boolean, ByRef formx As Form, ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable,
                              ByRef cnPrint As String, ByRef prPrintStr As String, Optional ByVal strA02 As String = "") As Boolean
        Return PrnXA431(formx, tbx, tby, tbz, cnPrint, prPrintStr, strA02)
    End Function
    ''' <summary>Prints the text prPrintStr on the page, in the form's font.</summary>
    Public Sub PrintDocument1_Sub(ByVal sender As Object, ByVal e As PrintPageEventArgs, ByRef prPrintStr As String, ByRef tbx As DataTable, ByRef formx As Form)
        Using f As New Font("細明體", 10)
            e.Graphics.DrawString(prPrintStr, f, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top)
        End Using
        e.HasMorePages = False
    End Sub
    ''' <summary>A receipt of the sale: its number and day, each service and product with amount, and the total.</summary>
    Private Sub PrintSaleSlip(ByVal e As PrintPageEventArgs, ByVal tbx As DataTable, ByVal tby As DataTable, ByVal tbz As DataTable, ByVal size As Single, ByVal withStaff As Boolean)
        Dim sb As New Text.StringBuilder
        sb.AppendLine(TbxText(tbx, "公司名稱")).AppendLine(TbxText(tbx, "A01") & " " & TbxText(tbx, "C01") & " " & TbxText(tbx, "C02"))
        For Each pair In {New With {.t = tby, .n = "CodeName", .m = "CodeM", .v = "CodeV"}, New With {.t = tbz, .n = "ItemName", .m = "ItemM", .v = "ItemV"}}
            For Each r As DataRow In pair.t.Rows
                Dim s As String = If(pair.t.Columns.Contains(pair.n), Trim(r(pair.n) & ""), "")
                If pair.t.Columns.Contains(pair.m) Then s &= "  " & FormatRound(r(pair.m) & "", True, False)
                If withStaff AndAlso pair.t.Columns.Contains(pair.v) Then s &= "  " & Trim(r(pair.v) & "")
                sb.AppendLine(s)
            Next
        Next
        sb.AppendLine(fw("總計：") & TbxText(tbx, "含稅總額"))
        Using f As New Font("細明體", size)
            e.Graphics.DrawString(sb.ToString, f, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top)
        End Using
        e.HasMorePages = False
    End Sub
    Public Sub PrintDocument2_Sub(ByVal sender As Object, ByVal e As PrintPageEventArgs, ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable, ByRef formx As Form)
        PrintSaleSlip(e, tbx, tby, tbz, 9, False)
    End Sub
    Public Sub PrintDocument3_Sub(ByVal sender As Object, ByVal e As PrintPageEventArgs, ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable, ByRef formx As Form)
        PrintSaleSlip(e, tbx, tby, tbz, 9, True)
    End Sub
    Public Sub PrintDocument4_Sub(ByVal sender As Object, ByVal e As PrintPageEventArgs, ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable, ByRef formx As Form)
        PrintSaleSlip(e, tbx, tby, tbz, 12, False)
    End Sub
    Public Sub PrintDocument5_Sub(ByVal sender As Object, ByVal e As PrintPageEventArgs, ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable, ByRef formx As Form)
        PrintSaleSlip(e, tbx, tby, tbz, 12, True)
    End Sub

    ' Loading one store's settings.
    ''' <summary>Puts the row of warehouse wh in table tb into the settings: each column Cn into PuCn of Fun_Days.</summary>
    Private Sub LoadHouseSettings(ByVal tb As String, ByVal wh As String)
        Dim dt As DataTable = SqlTableP(AdoConn1, "select * from " & tb & " where A01=?", wh & "")
        If dt.Rows.Count = 0 Then Exit Sub
        For Each c As DataColumn In dt.Columns
            Dim f = GetType(Fun_Days).GetField("Pu" & c.ColumnName, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.IgnoreCase)
            If f IsNot Nothing AndAlso f.FieldType Is GetType(String) Then f.SetValue(Nothing, dt.Rows(0)(c) & "")
        Next
    End Sub
    ''' <summary>Takes the store settings (TBA001WH) of warehouse wh.</summary>
    Public Sub out_house_load(ByVal wh As String)
        LoadHouseSettings("TBA001WH", wh)
    End Sub
    ''' <summary>Takes the shipping settings (TBA001WHM) of warehouse wh, and with bolHouse its store settings too.</summary>
    Public Sub out_WHM_house_load(ByVal wh As String, Optional ByVal bolHouse As Boolean = False)
        LoadHouseSettings("TBA001WHM", wh)
        If bolHouse Then out_house_load(wh)
    End Sub

    ' The A4 receipt's line above the details and its page foot.
    ''' <summary>Above the first detail line: the buyer's invoice title and tax number, when the document has them (j, the detail lines, is not counted).</summary>
    Private Function PrnXA4Head2(ByRef formx As Form, ByRef tbx As DataTable, ByRef cnPrint As String, ByRef j As Integer) As Boolean
        Dim s As String = If(TbxText(tbx, "發票抬頭") = "", "", fw("抬頭：") & TbxText(tbx, "發票抬頭") & "  ") &
                          If(TbxText(tbx, "統一編號") = "", "", fw("統一編號：") & TbxText(tbx, "統一編號"))
        If s <> "" Then cnPrint &= PrnStr(107 + A4_font_tit, s) & LineS(1)
        Return True
    End Function
    ''' <summary>
    ''' A page's foot: the page's service and product subtotals and the quantity; on the last page (bolEnd) also the total
    ''' Tot2, the stored value strItemPRC and the amount paid; then the page number, and the next page (intPage + 1).
    ''' </summary>
    Private Function PrnXA4End(ByVal dbKey As Double, ByVal db小計 As Double, ByVal strItemPRC As String, ByVal Tot2 As Double, ByRef intPage As Integer,
                               ByVal db數量 As Double, ByRef formx As Form, ByRef tbx As DataTable, ByRef cnPrint As String, ByVal bolEnd As Boolean) As Boolean
        cnPrint &= PrnStr(51 + A431_font_ser + A431_font_num1 + A431_font_num2 + A431_font_all, fw("服務小計：") & FormatRound(dbKey, prn_hdot)) &
                   PrnStr(56 + A431_font_item + A431_font_num1 + A431_font_num2 + A431_font_all, fw("商品小計：") & FormatRound(db小計, prn_hdot) & "  " & fw("數量：") & FormatRound(db數量, prn_hdot)) & LineS(1)
        If bolEnd Then
            cnPrint &= PrnStr(107 + A4_font_tit, fw("總計：") & FormatRound(Tot2, prn_hdot) & "  " & strItemPRC &
                              If(TbxText(tbx, "實付") = "", "", "  " & fw("實付：") & TbxText(tbx, "實付"))) & LineS(1)
        End If
        cnPrint &= PrnStr(107 + A4_font_tit, fw("頁: ") & intPage, True) & LineS(1)
        intPage += 1
        Return True
    End Function
End Module
