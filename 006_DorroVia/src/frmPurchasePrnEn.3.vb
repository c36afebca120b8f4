' Builds a purchase detail report as an Excel workbook with NPOI and saves it to disk. It first
' reads purchase headers, either one purchase number or a date range, and then, for each header,
' reads its item lines. It lays everything out on one sheet as simulated pages: a header block,
' item rows and totals, with blank rows padding each page. The line counter r is checked against
' the budget nMaxLine; when the budget runs out, control jumps to Break_Page, which pads the page
' and sets bolFirst so the next item reprints the header. When bolShow is True, the file gets a
' timestamped TEMP name and is opened through X1; otherwise it goes to a fixed path and X1 is
' closed.
Partial Public Class frmPurchasePrnEn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' bolShow True shows the progress bar, writes a uniquely named temp file and opens it; False
    ''' writes the fixed Excel\Purchase_Temp.xls file and quits X1 instead.
    ''' </summary>
    Private Sub subPrint2(ByVal bolShow As Boolean)
        Dim i As Integer
        ' Number of the next page to print within the current purchase; it starts at 1, rises once
        ' per header block, and is reset for each purchase, so CntRow - 1 is that purchase's final
        ' page count.
        Dim CntRow As Integer = 1
        Dim sSql As String
        Dim rs As New DataTable
        ' Only slots 4 (quantity total) and 7 (amount total) are used; both are reset after each
        ' purchase.
        Dim Str(7) As Double
        Dim pcname As String
        Dim strX As String
        ' Holds the estimated page count as a string; the numeric results of Int are converted
        ' implicitly.
        Dim StrPage As String
        ' In PuC56 = "A" mode, maps a page number to the sheet row index, kept as text, whose
        ' column 4 receives the "page x/y" label once the real page total is known.
        Dim StrPage2(1) As String
        Dim i1 As Integer
        Dim StrKey As String = ""
        Dim bolPic As Boolean
        Dim strFileName As String = ""

        Try

            ' Hidden while the workbook is built; the outer Finally shows them again even when an
            ' error is raised.
            Button1.Visible = False
            Button2.Visible = False
            btnSendMail.Visible = False

            If bolShow Then
                ProgressBar1.Visible = True
            End If

            ProgressBar1.Value = 0

            ' FormatData is also passed to GetFormat below as the number format of the numeric
            ' cell styles.
            cPrnNum = FormatData()

            pcname = fw("《 採 購 ( 國 外 ) 明 細 表 》")
            ' Title cell text: the company name in brackets, or a prompt to set it when
            ' PuStoreName is blank, then a line break and the report name.
            strX = "【" & IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】" & strNewLine & pcname

            ' Left joins keep purchases that have no matching TBA007 row (EmpName, via C08) or
            ' TBA006 row (Sname, via C02); those names then come back null.
            sSql = " select a.*,b.C02 as EmpName,c.c01 as Sname" & _
                              " from ((TBB022Q a " & _
                              " left join TBA007 b on a.C08=b.A01) " & _
                              " left join TBA006 c on a.C02=c.A01) "
            ' Print type "1" selects a single purchase by A01 from TxtNo; any other value selects
            ' purchases whose c01 lies between txtD1 and txtD2. Each value goes through SqlInsert
            ' before being spliced into the text.
            If ComboprnType.SelectedValue = "1" Then
                sSql = sSql & " where a.A01={0}"
                sSql = String.Format(sSql, SqlInsert(TxtNo.Text, False))
            Else
                sSql = sSql & " where a.c01 between {0} and {1}"
                sSql = String.Format(sSql, SqlInsert(txtD1.Text, False), SqlInsert(txtD2.Text, False))
            End If

            sSql = String.Format(sSql, SqlInsert(TxtNo.Text, False))
            ' The same AdoConn1 command and adapter are reused for the item query inside the loop
            ' below.
            AdoConn1.objCmd.CommandText = sSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(rs)

            ' With no header rows, the Else branch raises a "no matching data" error, which the
            ' outer Catch reports.
            If rs.Rows.Count > 0 Then

                ' In range mode the progress bar counts purchases; in single mode it is reset
                ' later to count that purchase's items.
                If ComboprnType.SelectedValue = "2" Then
                    ProgressBar1.Maximum = rs.Rows.Count + 1
                    ProgressBar1.Value = 0
                End If

                Try
                    Dim n As Integer = 0
                    Dim r As Integer
                    Dim LINE_KEY As Integer
                    Dim nEnd As Integer = 0
                    Dim n2 As Integer
                    Dim bolFirst As Boolean
                    Dim cell As NPOI.HSSF.UserModel.HSSFCell

                    ' The whole workbook is built in memory and only serialized to the stream
                    ' after every purchase is laid out.
                    Dim workbook As New NPOI.HSSF.UserModel.HSSFWorkbook()
                    Dim stream As New System.IO.MemoryStream()
                    Dim sheet As NPOI.HSSF.UserModel.HSSFSheet = workbook.CreateSheet
                    Dim _HSSFDataFormat As NPOI.HSSF.UserModel.HSSFDataFormat = workbook.CreateDataFormat()
                    workbook.CreateDataFormat()

                    ' Four fonts are shared by all the styles below: title, bold text, normal text
                    ' and the barcode font set up by fun_excel_fontBarcod.
                    Dim FT18 As NPOI.SS.UserModel.IFont = workbook.CreateFont()
                    Fun_Excel.fun_excel_font(FT18, 16, True, 0)
                    Dim FT12_T As NPOI.SS.UserModel.IFont = workbook.CreateFont()
                    Fun_Excel.fun_excel_font(FT12_T, 12, True, 0)
                    Dim FT12_N As NPOI.SS.UserModel.IFont = workbook.CreateFont
                    Fun_Excel.fun_excel_font(FT12_N, 12, False, 0)
                    Dim FTB10_N As NPOI.SS.UserModel.IFont = workbook.CreateFont
                    Fun_Excel.fun_excel_fontBarcod(FTB10_N, 10, False, 0)

                    ' S18 is the centred title style. The S12_* styles are bold header-block
                    ' labels, left or right aligned, and S12_T and S12_T2_2 also carry the
                    ' FormatData number format.
                    Dim S18 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    S18.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    S18.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    S18.SetFont(FT18)
                    Dim S12_T1 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    S12_T1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    S12_T1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    S12_T1.SetFont(FT12_T)

                    Dim S12_T As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    S12_T.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    S12_T.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    S12_T.DataFormat = _HSSFDataFormat.GetFormat(FormatData())
                    S12_T.SetFont(FT12_T)
                    Dim S12_T2 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    S12_T2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    S12_T2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    S12_T2.SetFont(FT12_T)
                    Dim S12_T2_2 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    S12_T2_2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    S12_T2_2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    S12_T2_2.DataFormat = _HSSFDataFormat.GetFormat(FormatData())
                    S12_T2_2.SetFont(FT12_T)

                    Dim S12_T3 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    S12_T3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    S12_T3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    S12_T3.SetFont(FT12_T)

                    ' The three sborder styles differ only in alignment and font; each has thin
                    ' borders on all four sides.
                    Dim sborder As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    sborder.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    sborder.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    sborder.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    sborder.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    sborder.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    sborder.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    sborder.SetFont(FT18)

                    Dim sborder2 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    sborder2.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    sborder2.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    sborder2.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    sborder2.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    sborder2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    sborder2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    sborder2.SetFont(FT18)

                    ' Column-heading style: borders top and bottom only, with bold left-aligned
                    ' text.
                    Dim sTitle1 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    sTitle1.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    sTitle1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    sTitle1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    sTitle1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    sTitle1.SetFont(FT12_T)

                    Dim sborder3 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    sborder3.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    sborder3.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    sborder3.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    sborder3.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    sborder3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    sborder3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    sborder3.SetFont(FT12_N)

                    ' Item-row styles: style1 for left-aligned text, style11 for the same with
                    ' wrapping so a name and its note fit in one cell, and style2 for
                    ' right-aligned numbers in the FormatData format.
                    Dim style1 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    style1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    style1.SetFont(FT12_N)

                    Dim style11 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    style11.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style11.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style11.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    style11.WrapText = True
                    style11.SetFont(FT12_N)

                    Dim style2 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    style2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style2.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    style2.DataFormat = _HSSFDataFormat.GetFormat(FormatData())
                    style2.SetFont(FT12_N)

                    ' Right-aligned style using the barcode font; it is applied to the purchase
                    ' number wrapped in asterisks.
                    Dim stylebarcod As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle()
                    stylebarcod.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    stylebarcod.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    stylebarcod.SetFont(FTB10_N)

                    ' HSSFRow1 is always the current empty row at index n; each step that advances
                    ' n creates the next row immediately.
                    Dim HSSFRow1 As NPOI.HSSF.UserModel.HSSFRow = sheet.CreateRow(n)
                    ' Column 6, the last report column, is passed as the end column to
                    ' setCellDataType so header cells reach the right edge.
                    LINE_KEY = 6
                    ' True means the next item row must be preceded by a fresh page header block.
                    bolFirst = True
                    Dim CntRec As Integer

                    ' For each purchase: query its items, lay out the pages, write the totals and
                    ' the signature line, then reset the per-purchase counters.
                    For CntRec = 0 To rs.Rows.Count - 1
                        Dim rs2 As New DataTable
                        Try
                            ' Price source: "1" takes a.C04 from the item line, "2" takes b.C09
                            ' from the product table, and anything else returns an empty amt,
                            ' which leaves the price and amount cells blank and adds nothing to
                            ' the amount total.
                            If ComboAmtType.SelectedValue.ToString = "1" Then '單頭金額類別
                                sSql = " select a.A03,a.C01,b.C01 as C01name, a.C02,a.C03 as Qty,a.C04 as amt"
                            ElseIf ComboAmtType.SelectedValue.ToString = "2" Then
                                '未稅單價
                                sSql = " select a.A03,a.C01,b.C01 as C01name, a.C02,a.C03 as Qty,b.C09 as amt"
                            Else
                                sSql = " select a.A03,a.C01,b.C01 as C01name, a.C02,a.C03 as Qty,'' as amt"
                            End If
                            ' The unit name falls back to an empty string through Ft_IIF_Isnull,
                            ' and a.C07 becomes ps1, the per-item note that triggers taller rows.
                            sSql = sSql & "," & Ft_IIF_Isnull("c.C01", "''") & " as 單位,a.C07 as ps1"
                            sSql = sSql & " from ((TBB023Q a left join TBA011 b on a.C01=b.A01)"
                            sSql = sSql & " left join TBA105 c on b.C07=c.A01)"
                            sSql = sSql & " where a.A01={0} "

                            ' The sort column comes from ComboOrder and the direction text from
                            ' Orderby; an unmatched value leaves the query without an order by
                            ' clause.
                            Select Case ComboOrder.SelectedValue
                                Case "1"
                                    sSql = sSql & " order by a.A03 " & Orderby
                                Case "2"
                                    sSql = sSql & " order by b.A01 " & Orderby
                                Case "3"
                                    sSql = sSql & " order by b.C30 " & Orderby
                                Case "4"
                                    sSql = sSql & " order by b.C01 " & Orderby
                            End Select

                            ' Fills the {0} placeholder with the current header's A01, so only
                            ' that purchase's lines are read.
                            sSql = String.Format(sSql, SqlInsert(rs.Rows(CntRec).Item("A01"), False))
                            AdoConn1.objCmd.CommandText = sSql
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(rs2)

                            ' In single-purchase mode the progress bar steps once per item, with
                            ' one extra step of room.
                            If ComboprnType.SelectedValue = "1" Then
                                ProgressBar1.Maximum = rs2.Rows.Count + 1
                                ProgressBar1.Value = 0
                            End If

                            ' Estimated pages: 5 items per page in PuC56 = "A" mode, else 20,
                            ' rounded up. For example, 23 items with 20 per page gives Int(1.15) =
                            ' 1, remainder 3, so 2 pages. In "A" mode StrPage2 is resized so page
                            ' numbers 1..StrPage can index it.
                            If PuC56 = "A" Then
                                StrPage = Int(rs2.Rows.Count / 5)
                                If rs2.Rows.Count Mod 5 <> 0 Then StrPage = Int(StrPage) + 1
                                ReDim StrPage2(StrPage)
                            Else
                                StrPage = Int(rs2.Rows.Count / 20)
                                If rs2.Rows.Count Mod 20 <> 0 Then StrPage = Int(StrPage) + 1
                            End If

                            ' i may be decremented before a GoTo Break_Page; the For increment
                            ' then brings it back, so the same item is retried on the next page.
                            For i = 0 To rs2.Rows.Count - 1
                                If bolFirst = True Then '新的一頁，需要印表頭
                                    ' Each page starts with a 34-line budget, and every tall row
                                    ' with an image or note takes 3 more lines from it.
                                    nMaxLine = 34
                                    bolPic = False
                                    ' The logo is optional. When the file exists it is embedded as
                                    ' JPEG and anchored within column 0 of the title row, and the
                                    ' row is made 72 points tall instead of 48.
                                    If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
                                        bolPic = True
                                        Dim inputData As Byte() = System.IO.File.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)
                                        Dim pictureIndex As Integer = workbook.AddPicture(inputData, NPOI.SS.UserModel.PictureType.JPEG)
                                        Dim patriarch As NPOI.HSSF.UserModel.HSSFPatriarch = sheet.CreateDrawingPatriarch()
                                        Dim anchor As NPOI.HSSF.UserModel.HSSFClientAnchor = New NPOI.HSSF.UserModel.HSSFClientAnchor(20, 10, 350, 245, 0, n, 1, n)
                                        Dim pic As NPOI.HSSF.UserModel.HSSFPicture = patriarch.CreatePicture(anchor, pictureIndex)
                                    End If
                                    If bolPic = True Then
                                        HSSFRow1.HeightInPoints = 72
                                    Else
                                        HSSFRow1.HeightInPoints = 48
                                    End If
                                    ' Title text sits in column 1 and is spanned across to
                                    ' LINE_KEY.
                                    cell = HSSFRow1.CreateCell(1)
                                    cell.CellStyle = S18
                                    cell.SetCellValue(strX)
                                    setCellDataType(sheet, n, 1, n, LINE_KEY)

                                    n = n + 1
                                    HSSFRow1 = sheet.CreateRow(n)
                                    HSSFRow1.HeightInPoints = 24
                                    ' Supplier code and name span columns 0-3, and the print date
                                    ' from Cdays spans columns 4-6 on the same row.
                                    StrKey = fw("廠商：") & rs.Rows(CntRec).Item("C02").ToString.Trim & rs.Rows(CntRec).Item("Sname").ToString.Trim
                                    cell = HSSFRow1.CreateCell(0)
                                    cell.CellStyle = S12_T1
                                    cell.SetCellValue(StrKey)
                                    setCellDataType(sheet, n, 0, n, 3)

                                    StrKey = fw("列印日期：") & Cdays()
                                    cell = HSSFRow1.CreateCell(4)
                                    cell.CellStyle = S12_T2
                                    cell.SetCellValue(StrKey)
                                    setCellDataType(sheet, n, 4, n, LINE_KEY)

                                    n = n + 1
                                    HSSFRow1 = sheet.CreateRow(n)
                                    HSSFRow1.HeightInPoints = 24
                                    ' Purchase number and purchase date on the left; on the right,
                                    ' the same number between asterisks in the barcode font.
                                    StrKey = fw("單號：") + rs.Rows(CntRec).Item("A01") & "  " & fw("採購日期：") + rs.Rows(CntRec).Item("C01")
                                    cell = HSSFRow1.CreateCell(0)
                                    cell.CellStyle = S12_T1
                                    cell.SetCellValue(StrKey)
                                    setCellDataType(sheet, n, 0, n, 3)

                                    StrKey = "*" + rs.Rows(CntRec).Item("A01") & "*"
                                    cell = HSSFRow1.CreateCell(4)
                                    cell.CellStyle = stylebarcod
                                    cell.SetCellValue(StrKey)
                                    setCellDataType(sheet, n, 4, n, LINE_KEY)

                                    n = n + 1
                                    HSSFRow1 = sheet.CreateRow(n)
                                    HSSFRow1.HeightInPoints = 24
                                    ' With PuC18 = "B", the purchaser code C08 is shown before the
                                    ' employee name.
                                    StrKey = fw("採購人員：") + IIf(PuC18 = "B", Trim(rs.Rows(CntRec).Item("C08") & "") & " ", "") + rs.Rows(CntRec).Item("EmpName")
                                    cell = HSSFRow1.CreateCell(0)
                                    cell.CellStyle = S12_T1
                                    cell.SetCellValue(StrKey)
                                    setCellDataType(sheet, n, 0, n, 3)
                                    cell = HSSFRow1.CreateCell(4)
                                    cell.CellStyle = S12_T2
                                    setCellDataType(sheet, n, 4, n, LINE_KEY)
                                    ' In "A" mode the total page count is only known after layout,
                                    ' so the row index is stored and the label is filled in later.
                                    ' Otherwise the label uses the StrPage estimate immediately.
                                    If PuC56 = "A" Then
                                        StrPage2(CntRow) = n
                                    Else
                                        StrKey = fw("頁： ") & CntRow & "/" & StrPage
                                        cell = HSSFRow1.CreateCell(4)
                                        cell.CellStyle = S12_T2
                                        cell.SetCellValue(StrKey)
                                        setCellDataType(sheet, n, 4, n, LINE_KEY)
                                    End If

                                    n = n + 1
                                    HSSFRow1 = sheet.CreateRow(n)
                                    HSSFRow1.HeightInPoints = 24
                                    ' Header note from C05; a null value becomes an empty string
                                    ' through the & "" concatenation.
                                    StrKey = fw("備註：") & Trim(rs.Rows(CntRec).Item("C05") & "")
                                    cell = HSSFRow1.CreateCell(0)
                                    cell.CellStyle = S12_T1
                                    cell.SetCellValue(StrKey)
                                    setCellDataType(sheet, n, 0, n, LINE_KEY)

                                    n = n + 1
                                    HSSFRow1 = sheet.CreateRow(n)
                                    HSSFRow1.HeightInPoints = 24
                                    ' Column headings: sequence, code, name, quantity, unit (text
                                    ' only when PuC101 = "A"), price and amount.
                                    cell = HSSFRow1.CreateCell(0)
                                    cell.CellStyle = sTitle1
                                    cell.SetCellValue(fw("序"))
                                    cell = HSSFRow1.CreateCell(1)
                                    cell.CellStyle = sTitle1
                                    cell.SetCellValue(fw("商品代號"))
                                    cell = HSSFRow1.CreateCell(2)
                                    cell.CellStyle = sTitle1
                                    cell.SetCellValue(fw("商品名稱"))
                                    cell = HSSFRow1.CreateCell(3)
                                    cell.CellStyle = sTitle1
                                    cell.SetCellValue(fw("數量"))
                                    cell = HSSFRow1.CreateCell(4)
                                    cell.CellStyle = sTitle1
                                    If PuC101 = "A" Then
                                        cell.SetCellValue(fw("單位"))
                                    End If
                                    cell = HSSFRow1.CreateCell(5)
                                    cell.CellStyle = sTitle1
                                    cell.SetCellValue(fw("單價"))
                                    cell = HSSFRow1.CreateCell(6)
                                    cell.CellStyle = sTitle1
                                    cell.SetCellValue(fw("金額"))

                                    n = n + 1
                                    HSSFRow1 = sheet.CreateRow(n)
                                    HSSFRow1.HeightInPoints = 24

                                    ' One more page has been started for this purchase.
                                    CntRow = CntRow + 1
                                    ' Starting line count for the page budget: the header block
                                    ' counts as 8 lines with a logo and 7 without.
                                    If bolPic Then
                                        r = 8
                                    Else
                                        r = 7
                                    End If
                                    bolFirst = False
                                End If

                                ' Tall rows are considered only in PuC56 = "A" mode or when the
                                ' item has a note; otherwise the plain branch writes the sequence
                                ' and code.
                                If PuC56 = "A" Or rs2.Rows(i).Item("ps1") & "" <> "" Then
                                    Try
                                        Dim bytes As Byte()
                                        ' The item image file is named "Item" plus the trimmed
                                        ' product code, with no extension.
                                        If My.Computer.FileSystem.FileExists(Apppath & "\Image" & "\" & "Item" & rs2.Rows(i).Item("C01").ToString.Trim) Then
                                            ' A tall row needs r + 6 <= nMaxLine - 3 because it
                                            ' consumes 3 extra budget lines. For example, r = 20
                                            ' and nMaxLine = 34 gives 26 <= 31, so it fits and
                                            ' nMaxLine drops to 31.
                                            If r + 6 <= nMaxLine - 3 Then

                                                bytes = System.IO.File.ReadAllBytes(Apppath & "\Image" & "\" & "Item" & rs2.Rows(i).Item("C01").ToString.Trim)
                                                Dim pictureIndex As Integer = workbook.AddPicture(bytes, NPOI.SS.UserModel.PictureType.JPEG)
                                                Dim patriarch As NPOI.HSSF.UserModel.HSSFPatriarch = sheet.CreateDrawingPatriarch()
                                                Dim anchor As NPOI.HSSF.UserModel.HSSFClientAnchor = New NPOI.HSSF.UserModel.HSSFClientAnchor(20, 10, 500, 245, 1, n, 1, n)
                                                Dim pic As NPOI.HSSF.UserModel.HSSFPicture = patriarch.CreatePicture(anchor, pictureIndex)

                                                cell = HSSFRow1.CreateCell(0)
                                                cell.CellStyle = style1
                                                cell.SetCellValue(CStr(i + 1))
                                                cell = HSSFRow1.CreateCell(1)
                                                cell.CellStyle = style1
                                                ' The leading spaces push the code text to the right
                                                ' of the picture anchored in the same cell.
                                                cell.SetCellValue(Space(28) & Trim(rs2.Rows(i).Item("C01")) & "")
                                                nMaxLine = nMaxLine - 3
                                                HSSFRow1.HeightInPoints = 96
                                            Else
                                                ' No room for a tall row: pad blank rows while r + 6
                                                ' <= nMaxLine, then break the page. For example, r =
                                                ' 27 and nMaxLine = 34 adds two rows (r = 28, 29)
                                                ' before stopping at 35 > 34.
                                                If r + 6 <= nMaxLine Then
                                                    Do While r + 6 <= nMaxLine
                                                        r = r + 1
                                                        n = n + 1
                                                        HSSFRow1 = sheet.CreateRow(n)
                                                        HSSFRow1.HeightInPoints = 24
                                                    Loop
                                                    ' Step back so that the same item is placed first on
                                                    ' the next page.
                                                    i = i - 1
                                                    GoTo Break_Page
                                                Else
                                                    i = i - 1
                                                    GoTo Break_Page
                                                End If
                                            End If

                                        Else
                                            ' No image file: only an item with a note gets a tall
                                            ' row, under the same budget test as an image row.
                                            If rs2.Rows(i).Item("ps1") & "" <> "" Then
                                                If r + 6 <= nMaxLine - 3 Then
                                                    HSSFRow1.HeightInPoints = 96
                                                    nMaxLine = nMaxLine - 3
                                                Else
                                                    If r + 6 <= nMaxLine Then
                                                        Do While r + 6 <= nMaxLine
                                                            r = r + 1
                                                            n = n + 1
                                                            HSSFRow1 = sheet.CreateRow(n)
                                                            HSSFRow1.HeightInPoints = 24
                                                        Loop
                                                        i = i - 1
                                                        GoTo Break_Page
                                                    Else
                                                        i = i - 1
                                                        GoTo Break_Page
                                                    End If

                                                End If

                                            End If
                                            ' Code cell without the padding used when a picture
                                            ' shares the cell.
                                            cell = HSSFRow1.CreateCell(0)
                                            cell.CellStyle = style1
                                            cell.SetCellValue(CStr(i + 1))
                                            cell = HSSFRow1.CreateCell(1)
                                            cell.CellStyle = style1
                                            cell.SetCellValue(Trim(rs2.Rows(i).Item("C01")) & "")

                                        End If
                                    Catch ex As Exception
                                        ' Any error while reading or embedding the image falls
                                        ' back to a plain sequence and code cell.
                                        cell = HSSFRow1.CreateCell(0)
                                        cell.CellStyle = style1
                                        cell.SetCellValue(CStr(i + 1))
                                        cell = HSSFRow1.CreateCell(1)
                                        cell.CellStyle = style1
                                        cell.SetCellValue(Trim(rs2.Rows(i).Item("C01")) & "")
                                    End Try
                                Else
                                    cell = HSSFRow1.CreateCell(0)
                                    cell.CellStyle = style1
                                    cell.SetCellValue(CStr(i + 1))
                                    cell = HSSFRow1.CreateCell(1)
                                    cell.CellStyle = style1
                                    cell.SetCellValue(Trim(rs2.Rows(i).Item("C01")) & "")

                                End If

                                ' With a note, the product name and the note go on two lines in
                                ' the wrapping style.
                                cell = HSSFRow1.CreateCell(2)
                                If rs2.Rows(i).Item("ps1") & "" <> "" Then
                                    cell.CellStyle = style11
                                    cell.SetCellValue(rs2.Rows(i).Item("C01name") & vbNewLine & rs2.Rows(i).Item("ps1").ToString.Trim)
                                Else
                                    cell.CellStyle = style1
                                    cell.SetCellValue(rs2.Rows(i).Item("C01name") & "")
                                End If

                                ' The unit text is written only when PuC101 = "A", matching the
                                ' column heading.
                                StrKey = ""
                                If PuC101 = "A" Then
                                    StrKey = " " & rs2.Rows(i).Item("單位")
                                Else
                                    StrKey = ""
                                End If
                                cell = HSSFRow1.CreateCell(3)
                                cell.CellStyle = style2
                                cell.SetCellValue(Convert.ToDouble(rs2.Rows(i).Item("Qty")))

                                cell = HSSFRow1.CreateCell(4)
                                cell.CellStyle = style1
                                cell.SetCellValue(StrKey)

                                cell = HSSFRow1.CreateCell(5)
                                cell.CellStyle = style2
                                ' Price and amount are filled only when amt is non-empty, and the
                                ' amount is CDBL_X(Qty) * CDBL_X(Amt). For example, Qty 3 and Amt
                                ' 12.5 give 37.5.
                                If Trim(rs2.Rows(i).Item("Amt") & "") <> "" Then
                                    cell.SetCellValue(Convert.ToDouble(rs2.Rows(i).Item("Amt") & ""))
                                End If
                                cell = HSSFRow1.CreateCell(6)
                                cell.CellStyle = style2
                                If rs2.Rows(i).Item("Amt") & "" <> "" Then
                                    cell.SetCellValue(Convert.ToDouble(CDBL_X(rs2.Rows(i).Item("Qty")) * CDBL_X(rs2.Rows(i).Item("Amt")) & ""))
                                End If

                                ' Running totals for this purchase: quantity for every item,
                                ' amount only for items that have a price.
                                Str(4) = Str(4) + rs2.Rows(i).Item("Qty")
                                If rs2.Rows(i).Item("Amt") & "" <> "" Then
                                    Str(7) = Str(7) + (CDBL_X(rs2.Rows(i).Item("Qty")) * CDBL_X(rs2.Rows(i).Item("Amt")))
                                End If

                                ' One budget line used; move to a fresh row for the next item or
                                ' for the totals.
                                r = r + 1
                                n = n + 1
                                HSSFRow1 = sheet.CreateRow(n)
                                HSSFRow1.HeightInPoints = 24
                                If ComboprnType.SelectedValue = "1" Then ProgressBar1.Value = ProgressBar1.Value + 1
                                ' The page continues while r + 4 < nMaxLine. For example, r = 30
                                ' with nMaxLine = 34 fails the test, so control falls into
                                ' Break_Page.
                                If r + 4 < nMaxLine Then GoTo Continue_For

Break_Page:
                                ' Reached either by falling through when the budget runs out or by
                                ' a GoTo with i already decremented; either way, the next item
                                ' gets a new header block.
                                bolFirst = True
                                ' If items remain, pad from n to n + (nMaxLine - r) so that the
                                ' next header starts on a new printed page. For example, n = 40, r
                                ' = 30 and nMaxLine = 34 create rows 40 to 44 and leave n = 44.
                                If i <> rs2.Rows.Count - 1 Then
                                    nEnd = n + (nMaxLine - r)
                                    For n2 = n To nEnd
                                        HSSFRow1 = sheet.CreateRow(n2)
                                        HSSFRow1.HeightInPoints = 24
                                    Next
                                    n = nEnd
                                    Continue For
                                End If
                                ' The last item filled the page, so the totals go here, and
                                ' Continue For then ends the item loop.
                                StrKey = fw("數量合計：")
                                cell = HSSFRow1.CreateCell(1)
                                cell.CellStyle = S12_T2
                                cell.SetCellValue(StrKey)
                                cell = HSSFRow1.CreateCell(2)
                                cell.CellStyle = S12_T
                                cell.SetCellValue(Convert.ToDouble(CStr(Str(4))))

                                StrKey = fw("採購金額：")
                                cell = HSSFRow1.CreateCell(4)
                                cell.CellStyle = S12_T1
                                cell.SetCellValue(StrKey)
                                ' The amount label spans columns 4-5, and the total goes in column
                                ' 6.
                                setCellDataType(sheet, n, 4, n, 5)
                                cell = HSSFRow1.CreateCell(6)
                                cell.CellStyle = S12_T
                                cell.SetCellValue(Convert.ToDouble(CStr(Str(7))))

                                n = n + 1
                                HSSFRow1 = sheet.CreateRow(n)
                                HSSFRow1.HeightInPoints = 24
                                Continue For

Continue_For:
                                ' Totals are written only after the last item when the page still
                                ' had room.
                                If i = rs2.Rows.Count - 1 Then
                                    StrKey = fw("數量合計：")
                                    cell = HSSFRow1.CreateCell(1)
                                    cell.CellStyle = S12_T2
                                    cell.SetCellValue(StrKey)
                                    cell = HSSFRow1.CreateCell(2)
                                    cell.CellStyle = S12_T
                                    cell.SetCellValue(Convert.ToDouble(CStr(Str(4))))

                                    StrKey = fw("採購金額：")
                                    cell = HSSFRow1.CreateCell(4)
                                    cell.CellStyle = S12_T1
                                    cell.SetCellValue(StrKey)
                                    setCellDataType(sheet, n, 4, n, 5)
                                    cell = HSSFRow1.CreateCell(6)
                                    cell.CellStyle = S12_T
                                    cell.SetCellValue(Convert.ToDouble(CStr(Str(7))))

                                    n = n + 1
                                    HSSFRow1 = sheet.CreateRow(n)
                                    HSSFRow1.HeightInPoints = 24
                                    ' Pads the rest of the page, leaving room for the signature
                                    ' lines. For example, r = 15, nMaxLine = 34 and n = 25 give
                                    ' nEnd = 25 + 16 = 41.
                                    If nMaxLine - r > 0 Then
                                        nEnd = n + (nMaxLine - (r + 3))
                                        For n2 = n To nEnd
                                            HSSFRow1 = sheet.CreateRow(n2)
                                            HSSFRow1.HeightInPoints = 24
                                        Next
                                        n = nEnd
                                    End If

                                End If
                            Next

                            ' Signature line for review, preparer and receipt, written once per
                            ' purchase after its items; it spans columns 0-6 over two rows.
                            StrKey = ""
                            StrKey = StrKey & fw("審    核 ______________") & Space(4)
                            StrKey = StrKey & fw("製    表 ______________") & Space(4)
                            StrKey = StrKey & fw("簽    收 ______________")
                            cell = HSSFRow1.CreateCell(0)
                            cell.CellStyle = S12_T3
                            cell.SetCellValue(StrKey)
                            setCellDataType(sheet, n, 0, n + 1, LINE_KEY)
                            n = n + 1
                            HSSFRow1 = sheet.CreateRow(n)
                            HSSFRow1.HeightInPoints = 24
                            n = n + 1
                            HSSFRow1 = sheet.CreateRow(n)
                            HSSFRow1.HeightInPoints = 24

                            ' "A" mode only: each recorded label row receives "page i/total",
                            ' using the final CntRow - 1 as the total. Empty slots are skipped.
                            For i1 = 1 To StrPage2.Count - 1
                                If StrPage2(i1) <> "" Then
                                    StrKey = fw("頁： ") & i1 & "/" & (CntRow - 1)
                                    cell = CType(sheet.GetRow(CInt(StrPage2(i1))), NPOI.HSSF.UserModel.HSSFRow).GetCell(4)
                                    cell.SetCellValue(StrKey)
                                End If
                            Next

                        Catch ex As Exception
                            ' Rethrows through Err.Raise so the outer handler reports the error;
                            ' the Finally still disposes rs2.
                            Err.Description = Err.Description
                            Err.Raise(1)
                        Finally
                            rs2.Dispose()
                        End Try

                        ' In range mode, one progress step per completed purchase.
                        If ComboprnType.SelectedValue = "2" Then ProgressBar1.Value = ProgressBar1.Value + 1

                        ' Resetting the totals, page counter and bolFirst makes each purchase
                        ' start on a fresh page, with its own totals and page numbers.
                        Str(4) = 0
                        Str(7) = 0
                        CntRow = 1
                        bolFirst = True
                    Next
                    ' Portrait, centred horizontally on the page; FitToPage is off, so printing
                    ' uses the 100 percent scale rather than the fit settings.
                    sheet.PrintSetup.PaperSize = 9
                    sheet.PrintSetup.Landscape = False
                    sheet.VerticallyCenter = False
                    sheet.HorizontallyCenter = True

                    sheet.PrintSetup.FitWidth = 1
                    sheet.PrintSetup.FitHeight = 1
                    sheet.FitToPage = False
                    sheet.PrintSetup.Scale = 100
                    sheet.DisplayGridlines = True
                    ' Gridlines show on screen but are not printed.
                    sheet.IsPrintGridlines = False

                    ' All four margins are 0.3, in the inch units NPOI uses for sheet margins.
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)

                    ' Widths are in 1/256 of a character. "A" mode widens the code column to 27
                    ' characters (6912 / 256) to hold the picture and padded code, versus 16
                    ' (4096) otherwise.
                    If PuC56 = "A" Then
                        sheet.SetColumnWidth(0, 1280)
                        sheet.SetColumnWidth(1, 6912)
                        sheet.SetColumnWidth(2, 7168)
                        sheet.SetColumnWidth(3, 1536)
                        sheet.SetColumnWidth(4, 1536)
                        sheet.SetColumnWidth(5, 1536)
                        sheet.SetColumnWidth(6, 3328)
                    Else
                        sheet.SetColumnWidth(0, 1280)
                        sheet.SetColumnWidth(1, 4096)
                        sheet.SetColumnWidth(2, 8448)
                        sheet.SetColumnWidth(3, 1792)
                        sheet.SetColumnWidth(4, 1792)
                        sheet.SetColumnWidth(5, 1792)
                        sheet.SetColumnWidth(6, 4608)
                    End If

                    ' The stream is rewound and copied to a byte array, which is then written to
                    ' the target file; FileMode.Create overwrites any existing file.
                    workbook.Write(stream)
                    stream.Flush()
                    stream.Position = 0
                    Dim buf() As Byte = stream.ToArray
                    ' A millisecond timestamp gives each shown report its own TEMP file, while the
                    ' non-show path overwrites the same file on each call.
                    If bolShow = True Then
                        strFileName = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    Else
                        strFileName = Apppath & "\Excel\Purchase_Temp.xls"
                    End If
                    Dim fs As New System.IO.FileStream(strFileName, System.IO.FileMode.Create)
                    fs.Write(buf, 0, buf.Length)
                    fs.Flush()
                    fs.Close()

                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' Runs even when building failed. In show mode, a False result from
                    ' pub_open_prnExcel raises the message it returns; otherwise X1 is hidden and
                    ' quit.
                    If bolShow = True Then
                        Dim aryRetStr As String = ""
                        If Not pub_open_prnExcel(X1, strFileName, aryRetStr) Then
                            Err.Description = aryRetStr
                            Err.Raise(1)
                        End If
                    Else
                        X1.Visible = False
                        X1.Quit()
                    End If
                End Try
            Else
                ' Raised to the outer Catch, which shows it through ShowMsg.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' Every error raised above ends here; the message is shown and not rethrown.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Restores the controls hidden at the start and releases the header table in every
            ' case.
            Button1.Visible = True
            Button2.Visible = True
            btnSendMail.Visible = True
            ProgressBar1.Visible = False
            rs.Dispose()
        End Try
    End Sub

End Class
