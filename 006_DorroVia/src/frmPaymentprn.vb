''' <summary>
''' Builds and prints "other expense" vouchers. The user picks either one voucher number or a date
''' range, and the code queries voucher headers joined with their detail lines. Each voucher is laid
''' out as a block of fixed-length pages in a single NPOI .xls sheet, which is saved under TEMP and
''' passed to Fun_Excel for printing. gHelp puts a number into TxtNo before ShowDialog raises Load,
''' and Load uses that number to choose between number mode and a locked date-range mode.
''' Button1_Click then makes one pass over rows sorted by voucher and line, keeping the current
''' sheet row, page counters and running total in locals.
''' </summary>
Public Class frmPaymentprn
#Region "Help"
    ''' <summary>
    ''' Copies the caller's number into TxtNo, then shows the form modally. The return value is True
    ''' whether or not ShowDialog completes normally, because any exception is caught here.
    ''' </summary>
    Public Function gHelp(ByVal frmPrnNo As String _
                           , Optional ByVal C02 As String = "" _
                           , Optional ByVal bolSendMail As Boolean = False) As Boolean
        Try
            TxtNo.Text = frmPrnNo
            ' ShowDialog raises Load, so TxtNo must already hold the number at this point for Load
            ' to enable number mode.
            Me.ShowDialog()
        Catch ex As Exception

        End Try
        Return True
    End Function
#End Region
    ''' <summary>
    ''' Set to Fun_Days.FormatData() at the start of each print run. It is the same format string
    ''' that the numeric cell styles pass to GetFormat.
    ''' </summary>
    Dim cPrnNum As String
    ''' <summary>
    ''' Line budget for one printed page. A page header is scheduled once the used line count plus
    ''' four reaches this value. It is reset to 33 at every page header.
    ''' </summary>
    Dim nMaxLine As Integer = 33
    ''' <summary>
    ''' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
    ''' </summary>
    Private Sub prnSaleDetial_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after gHelp has set TxtNo. It fills the mode combo, sets default dates and colours, and
    ''' picks the starting mode from whether a number was supplied.
    ''' </summary>
    Private Sub prnSaleDetial_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        ' When Fun_Days.titletype is true, the caption is prefixed with the form's name in
        ' brackets.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & Me.Text
        Fun_frmAuto.SetFontSize(Me)

        Dim ArrType(1) As String
        Dim ArrText(1) As String

        ' The value strings "1" (by number) and "2" (by date range) are what Button1_Click and the
        ' combo handler compare SelectedValue against.
        ArrType(0) = "1"
        ArrText(0) = "依單號"

        ArrType(1) = "2"
        ArrText(1) = "依日期區間"

        Fun_Days.ComboListsNotDB(ComboprnType, ArrType, ArrText)
        ' Number input is shown first. The check further down switches to the date fields when no
        ' number was given.
        showLable(True)
        ' The default range runs from the first day of the current month to today, both taken from
        ' Fun_Days.Cdays.
        txtD1.Text = Fun_Days.FormatDay(Fun_Days.Cdays(), "yyyy/MM/01")
        txtD2.Text = Fun_Days.Cdays()

        TxtNo.BackColor = Fun_Days.LockColor
        TxtNo.ReadOnly = False

        txtD1.BackColor = Fun_Days.SelectColor
        txtD2.BackColor = Fun_Days.SelectColor

        ComboprnType.BackColor = Fun_Days.UnLockColor

        ' With no number there is nothing to print in number mode. Date-range mode is therefore
        ' forced and the combo is locked so the user cannot switch back.
        If TxtNo.Text.Trim = "" Then
            ComboprnType.SelectedValue = "2"
            ComboprnType.Enabled = False
            showLable(False)
        Else
            ComboprnType.Enabled = True
        End If

        Fun_Days.ms_ttf(Me, "微軟正黑體")
    End Sub

    ''' <summary>
    ''' Queries the vouchers for the chosen mode and writes every voucher into one sheet. Each
    ''' voucher gets page headers, detail rows, a total, blank padding up to the page length, and a
    ''' signature footer. Page labels are filled in afterwards, once the page count is known. The
    ''' file is then saved and opened for printing. Every failure ends in the outer Catch, which
    ''' reports it with ShowMsg.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim strSQL As String = ""
        Dim storeName As String
        Dim DT As New DataTable
        Dim strEx As String = ""
        Dim nCount2 As Integer
        Try

            ' The buttons are hidden while the sheet is built so the run cannot be restarted or
            ' the form closed midway. The Finally block restores them.
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            cPrnNum = Fun_Days.FormatData()
            storeName = IIf(Fun_Days.PuStoreName.Trim = "", Fun_frmAuto.fw("請至[設定]輸入公司名稱"), Fun_Days.PuStoreName.Trim)
            Dim sg2 As String
            Dim aPage1 As String
            Dim aPage() As String
            Dim strTitle2 As String = ""
            Dim strTitle As String = Fun_frmAuto.fw("《 其他支出 》") & strTitle2

            ' This second assignment replaces the one above. It is the text printed as each page's
            ' title: the store name in brackets followed by the expense label.
            storeName = "【" & IIf(Fun_Days.PuStoreName.Trim = "", Fun_frmAuto.fw("請至[設定]輸入公司名稱"), Fun_Days.PuStoreName.Trim) & "】" & "其他支出"


            ' Header table a is inner-joined to detail table b, so a voucher with no detail lines
            ' returns no rows. The vendor (c) and applicant (d) tables are left-joined, so a
            ' missing master record only leaves that name blank.
            strSQL = " select a.A01 as 單號,a.C01 as 日期,a.C02 as 廠商代號,c.C02 as 廠商名稱"
            strSQL &= ",b.A02 as 序號,b.C01 as 品名,b.C02 as 規格,b.C03 as 數量,b.C04 as 單價,b.C05 as 金額,a.C04 as 據點代號,a.C03 as 備註,"

            strSQL &= "a.C10 as 發票號碼,a.C19 as 申請人代碼,d.C02 as 申請人名稱 "
            strSQL &= " from (((TBB167 as a"
            strSQL &= " inner join TBB168 as b on a.A01=b.A01)"
            strSQL &= " left join TBA006 as c on a.C02=c.A01)"
            strSQL &= " left join TBA007 as d on a.C19=d.A01)"
            strSQL &= " where 1=1"
            ' In number mode with a blank number, or in date mode with either date blank, no
            ' filter is added and every voucher is returned.
            If ComboprnType.SelectedValue = "1" Then
                If TxtNo.Text.Trim <> "" Then
                    strSQL &= " and a.A01 = {0} "
                    ' String.Format runs over the whole SQL text, so the text built before it must
                    ' contain no braces. The placeholder receives whatever Fun_Days.SqlInsert
                    ' returns for the input.
                    strSQL = String.Format(strSQL, Fun_Days.SqlInsert(TxtNo.Text, False))
                End If
            Else
                If txtD1.Text.Trim <> "" And txtD2.Text.Trim <> "" Then
                    ' Both range ends are inclusive because BETWEEN is used on a.C01.
                    strSQL &= " and a.C01 between {0} and {1}"
                    strSQL = String.Format(strSQL, Fun_Days.SqlInsert(txtD1.Text, False), Fun_Days.SqlInsert(txtD2.Text, False))
                End If
            End If
            ' This ordering is required. The row loop starts a new voucher whenever 單號 differs
            ' from the previous row, so all rows of one voucher must be adjacent, and detail lines
            ' then print in sequence order.
            strSQL &= " order by a.A01,b.A02 "
            ' Uses the shared command and adapter on Fun_Days.AdoConn1, overwriting their
            ' CommandText and SelectCommand.
            Fun_Days.AdoConn1.objCmd.CommandText = strSQL
            Fun_Days.AdoConn1.objAdapt.SelectCommand = Fun_Days.AdoConn1.objCmd
            Fun_Days.AdoConn1.objAdapt.Fill(DT)
            ' When no rows come back, the Else branch raises "無符合資料" and the outer handler shows
            ' it.
            If DT.Rows.Count > 0 Then
                Try
                    Dim strMail As String
                    Dim cellX As Integer
                    Dim nRowTop As Integer = 0
                    Dim nNowRow As Integer = 0
                    Dim nCount As Integer = 1
                    Dim nReset As Boolean

                    ' The whole .xls workbook is built in memory and written to disk only after
                    ' all vouchers are laid out.
                    Dim workbook As NPOI.HSSF.UserModel.HSSFWorkbook = New NPOI.HSSF.UserModel.HSSFWorkbook()
                    Dim ms As New IO.MemoryStream
                    Dim wsheet As NPOI.HSSF.UserModel.HSSFSheet = workbook.CreateSheet
                    Dim dataFormat As NPOI.HSSF.UserModel.HSSFDataFormat = workbook.CreateDataFormat()
                    Dim format = workbook.CreateDataFormat()
                    Dim font1 As NPOI.SS.UserModel.IFont = workbook.CreateFont
                    Dim font2 As NPOI.SS.UserModel.IFont
                    Dim font3 As NPOI.SS.UserModel.IFont
                    Dim font4 As NPOI.SS.UserModel.IFont
                    Dim style1 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style2 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style3 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style4 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style5 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style6_1 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style8_1 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style8 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim style9 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim row1 As NPOI.HSSF.UserModel.HSSFRow
                    Dim cell As NPOI.HSSF.UserModel.HSSFCell
                    Dim sum_Y As Decimal
                    Dim ts() As Byte
                    Dim Msg As String
                    ' font1 is 16-point bold (title), font2 is 12-point bold (header lines and
                    ' totals), and font3 is 12-point regular (detail rows).
                    Fun_Excel.fun_excel_font(font1, 16, True, 0)
                    font2 = workbook.CreateFont
                    Fun_Excel.fun_excel_font(font2, 12, True, 0)
                    font3 = workbook.CreateFont
                    Fun_Excel.fun_excel_font(font3, 12, False, 0)
                    font4 = workbook.CreateFont
                    ' font4 comes from Fun_Excel.fun_excel_fontBarcod and is used only by style8
                    ' for the asterisk-wrapped voucher number.
                    Fun_Excel.fun_excel_fontBarcod(font4, 10, False, 0)

                    style1 = workbook.CreateCellStyle
                    style1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style1.SetFont(font1)

                    style2 = workbook.CreateCellStyle
                    style2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style2.SetFont(font2)

                    Dim style11 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    style11.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style11.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    ' This style, along with style9 and style8_1, takes its number format from the
                    ' same Fun_Days.FormatData string stored in cPrnNum.
                    style11.DataFormat = dataFormat.GetFormat(Fun_Days.FormatData)
                    style11.SetFont(font2)

                    style3 = workbook.CreateCellStyle
                    style3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style3.SetFont(font2)

                    style9 = workbook.CreateCellStyle
                    style9.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style9.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style9.DataFormat = dataFormat.GetFormat(Fun_Days.FormatData)
                    style9.SetFont(font2)

                    style5 = workbook.CreateCellStyle
                    style5.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style5.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style5.SetFont(font2)

                    Dim style10 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    style10.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    style10.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    style10.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    style10.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    style10.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style10.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style10.SetFont(font1)

                    Dim style12 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    style12.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    style12.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    style12.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    style12.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    style12.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style12.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style12.SetFont(font2)

                    style6_1 = workbook.CreateCellStyle
                    style6_1.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    style6_1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    style6_1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style6_1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style6_1.SetFont(font2)

                    Dim style7_1 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    style7_1.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    style7_1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    style7_1.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    style7_1.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    style7_1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style7_1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    style7_1.SetFont(font3)

                    ' The detail-row styles (style4, style6, style7, style8_1) share a hairline
                    ' bottom border and the regular font3.
                    style4 = workbook.CreateCellStyle
                    style4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style4.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    style4.SetFont(font3)

                    Dim style6 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    style6.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style6.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style6.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    style6.SetFont(font3)

                    Dim style7 As NPOI.HSSF.UserModel.HSSFCellStyle = workbook.CreateCellStyle
                    style7.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style7.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    style7.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    style7.WrapText = True
                    style7.SetFont(font3)

                    style8_1 = workbook.CreateCellStyle
                    style8_1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style8_1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style8_1.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    style8_1.DataFormat = dataFormat.GetFormat(Fun_Days.FormatData)
                    style8_1.SetFont(font3)

                    style8 = workbook.CreateCellStyle
                    style8.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    style8.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    style8.SetFont(font4)

                    ' row1 always holds the row where the next cell goes. Every step that advances
                    ' nRowTop creates the new row immediately, so a later CreateCell never lands
                    ' on a missing row.
                    row1 = wsheet.CreateRow(nRowTop)
                    ' cellX is the last column index. Headers and spans cover columns 0 to 5.
                    cellX = 5
                    ' Setting nReset here makes the first detail row of the first voucher print a
                    ' page header.
                    nReset = True
                    strMail = ""
                    sum_Y = 0

                    For ix As Integer = 0 To DT.Rows.Count - 1
                        ' A change of 單號 marks the first row of a new voucher. Later rows of the
                        ' same voucher fail this test and are handled through DT1 instead.
                        If strMail <> DT.Rows(ix).Item("單號").ToString.Trim Then
                            sum_Y = 0
                            strMail = DT.Rows(ix).Item("單號").ToString.Trim
                            Dim DT1 As New DataTable
                            Try
                                ' DT1 holds only this voucher's rows. CopyToDataTable is never
                                ' given an empty sequence because the current row itself matches.
                                DT1 = DT.AsEnumerable.Where(Function(x) x.Item("單號").ToString.Trim = strMail).CopyToDataTable

                                '先計算總頁數
                                ProgressBar1.Maximum = DT1.Rows.Count + 1
                                ProgressBar1.Value = 0
                                ' aPage1 is the page count estimated at 20 lines per page. For
                                ' example, 45 rows gives Int(2.25) = 2, and the remainder of 5
                                ' raises it to 3. A real page holds 23 detail rows (22 with a
                                ' logo), so the estimate is never below the pages actually used.
                                ' The value is stored as text and converted back when it is next
                                ' used.
                                aPage1 = Int(DT1.Rows.Count / 20)
                                If DT1.Rows.Count Mod 20 <> 0 Then
                                    aPage1 = Int(aPage1) + 1
                                End If
                                ' ReDim gives a fresh, empty page-row array for each voucher, with
                                ' five spare slots. For 45 rows that means 3 + 5, so indices 0 to
                                ' 8.
                                ReDim aPage(aPage1 + 5)

                                For ii As Integer = 0 To DT1.Rows.Count - 1
                                    '表頭
                                    If nReset Then
                                        nMaxLine = 33
                                        Dim blIMG As Boolean = False

                                        'logo  位置
                                        Call Fun_Print.subLogoSet((DT1.Rows(ii).Item("據點代號") & "").ToString.Trim, True, True)
                                        If My.Computer.FileSystem.FileExists(Fun_Days.Apppath & "\Image\" & Fun_Days.PuIMGLOG_001) Then
                                            blIMG = True
                                            'load Excel 抓取圖片
                                            Dim bytes As Byte() = System.IO.File.ReadAllBytes(Fun_Days.Apppath & "\Image\" & Fun_Days.PuIMGLOG_001)
                                            Dim pictureIdx As Integer = workbook.AddPicture(bytes, NPOI.SS.UserModel.PictureType.JPEG)
                                            Dim patriarch As NPOI.HSSF.UserModel.HSSFPatriarch = wsheet.CreateDrawingPatriarch()
                                            ' In HSSF the anchor offsets are in 1/1024 of a column
                                            ' width and 1/256 of a row height. The picture
                                            ' therefore runs from column 0 to column 1 inside the
                                            ' current title row.
                                            Dim anchor As NPOI.HSSF.UserModel.HSSFClientAnchor = New NPOI.HSSF.UserModel.HSSFClientAnchor(20, 10, 350, 245, 0, nRowTop, 1, nRowTop)
                                            Dim pict As NPOI.HSSF.UserModel.HSSFPicture = patriarch.CreatePicture(anchor, pictureIdx)
                                        End If
                                        ' The title row is 72 points tall when a logo is placed
                                        ' and 48 points without one.
                                        If blIMG Then
                                            row1.HeightInPoints = 72
                                        Else
                                            row1.HeightInPoints = 48
                                        End If
                                        cell = row1.CreateCell(1)
                                        cell.CellStyle = style1
                                        cell.SetCellValue(storeName)
                                        ' The title cell sits in column 1. The range row nRowTop,
                                        ' columns 1 to 5, is passed to Fun_Excel.setCellDataType.
                                        Fun_Excel.setCellDataType(wsheet, nRowTop, 1, nRowTop, cellX)
                                        nRowTop = nRowTop + 1
                                        row1 = wsheet.CreateRow(nRowTop)
                                        row1.HeightInPoints = 24
                                        ' The test reads DT1, but the text is taken from
                                        ' DT.Rows(ix). Both refer to the same voucher, because ix
                                        ' is its first row and these columns come from the header
                                        ' and vendor tables.
                                        If (DT1.Rows(ii).Item("廠商代號") & "").ToString.Trim <> "" Then
                                            sg2 = Fun_frmAuto.fw("廠商：") & Fun_App10.Trim(DT.Rows(ix).Item("廠商代號")) & Fun_App10.Trim(DT.Rows(ix).Item("廠商名稱"))
                                        Else
                                            sg2 = ""
                                        End If
                                        cell = row1.CreateCell(0)
                                        cell.CellStyle = style2
                                        cell.SetCellValue(sg2)
                                        Fun_Excel.setCellDataType(wsheet, nRowTop, 0, nRowTop, 2)

                                        sg2 = Fun_frmAuto.fw("列印日期：") & Fun_Days.Cdays
                                        cell = row1.CreateCell(3)
                                        cell.CellStyle = style3
                                        cell.SetCellValue(sg2)
                                        Fun_Excel.setCellDataType(wsheet, nRowTop, 3, nRowTop, cellX)

                                        nRowTop = nRowTop + 1
                                        row1 = wsheet.CreateRow(nRowTop)
                                        row1.HeightInPoints = 24
                                        sg2 = Fun_frmAuto.fw("單號：") + DT.Rows(ix).Item("單號") & "  " & Fun_frmAuto.fw("支出日期：") + DT.Rows(ix).Item("日期")
                                        cell = row1.CreateCell(0)
                                        cell.CellStyle = style2
                                        cell.SetCellValue(sg2)
                                        Fun_Excel.setCellDataType(wsheet, nRowTop, 0, nRowTop, 2)

                                        ' The voucher number is written wrapped in asterisks,
                                        ' using style8 with the font4 font.
                                        sg2 = "*" + DT.Rows(ix).Item("單號") & "*"
                                        cell = row1.CreateCell(3)
                                        cell.CellStyle = style8
                                        cell.SetCellValue(sg2)
                                        Fun_Excel.setCellDataType(wsheet, nRowTop, 3, nRowTop, cellX)

                                        nRowTop = nRowTop + 1
                                        row1 = wsheet.CreateRow(nRowTop)
                                        row1.HeightInPoints = 24

                                        ' Four cases: applicant and invoice both present (joined
                                        ' by " ; "), only the applicant, only the invoice, or
                                        ' neither (blank).
                                        If Fun_App10.Trim(DT.Rows(ix).Item("申請人代碼") & "") <> "" And Fun_App10.Trim(DT.Rows(ix).Item("發票號碼") & "") <> "" Then
                                            sg2 = Fun_frmAuto.fw("申請人：") & Fun_App10.Trim(DT.Rows(ix).Item("申請人名稱") & "") & " ; "
                                            sg2 &= Fun_frmAuto.fw("發票號碼：") & Fun_App10.Trim(DT.Rows(ix).Item("發票號碼") & "")
                                        ElseIf Fun_App10.Trim(DT.Rows(ix).Item("申請人代碼") & "") <> "" Then
                                            sg2 = Fun_frmAuto.fw("申請人：") & Fun_App10.Trim(DT.Rows(ix).Item("申請人名稱") & "")
                                        ElseIf Fun_App10.Trim(DT.Rows(ix).Item("發票號碼") & "") <> "" Then
                                            sg2 = Fun_frmAuto.fw("發票號碼：") & Fun_App10.Trim(DT.Rows(ix).Item("發票號碼") & "")
                                        Else
                                            sg2 = ""
                                        End If
                                        cell = row1.CreateCell(0)
                                        cell.CellStyle = style2
                                        cell.SetCellValue(sg2)
                                        Fun_Excel.setCellDataType(wsheet, nRowTop, 0, nRowTop, 2)

                                        ' This column-3 cell is left empty and its row index is
                                        ' stored in aPage(nCount). The "page i/total" text is
                                        ' written here after the voucher ends, when the total is
                                        ' known.
                                        cell = row1.CreateCell(3)
                                        cell.CellStyle = style3
                                        Fun_Excel.setCellDataType(wsheet, nRowTop, 3, nRowTop, cellX)
                                        aPage(nCount) = CStr(nRowTop)

                                        nRowTop = nRowTop + 1
                                        row1 = wsheet.CreateRow(nRowTop)
                                        row1.HeightInPoints = 24
                                        sg2 = Fun_frmAuto.fw("備註：") & Fun_App10.Trim(DT.Rows(ix).Item("備註") & "")
                                        cell = row1.CreateCell(0)
                                        cell.CellStyle = style2
                                        cell.SetCellValue(sg2)
                                        Fun_Excel.setCellDataType(wsheet, nRowTop, 0, nRowTop, cellX)
                                        nRowTop = nRowTop + 1
                                        row1 = wsheet.CreateRow(nRowTop)
                                        row1.HeightInPoints = 24

                                        ' The column titles line up with the detail cells below:
                                        ' sequence, item, spec, quantity, unit price, amount.
                                        cell = row1.CreateCell(0)
                                        cell.CellStyle = style6_1
                                        cell.SetCellValue(Fun_frmAuto.fw("序"))

                                        cell = row1.CreateCell(1)
                                        cell.CellStyle = style6_1
                                        cell.SetCellValue(Fun_frmAuto.fw("品名"))

                                        cell = row1.CreateCell(2)
                                        cell.CellStyle = style6_1
                                        cell.SetCellValue(Fun_frmAuto.fw("規格"))

                                        cell = row1.CreateCell(3)
                                        cell.CellStyle = style6_1
                                        cell.SetCellValue(Fun_frmAuto.fw("數量"))

                                        cell = row1.CreateCell(4)
                                        cell.CellStyle = style6_1
                                        cell.SetCellValue(Fun_frmAuto.fw("單價"))

                                        cell = row1.CreateCell(5)
                                        cell.CellStyle = style6_1
                                        cell.SetCellValue(Fun_frmAuto.fw("金額"))

                                        nRowTop = nRowTop + 1
                                        row1 = wsheet.CreateRow(nRowTop)
                                        row1.HeightInPoints = 24

                                        ' nCount numbers the page just started. After a voucher's
                                        ' last page it equals the page count plus one.
                                        nCount += 1
                                        ' nCount2 starts at the lines the header used: six rows,
                                        ' or seven when the taller logo row counts as an extra
                                        ' line.
                                        If blIMG Then
                                            nCount2 = 7
                                        Else
                                            nCount2 = 6
                                        End If
                                        nReset = False
                                    End If

                                    '內容
                                    cell = row1.CreateCell(0)
                                    cell.CellStyle = style4
                                    ' The sequence restarts at 1 for each voucher and keeps
                                    ' counting across that voucher's pages.
                                    cell.SetCellValue(CStr(ii + 1))

                                    cell = row1.CreateCell(1)
                                    cell.CellStyle = style4
                                    cell.SetCellValue(Fun_App10.Trim(DT1.Rows(ii).Item("品名")) & "")

                                    cell = row1.CreateCell(2)
                                    cell.CellStyle = style4
                                    cell.SetCellValue(DT1.Rows(ii).Item("規格") & "")

                                    cell = row1.CreateCell(3)
                                    cell.CellStyle = style8_1
                                    ' Quantity, unit price and amount are written as Double so
                                    ' Excel keeps them numeric and applies the number format.
                                    cell.SetCellValue(Convert.ToDouble(DT1.Rows(ii).Item("數量")))

                                    cell = row1.CreateCell(4)
                                    cell.CellStyle = style8_1
                                    cell.SetCellValue(Convert.ToDouble(DT1.Rows(ii).Item("單價")))

                                    cell = row1.CreateCell(5)
                                    cell.CellStyle = style8_1
                                    cell.SetCellValue(Convert.ToDouble(DT1.Rows(ii).Item("金額")))

                                    ' The voucher total is summed as a Decimal and cleared
                                    ' whenever a new voucher starts.
                                    sum_Y += DT1.Rows(ii).Item("金額")

                                    nCount2 += 1
                                    nRowTop = nRowTop + 1
                                    row1 = wsheet.CreateRow(nRowTop)
                                    row1.HeightInPoints = 24
                                    Me.ProgressBar1.Value += 1
                                    ' Worked example: without a logo nCount2 starts at 6, and
                                    ' after the 23rd detail row it is 29. Since 29 + 4 = 33 ≥ 33,
                                    ' the next row begins a new page. With a logo it starts at 7,
                                    ' so the break comes after 22 rows.
                                    If nCount2 + 4 >= nMaxLine Then
                                        nReset = True
                                        ' When the break falls on the voucher's last row, the
                                        ' total goes straight under it with no padding, and the
                                        ' footer follows.
                                        If ii = DT1.Rows.Count - 1 Then
                                            sg2 = Fun_frmAuto.fw("其他支出金額：")
                                            cell = row1.CreateCell(2)
                                            cell.CellStyle = style3
                                            cell.SetCellValue(sg2)
                                            Fun_Excel.setCellDataType(wsheet, nRowTop, 2, nRowTop, 3)

                                            cell = row1.CreateCell(4)
                                            cell.CellStyle = style9
                                            cell.SetCellValue(Convert.ToDouble(CStr(sum_Y)))
                                            Fun_Excel.setCellDataType(wsheet, nRowTop, 4, nRowTop, 5)

                                            nRowTop = nRowTop + 1
                                            row1 = wsheet.CreateRow(nRowTop)
                                            row1.HeightInPoints = 24
                                        Else
                                            ' Padding: with nCount2 at 29, rows nRowTop through
                                            ' nRowTop + 4 are created. nRowTop ends on the last of
                                            ' them, and the next header starts writing in that
                                            ' row.
                                            nNowRow = nRowTop + (nMaxLine - nCount2)
                                            For i As Integer = nRowTop To nNowRow
                                                row1 = wsheet.CreateRow(i)
                                                row1.HeightInPoints = 24
                                            Next
                                            nRowTop = nNowRow
                                        End If
                                    Else
                                        ' Last row with room left on the page: the label goes in
                                        ' column 2 and the total in column 4. Both are passed to
                                        ' setCellDataType as two-column ranges.
                                        If ii = DT1.Rows.Count - 1 Then
                                            sg2 = Fun_frmAuto.fw("其他支出金額：")
                                            cell = row1.CreateCell(2)
                                            cell.CellStyle = style3
                                            cell.SetCellValue(sg2)
                                            Fun_Excel.setCellDataType(wsheet, nRowTop, 2, nRowTop, 3)

                                            cell = row1.CreateCell(4)
                                            cell.CellStyle = style9
                                            cell.SetCellValue(Convert.ToDouble(CStr(sum_Y)))
                                            Fun_Excel.setCellDataType(wsheet, nRowTop, 4, nRowTop, 5)

                                            nRowTop = nRowTop + 1
                                            row1 = wsheet.CreateRow(nRowTop)
                                            row1.HeightInPoints = 24
                                            '-- 換頁----------------------------
                                            If nMaxLine - nCount2 > 0 Then
                                                ' In this branch nCount2 is below 29, so the test
                                                ' above always passes. For example, 10 rows without
                                                ' a logo gives nCount2 = 16, and nRowTop advances 33
                                                ' − 19 = 14 rows.
                                                nNowRow = nRowTop + (nMaxLine - (nCount2 + 3))
                                                For i As Integer = nRowTop To nNowRow
                                                    row1 = wsheet.CreateRow(i)
                                                    row1.HeightInPoints = 24
                                                Next
                                                nRowTop = nNowRow
                                            End If
                                        End If
                                    End If
                                Next

                                '列印底部資料
                                '本頁結束
                                '列印
                                sg2 = ""
                                ' Signature line with three blanks separated by four spaces.
                                sg2 &= Fun_frmAuto.fw("主    管 ______________") & Space(4)
                                sg2 &= Fun_frmAuto.fw("會    計 ______________") & Space(4)
                                sg2 &= Fun_frmAuto.fw("經    辦 ______________")
                                cell = row1.CreateCell(0)
                                cell.CellStyle = style5
                                cell.SetCellValue(sg2)
                                ' The range passed covers two rows (nRowTop and the next) across
                                ' columns 0 to 5.
                                Fun_Excel.setCellDataType(wsheet, nRowTop, 0, nRowTop + 1, cellX)
                                nRowTop = nRowTop + 1
                                row1 = wsheet.CreateRow(nRowTop)
                                row1.HeightInPoints = 24

                                ' Two rows are advanced, so the next voucher's header starts one
                                ' row below the footer block.
                                nRowTop = nRowTop + 1
                                row1 = wsheet.CreateRow(nRowTop)
                                row1.HeightInPoints = 24


                                ' Fills each page's stored cell with "頁： i/total", where total =
                                ' nCount − 1. For example, 30 rows without a logo start two
                                ' headers, nCount ends at 3, and the labels are 1/2 and 2/2.
                                For i As Integer = 1 To aPage.Count - 1
                                    If Fun_App10.Trim(aPage(i)) <> "" Then
                                        sg2 = Fun_frmAuto.fw("頁： ") & i & "/" & CStr(nCount - 1)
                                        ' aPage holds row indexes as text, and they are converted
                                        ' when passed to GetRow.
                                        wsheet.GetRow(aPage(i)).GetCell(3).SetCellValue(sg2)
                                    End If
                                Next
                            Catch ex As Exception
                                ' The error is raised again with the current Err.Description so
                                ' the outer handler reports the original message. DT1 is disposed
                                ' either way.
                                Err.Description = Err.Description : Err.Raise(1)
                            Finally
                                DT1.Dispose()
                            End Try

                            ' Resetting here makes every voucher start on its own page header with
                            ' page numbering from 1.
                            nCount = 1
                            nReset = True
                        End If
                    Next

                    ' Paper size 9 is A4. The page is portrait, horizontally centred, and printed
                    ' at 100% because FitToPage is off. Gridlines show on screen but are not
                    ' printed.
                    wsheet.PrintSetup.PaperSize = 9
                    wsheet.PrintSetup.Landscape = False
                    wsheet.VerticallyCenter = False
                    wsheet.HorizontallyCenter = True
                    wsheet.PrintSetup.FitWidth = 1
                    wsheet.PrintSetup.FitHeight = 1
                    wsheet.FitToPage = False
                    wsheet.PrintSetup.Scale = 100
                    wsheet.DisplayGridlines = True
                    wsheet.IsPrintGridlines = False

                    ' Margins are in inches, 0.3 on every side.
                    wsheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                    wsheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                    wsheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                    wsheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)

                    ' Widths are in 1/256 of a character, so 20 × 64 = 1280 is 5 characters. The
                    ' other columns get 33, 20, and 9 characters each for the last three.
                    wsheet.SetColumnWidth(0, 20 * 64)
                    wsheet.SetColumnWidth(1, 132 * 64)
                    wsheet.SetColumnWidth(2, 80 * 64)
                    wsheet.SetColumnWidth(3, 36 * 64)
                    wsheet.SetColumnWidth(4, 36 * 64)
                    wsheet.SetColumnWidth(5, 36 * 64)

                    ' The workbook is serialised to memory first, and its bytes are then written
                    ' to the temp file.
                    workbook.Write(ms)
                    ms.Flush()
                    ms.Position = 0
                    ts = ms.ToArray
                    ' The millisecond timestamp gives each run its own file name under
                    ' Apppath\TEMP. FileMode.Create overwrites a file with the same name.
                    strEx = (Fun_Days.Apppath & String.Format("\TEMP\{0}.xls", Strings.Format(Now(), "yyyyMMddHHmmssfff")))
                    Dim fs As IO.FileStream = New IO.FileStream(strEx, IO.FileMode.Create)
                    fs.Write(ts, 0, ts.Length)
                    fs.Flush()
                    fs.Close()

                    Msg = ""
                    ' Fun_Excel.pub_open_prnExcel receives the saved path along with Fun_Excel.X1.
                    ' A False result is raised with the message it filled into Msg.
                    If Not Fun_Excel.pub_open_prnExcel(Fun_Excel.X1, strEx, Msg) Then
                        Err.Description = Msg : Err.Raise(1)
                    End If

                Catch ex As Exception
                    Err.Description = Err.Description : Err.Raise(1)
                End Try
            Else
                ' Reached when the query matched nothing. The message is shown by the outer
                ' handler.
                Err.Description = "無符合資料 !!" : Err.Raise(1)
            End If
        Catch ex As Exception
            ' Every error raised above ends here and is shown through ShowMsg using the Err
            ' object.
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The buttons and progress bar are restored whether or not printing succeeded.
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            DT.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the visible inputs in step with the chosen mode: "1" shows the number field, and
    ''' anything else shows the date range.
    ''' </summary>
    Private Sub ComboprnType_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboprnType.SelectionChangeCommitted
        If ComboprnType.SelectedValue = "1" Then
            showLable(True)
        Else
            showLable(False)
        End If
    End Sub

    ''' <summary>
    ''' Shows either the number input or the two date inputs with their labels, never both.
    ''' </summary>
    Private Sub showLable(ByVal bolSNO As Boolean)
        lblno.Visible = bolSNO
        TxtNo.Visible = bolSNO

        lblday.Visible = Not bolSNO
        lblD.Visible = Not bolSNO
        txtD1.Visible = Not bolSNO
        txtD2.Visible = Not bolSNO
    End Sub

    ''' <summary>
    ''' Opens the date picker seeded with the current text and stores the date it returns. The end
    ''' date below works the same way.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles txtD1.DoubleClick
        txtD1.Text = ShowHelp.SelectDate(txtD1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles txtD2.DoubleClick
        txtD2.Text = ShowHelp.SelectDate(txtD2.Text, "", False, False, False)
    End Sub
End Class
