' Builds a printable petty-cash expense report as an .xls workbook and passes the file to
' pub_open_prnExcel. The dialog is opened through gHelp, and the user chooses between one document
' number and a date range. Button1_Click queries the header, detail and applicant tables and walks
' the rows grouped by document number. For each document it writes page headers, detail lines,
' padding rows, a total, a signature footer and "page/total" labels on one sheet. The fields
' nMaxLine and cPrnNum are shared across clicks, and nMaxLine is reset at every page start.
Imports NPOI.HSSF.UserModel

Public Class frmPettycashprn
    Private cPrnNum As String
    ''' <summary>
    ''' Page height in counted lines. A page break happens once the line counter nMixInv plus 4
    ''' reaches this value, so with 33 the break comes at nMixInv = 29.
    ''' </summary>
    Private nMaxLine As Integer = 33


    ''' <summary>
    ''' Puts frmPrnNo into TxtNo before the modal dialog opens, so the Load handler can tell number
    ''' mode from date mode. Any exception is swallowed, and the function returns True whatever
    ''' happens.
    ''' </summary>
    Public Function gHelp(ByVal frmPrnNo As String, Optional ByVal C02 As String = "", Optional bolSendMail As Boolean = False) As Boolean
        Try
            TxtNo.Text = frmPrnNo
            ShowDialog()
        Catch ex As Exception

        End Try
        Return True
    End Function

    ''' <summary>
    ''' A form shown with ShowDialog is hidden rather than disposed on close, so it is released
    ''' here. After closing, this instance cannot be shown again through gHelp.
    ''' </summary>
    Private Sub prnSaleDetial_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after gHelp has set TxtNo, so the emptiness check below sees the caller's document
    ''' number.
    ''' </summary>
    Private Sub prnSaleDetial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        SetFontSize(Me)
        ' Value "1" selects by document number and "2" selects by date range. Button1_Click and
        ' ComboprnType_SelectionChangeCommitted branch on these values.
        Dim cComArr(1) As String, cComArr2(1) As String
        cComArr(0) = "1" : cComArr2(0) = "依單號"
        cComArr(1) = "2" : cComArr2(1) = "依日期區間"
        ComboListsNotDB(ComboprnType, cComArr, cComArr2)
        showLable(True)

        ' The default range runs from the first day of the current month to today. For example, a
        ' Cdays of the 17th gives the 1st to the 17th.
        txtD1.Text = FormatDay(Cdays(), "yyyy/MM/01")
        txtD2.Text = Cdays()

        TxtNo.BackColor = LockColor
        TxtNo.ReadOnly = False

        txtD1.BackColor = SelectColor
        txtD2.BackColor = SelectColor
        ComboprnType.BackColor = UnLockColor
        ' With no number passed in, the report is locked to date-range mode and the number
        ' controls are hidden.
        If TxtNo.Text.Trim = "" Then
            ComboprnType.SelectedValue = "2"
            ComboprnType.Enabled = False
            showLable(False)
        Else
            ComboprnType.Enabled = True
        End If

        ms_ttf(Me, "微軟正黑體")
    End Sub

    ''' <summary>
    ''' Hides both buttons while the export runs, so it cannot be started twice or closed midway.
    ''' The Finally block restores them on every path, including errors and the no-data message.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cSql As String = ""
        Dim cTitle1 As String
        Dim SEL001 As New DataTable
        Dim t1 As String = ""
        Try
            Button1.Visible = False : Button2.Visible = False
            ProgressBar1.Visible = True : ProgressBar1.Value = 0

            ' cPrnNum is assigned here, and it is not read anywhere in this class.
            cPrnNum = FormatData()
            cTitle1 = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
            Dim cDay1 As String = ""
            Dim cNaME As String, nNaML As String, aPageRow() As String
            cTitle1 = fw("《 零用金支出 》") & cDay1
            ' This is the title actually printed; the two earlier assignments are overwritten. A
            ' blank PuStoreName puts the setup prompt in the brackets.
            cTitle1 = "【" & IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】零用金支出"
            '
            cSql = " select a.A01 as 單號,a.C01 as 日期"
            ' The detail columns come from the b table and the header fields from a. Header values
            ' therefore repeat on every detail row of the same document.
            cSql = cSql & ",b.A02 as 序號,b.C01 as 品名,b.C02 as 規格,b.C03 as 數量,b.C04 as 單價,b.C05 as 金額,a.C04 as 據點代號,a.C03 as 備註"

            '2016-04-01
            cSql = cSql & ",a.C19 as 申請人代碼,d.C02 as 申請人名稱"

            ' The inner join drops headers that have no detail lines. The left join keeps
            ' documents whose C19 has no match, leaving 申請人名稱 null.
            cSql = cSql & " from ((TBB169 as a"
            cSql = cSql & " inner join TBB170 as b on a.A01=b.A01)"
            cSql = cSql & " left join TBA007 as d on a.C19=d.A01)"
            ' 1=1 lets either filter be appended with a leading "and". When no filter applies,
            ' every document is returned.
            cSql = cSql & " where 1=1"
            If ComboprnType.SelectedValue = "1" Then
                If TxtNo.Text.Trim <> "" Then
                    cSql = cSql & " and a.A01 = {0} "
                    ' String.Format works here only because the SQL text contains no other braces.
                    ' A brace added to an earlier fragment would break the formatting.
                    cSql = String.Format(cSql, SqlInsert(TxtNo.Text, False))
                End If
            Else
                ' Both dates must be filled. If either is blank, no date condition is added and
                ' the whole table is reported.
                If txtD1.Text.Trim <> "" And txtD2.Text.Trim <> "" Then
                    cSql = cSql & " and a.C01 between {0} and {1}"
                    cSql = String.Format(cSql, SqlInsert(txtD1.Text, False), SqlInsert(txtD2.Text, False))
                End If
            End If
            ' Ordering by document number keeps each document's rows together. The grouping loop
            ' relies on this, since it starts a document whenever 單號 changes; unordered rows would
            ' print a document more than once.
            cSql = cSql & " order by a.A01,b.A02 "

            AdoConn1.objCmd.CommandText = cSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(SEL001)
            ' An empty result raises "無符合資料 !!", which the outer Catch shows through ShowMsg.
            If SEL001.Rows.Count > 0 Then
                Try
                    'sheet excel
                    Dim iRow As Integer = 0, nEndRow As Integer = 0, nCol As Integer
                    Dim nPageCol As Integer = 1, bFirst As Boolean
                    Dim hssfworkbook As New HSSFWorkbook
                    Dim RcdCount As Integer, PageCount As Integer
                    Dim ms As New System.IO.MemoryStream
                    ' Every document goes onto this one sheet, stacked vertically, and page breaks
                    ' are simulated with padding rows.
                    Dim sheet As HSSFSheet = hssfworkbook.CreateSheet

                    Dim myFormat As HSSFDataFormat = hssfworkbook.CreateDataFormat
                    Dim myFormat2 As HSSFDataFormat = hssfworkbook.CreateDataFormat
                    Dim font0 As NPOI.SS.UserModel.IFont = hssfworkbook.CreateFont
                    ' The fonts are set up through fun_excel_font with sizes 16 and 12 and
                    ' different flag arguments. font4 uses a separate helper.
                    fun_excel_font(font0, 16, True, 0)
                    Dim font1 As NPOI.SS.UserModel.IFont = hssfworkbook.CreateFont
                    fun_excel_font(font1, 12, True, 0)
                    Dim font2 As NPOI.SS.UserModel.IFont = hssfworkbook.CreateFont  '發票用字體
                    fun_excel_font(font2, 12, False, 0)
                    Dim font4 As NPOI.SS.UserModel.IFont = hssfworkbook.CreateFont  'BarCodeFont 的字體：
                    fun_excel_fontBarcod(font4, 10, False, 0)
                    '標題：
                    Dim styTitle As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styTitle.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styTitle.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    styTitle.SetFont(font0)
                    '品名：：
                    Dim styTitleS As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styTitleS.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styTitleS.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    styTitleS.SetFont(font1)

                    Dim styTitleSQty As HSSFCellStyle = hssfworkbook.CreateCellStyle '數量
                    styTitleSQty.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styTitleSQty.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    ' Format "0" displays numbers without decimals, while the cell still holds the
                    ' full double. For example, 12.5 displays as 13.
                    styTitleSQty.DataFormat = myFormat.GetFormat("0")
                    styTitleSQty.SetFont(font1)
                    '----
                    Dim styLeft As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styLeft.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styLeft.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    styLeft.SetFont(font1)

                    Dim styLeftDouble As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styLeftDouble.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styLeftDouble.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    styLeftDouble.DataFormat = myFormat.GetFormat("0")
                    styLeftDouble.SetFont(font1)
                    '電話：
                    Dim styTitleSTel As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styTitleSTel.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styTitleSTel.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    styTitleSTel.SetFont(font1)
                    Dim styTitleSTelNum As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styTitleSTelNum.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styTitleSTelNum.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    styTitleSTelNum.DataFormat = myFormat.GetFormat("0")
                    styTitleSTelNum.SetFont(font1)

                    Dim styLeftTel As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styLeftTel.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styLeftTel.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    styLeftTel.SetFont(font1)

                    Dim styIocList As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styIocList.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styIocList.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    styIocList.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocList.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocList.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocList.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocList.SetFont(font0)

                    Dim styIocList2 As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styIocList2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styIocList2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    styIocList2.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocList2.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocList2.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocList2.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocList2.SetFont(font1)

                    Dim styIocListC As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styIocListC.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListC.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListC.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styIocListC.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    styIocListC.SetFont(font1)

                    Dim styIocListSQty As HSSFCellStyle = hssfworkbook.CreateCellStyle '數量
                    styIocListSQty.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styIocListSQty.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    styIocListSQty.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListSQty.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListSQty.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListSQty.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    ' This style is used for quantity, unit price and amount in the detail rows,
                    ' so all three display rounded to whole numbers.
                    styIocListSQty.DataFormat = myFormat.GetFormat("0")
                    styIocListSQty.SetFont(font1)

                    Dim styIocListData As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styIocListData.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListData.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListData.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styIocListData.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    styIocListData.SetFont(font2)

                    Dim styIocListDataQty As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styIocListDataQty.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListDataQty.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListDataQty.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styIocListDataQty.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    styIocListDataQty.DataFormat = myFormat.GetFormat("0")
                    '2014
                    styIocListDataQty.SetFont(font2)

                    Dim styIocListName As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styIocListName.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styIocListName.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    styIocListName.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListName.SetFont(font2)

                    Dim styIocListData2 As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styIocListData2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styIocListData2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    styIocListData2.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListData2.SetFont(font2)

                    Dim styIocListDataQty2 As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styIocListDataQty2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styIocListDataQty2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    styIocListDataQty2.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListDataQty2.DataFormat = myFormat.GetFormat("0")
                    '2014
                    styIocListDataQty2.SetFont(font2)

                    Dim styIocListDataMulti As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styIocListDataMulti.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styIocListDataMulti.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    styIocListDataMulti.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styIocListDataMulti.WrapText = True
                    styIocListDataMulti.SetFont(font2)

                    Dim styLeftCB As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styLeftCB.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styLeftCB.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    styLeftCB.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styLeftCB.SetFont(font2)

                    Dim styLeftDoubleCB As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styLeftDoubleCB.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styLeftDoubleCB.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    styLeftDoubleCB.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styLeftDoubleCB.DataFormat = myFormat.GetFormat("0")
                    styLeftDoubleCB.SetFont(font2)

                    Dim styLeftCBC As HSSFCellStyle = hssfworkbook.CreateCellStyle
                    styLeftCBC.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styLeftCBC.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    styLeftCBC.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    styLeftCBC.WrapText = True
                    styLeftCBC.SetFont(font2)
                    '
                    Dim styC As HSSFCellStyle
                    styC = hssfworkbook.CreateCellStyle
                    styC.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    styC.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    styC.SetFont(font4)

                    Dim row As NPOI.SS.UserModel.IRow
                    ' nCol = 5 is the last column index of the six-column layout (0 to 5). Row 0
                    ' is created before the loop, so the first page header writes into it.
                    row = sheet.CreateRow(iRow) : nCol = 5

                    ' Starting at True makes the first detail row of the first document emit a
                    ' page header.
                    Dim bolPage01 As Boolean = True
                    ' Counts lines used on the current page: 6 or 7 for the header, plus one per
                    ' detail row.
                    Dim nMixInv As Integer
                    ' Holds the document number currently being printed, and is compared against
                    ' each row to detect a new document.
                    Dim nFormat As String = ""
                    Dim nNowAMT, nNowTaxAMT As Decimal
                    '2015/1/7
                    Dim strImgFile As String, myPic02 As System.Drawing.Image
                    Dim myPicData02() As Byte
                    For J As Integer = 0 To SEL001.Rows.Count - 1
                        ' Only the first row of each document enters this block. Because J is not
                        ' changed inside, header fields read through SEL001.Rows(J) always come
                        ' from that first row.
                        If nFormat <> SEL001.Rows(J).Item("單號").ToString.Trim Then
                            nNowAMT = 0
                            nFormat = SEL001.Rows(J).Item("單號").ToString.Trim
                            Dim SEA001 As New DataTable
                            Dim cell0 As NPOI.SS.UserModel.ICell
                            ' Copies the rows of the current document into SEA001, and the inner
                            ' loop walks only those rows. Any failure is re-raised to the outer
                            ' handler and stops the whole export.
                            Try
                                '2017/03/08
                                SEA001 = SEL001.AsEnumerable.Where(Function(x) x("單號").ToString.Trim = nFormat).CopyToDataTable
                                'End
                                ProgressBar1.Maximum = SEA001.Rows.Count + 1
                                ProgressBar1.Value = 0
                                ' PageCount is the ceiling of rows/20; for example, 45 rows gives
                                ' Int(2.25) = 2, plus 1 for the remainder 5, which is 3. It only
                                ' sizes aPageRow, with 5 slots of slack.
                                PageCount = Int(SEA001.Rows.Count / 20)
                                If SEA001.Rows.Count Mod 20 <> 0 Then PageCount += +1
                                ' ReDim clears the array for each document, so page-row indexes
                                ' from the previous document cannot be relabelled.
                                ReDim aPageRow(PageCount + 5)
                                '2015/5
                                For I As Integer = 0 To SEA001.Rows.Count - 1
                                    '------列印圖檔
                                    If bolPage01 = True Then
                                        ' Reset at every page start so each page gets the same
                                        ' 33-line budget.
                                        nMaxLine = 33
                                        Dim bolPic As Boolean = False
                                        ' Called with the row's 據點代號 before PuIMGLOG_001 is
                                        ' checked, so the logo lookup depends on this call coming
                                        ' first.
                                        subLogoSet((SEA001.Rows(I).Item("據點代號") & "").ToString.Trim, True, True)
                                        'End
                                        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
                                            bolPic = True
                                            strImgFile = Apppath & "\Image\" & PuIMGLOG_001
                                            myPicData02 = IO.File.ReadAllBytes(strImgFile)
                                            ' The file is always registered as JPEG, whatever the
                                            ' actual format of the file.
                                            Dim myIdx02 As Integer = hssfworkbook.AddPicture(myPicData02, NPOI.SS.UserModel.PictureType.JPEG)
                                            Dim patriarch As HSSFPatriarch = sheet.CreateDrawingPatriarch
                                            ' The anchor runs from column 0 to column 1 on the
                                            ' title row, with dx/dy offsets 20,10 to 350,245
                                            ' inside those cells. The picture therefore sits left
                                            ' of the title in column 1.
                                            Dim anchor As New HSSFClientAnchor(20, 10, 350, 245, 0, iRow, 1, iRow)
                                            Dim picture As HSSFPicture = patriarch.CreatePicture(anchor, myIdx02)
                                        End If
                                        ' A taller title row (72 vs 48 points) leaves room for the
                                        ' logo. The extra height is why nMixInv starts at 7
                                        ' instead of 6 below.
                                        If bolPic Then
                                            row.HeightInPoints = 72
                                        Else
                                            row.HeightInPoints = 48
                                        End If
                                        Dim cell As NPOI.SS.UserModel.ICell
                                        cell = row.CreateCell(1)
                                        cell.CellStyle = styTitle
                                        cell.SetCellValue(cTitle1)  '標題：
                                        ' setCellDataType receives the rectangle from column 1 to
                                        ' nCol on this row. The same pattern is used for every
                                        ' wide header cell.
                                        setCellDataType(sheet, iRow, 1, iRow, nCol)
                                        iRow += 1
                                        row = sheet.CreateRow(iRow)
                                        row.HeightInPoints = 24
                                        cNaME = ""
                                        cell = row.CreateCell(0)
                                        cell.CellStyle = styTitleS
                                        cell.SetCellValue(cNaME)
                                        setCellDataType(sheet, iRow, 0, iRow, 2)
                                        ' The print date uses Cdays, the same value as the default
                                        ' end date.
                                        cNaME = fw("列印日期：") & Cdays()
                                        cell = row.CreateCell(3)
                                        cell.CellStyle = styTitleSTel
                                        cell.SetCellValue(cNaME)
                                        setCellDataType(sheet, iRow, 3, iRow, nCol)
                                        iRow += 1
                                        row = sheet.CreateRow(iRow)
                                        row.HeightInPoints = 24
                                        ' Shows the document number and petty-cash date. Pages
                                        ' after the first repeat the same values, since the header
                                        ' fields are taken from row J.
                                        cNaME = fw("單號：") & SEL001.Rows(J).Item("單號") & "  " & fw("零用金日期：") & SEL001.Rows(J).Item("日期")
                                        cell = row.CreateCell(0)
                                        cell.CellStyle = styTitleS
                                        cell.SetCellValue(cNaME)
                                        setCellDataType(sheet, iRow, 0, iRow, 2)
                                        ' The document number is wrapped in asterisks and written
                                        ' as text in column 3.
                                        cNaME = "*" & SEL001.Rows(J).Item("單號") & "*"
                                        cell = row.CreateCell(3)
                                        cell.CellStyle = styTitleSTelNum
                                        cell.SetCellValue(cNaME)
                                        setCellDataType(sheet, iRow, 3, iRow, nCol)
                                        iRow += 1
                                        row = sheet.CreateRow(iRow)
                                        row.HeightInPoints = 24
                                        '2016-04-01
                                        If Fun_App10.Trim(SEL001.Rows(J).Item("申請人代碼") & "") <> "" Then
                                            ' The applicant line appears only when 申請人代碼 is
                                            ' non-empty; otherwise the cell is blank even if a
                                            ' name exists.
                                            cNaME = fw("申請人：") & Fun_App10.Trim(SEL001.Rows(J).Item("申請人名稱") & "")
                                        Else
                                            cNaME = ""
                                        End If

                                        cell = row.CreateCell(0)
                                        cell.CellStyle = styTitleS
                                        cell.SetCellValue(cNaME)
                                        setCellDataType(sheet, iRow, 0, iRow, 2)
                                        ' Column 3 of the applicant row is left empty on purpose.
                                        ' The page-number pass after the loop fills it with "頁：
                                        ' n/total" using the row index saved next.
                                        cell = row.CreateCell(3)
                                        cell.CellStyle = styTitleSTel
                                        setCellDataType(sheet, iRow, 3, iRow, nCol)
                                        '2016-04-01
                                        aPageRow(nPageCol) = iRow
                                        iRow += 1
                                        '--2016-04-01
                                        row = sheet.CreateRow(iRow)
                                        row.HeightInPoints = 24
                                        ' The remarks row spans columns 0 to 2 only.
                                        cNaME = fw("備註：") & Fun_App10.Trim(SEL001.Rows(J).Item("備註") & "")
                                        cell = row.CreateCell(0)
                                        cell.CellStyle = styTitleS
                                        cell.SetCellValue(cNaME)
                                        setCellDataType(sheet, iRow, 0, iRow, 2)
                                        '--
                                        iRow += 1
                                        row = sheet.CreateRow(iRow)
                                        row.HeightInPoints = 24
                                        ' Column headings for the six detail columns, using the
                                        ' bordered 16-point style.
                                        cell0 = row.CreateCell(0)
                                        cell0.CellStyle = styIocList
                                        cell0.SetCellValue(fw("序"))
                                        cell0 = row.CreateCell(1)
                                        cell0.CellStyle = styIocList
                                        cell0.SetCellValue(fw("品名"))
                                        cell0 = row.CreateCell(2)
                                        cell0.CellStyle = styIocList
                                        cell0.SetCellValue(fw("規格"))
                                        cell0 = row.CreateCell(3)
                                        cell0.CellStyle = styIocList
                                        cell0.SetCellValue(fw("數量"))
                                        cell0 = row.CreateCell(4)
                                        cell0.CellStyle = styIocList
                                        cell0.SetCellValue(fw("單價"))
                                        cell0 = row.CreateCell(5)
                                        cell0.CellStyle = styIocList
                                        cell0.SetCellValue(fw("金額"))

                                        iRow += 1
                                        row = sheet.CreateRow(iRow)
                                        row.HeightInPoints = 24
                                        ' nPageCol is incremented after each header, so it always
                                        ' runs one ahead of the page count. That is why the total
                                        ' pages value is nPageCol - 1.
                                        nPageCol += 1
                                        ' Header rows used on this page: 7 with a logo, 6 without.
                                        If bolPic Then
                                            nMixInv = 7
                                        Else
                                            nMixInv = 6
                                        End If
                                        ' Cleared so the following detail rows of this page skip
                                        ' the header block.
                                        bolPage01 = False
                                    End If
                                    '---End
                                    cell0 = row.CreateCell(0)
                                    ' The sequence restarts at 1 for each document and continues
                                    ' across its pages.
                                    cell0.CellStyle = styIocListC
                                    cell0.SetCellValue(I + 1)
                                    cell0 = row.CreateCell(1) '品名
                                    cell0.CellStyle = styIocListC
                                    cell0.SetCellValue(Fun_App10.Trim(SEA001.Rows(I).Item("品名")) & "")
                                    cell0 = row.CreateCell(2) '規格
                                    cell0.CellStyle = styIocListC
                                    cell0.SetCellValue(CStr(SEA001.Rows(I).Item("規格") & ""))
                                    cell0 = row.CreateCell(3) '數量
                                    cell0.CellStyle = styIocListSQty
                                    ' These columns must be non-null numbers. A DBNull makes CDbl
                                    ' throw, which aborts the export through the Catch blocks.
                                    cell0.SetCellValue(CDbl(SEA001.Rows(I).Item("數量")))
                                    cell0 = row.CreateCell(4) '單價
                                    cell0.CellStyle = styIocListSQty
                                    cell0.SetCellValue(CDbl(SEA001.Rows(I).Item("單價")))
                                    cell0 = row.CreateCell(5) '金額
                                    cell0.CellStyle = styIocListSQty
                                    cell0.SetCellValue(CDbl(SEA001.Rows(I).Item("金額")))
                                    ' The running total is reset only when a new document starts,
                                    ' so it covers all pages of that document.
                                    nNowAMT += SEA001.Rows(I).Item("金額")
                                    nMixInv += 1
                                    '-----------------------------------------------------------
                                    '２行
                                    iRow += 1
                                    row = sheet.CreateRow(iRow)
                                    row.HeightInPoints = 24
                                    ProgressBar1.Value += 1 '進度累加
                                    '-----
                                    If nMixInv + 4 >= nMaxLine Then '超過 1 頁了
                                        ' With a logo, 22 detail rows fill a page (7 + 22 = 29,
                                        ' and 29 + 4 >= 33). Without a logo, 23 rows fill it.
                                        bolPage01 = True
                                        If I <> SEA001.Rows.Count - 1 Then
                                            ' Pads with blank rows so the next header starts at a
                                            ' fixed pitch. For example, with nMixInv 29 and iRow
                                            ' 100, rows 100 to 104 are created and the next header
                                            ' begins on row 104.
                                            nEndRow = iRow + (nMaxLine - nMixInv)
                                            For L As Integer = iRow To nEndRow
                                                row = sheet.CreateRow(L)
                                                row.HeightInPoints = 24
                                            Next
                                            iRow = nEndRow
                                        Else
                                            ' The last row has landed exactly on a full page, so
                                            ' the total is written with no padding after it.
                                            nNaML = fw("零用金金額：")
                                            Dim cellx As NPOI.SS.UserModel.ICell
                                            cellx = row.CreateCell(2)
                                            cellx.CellStyle = styTitleSTel
                                            cellx.SetCellValue(nNaML)
                                            setCellDataType(sheet, iRow, 2, iRow, 3)
                                            cellx = row.CreateCell(4)
                                            cellx.CellStyle = styTitleSQty
                                            ' CStr stores the total as text, so this cell is not
                                            ' numeric like the detail amounts.
                                            cellx.SetCellValue(CStr(nNowAMT))
                                            setCellDataType(sheet, iRow, 4, iRow, 5)
                                            iRow += 1
                                            row = sheet.CreateRow(iRow)
                                            row.HeightInPoints = 24
                                        End If

                                    Else
                                        ' Only the document's last row writes the total. Earlier
                                        ' rows on a non-full page fall through with nothing extra.
                                        If I = SEA001.Rows.Count - 1 Then
                                            nNaML = fw("零用金金額：")
                                            Dim cellx As NPOI.SS.UserModel.ICell
                                            cellx = row.CreateCell(2)
                                            cellx.CellStyle = styTitleSTel
                                            cellx.SetCellValue(nNaML)
                                            setCellDataType(sheet, iRow, 2, iRow, 3)
                                            cellx = row.CreateCell(4)
                                            cellx.CellStyle = styTitleSQty
                                            cellx.SetCellValue(CStr(nNowAMT))
                                            setCellDataType(sheet, iRow, 4, iRow, 5)
                                            iRow += 1
                                            row = sheet.CreateRow(iRow)
                                            row.HeightInPoints = 24
                                            ' This is always true here, since nMixInv is below 29
                                            ' in this branch.
                                            If nMaxLine - nMixInv > 0 Then
                                                ' Pads so the footer sits near the bottom of the
                                                ' page. For example, with nMixInv 10 and iRow 50,
                                                ' the padding reaches row 50 + (33 - 13) = 70.
                                                nEndRow = iRow + (nMaxLine - (nMixInv + 3))
                                                For L As Integer = iRow To nEndRow
                                                    row = sheet.CreateRow(L)
                                                    row.HeightInPoints = 24
                                                Next
                                                iRow = nEndRow
                                            End If
                                        End If
                                    End If
                                Next
                                '表尾-1
                                nNaML = ""
                                ' Signature line for the supervisor, accounting and handler,
                                ' separated by four spaces each.
                                nNaML = nNaML & fw("主    管 ______________") & Space(4)
                                nNaML = nNaML & fw("會    計 ______________") & Space(4)
                                nNaML = nNaML & fw("經    辦 ______________")
                                cell0 = row.CreateCell(0)
                                cell0.CellStyle = styLeftTel
                                cell0.SetCellValue(nNaML)
                                ' The footer is given a two-row rectangle across all six columns,
                                ' which is why an extra row is created below it.
                                setCellDataType(sheet, iRow, 0, iRow + 1, nCol)
                                iRow += 1
                                row = sheet.CreateRow(iRow)
                                row.HeightInPoints = 24
                                ' The last row created here becomes the title row of the next
                                ' document's first page.
                                iRow += 1
                                row = sheet.CreateRow(iRow)
                                row.HeightInPoints = 24
                                ' Labels every page of this document, now that the total page
                                ' count is known. Only slots filled by the page header get a
                                ' label.
                                For L As Integer = 1 To aPageRow.Count - 1
                                    If Fun_App10.Trim(aPageRow(L)) <> "" Then
                                        ' For example, a document spanning two pages ends with
                                        ' nPageCol = 3, so its labels read 1/2 and 2/2.
                                        nNaML = fw("頁： ") & L & "/" & nPageCol - 1
                                        ' Writes into the column-3 cell created on the applicant
                                        ' row. That row's index is the value saved in aPageRow.
                                        sheet.GetRow(CInt(aPageRow(L))).GetCell(3).SetCellValue(nNaML)
                                    End If
                                Next
                                'End
                            Catch ex As Exception
                                ' Keeps the caught description and re-raises, so the outer handler
                                ' reports the original message.
                                Err.Description = Err.Description
                                Err.Raise(1)
                            Finally
                                ' Released after every document, whether or not it failed.
                                SEA001.Dispose()
                            End Try
                            ' Resets paging so the next document starts with a fresh header and
                            ' its own page numbering from 1.
                            nPageCol = 1 : bolPage01 = True
                        End If
                    Next
                    '放大+水平置中
                    sheet.PrintSetup.PaperSize = 9 'A4=9,A5=11,255
                    ' Paper size code 9, in portrait. The sheet is centred horizontally but not
                    ' vertically.
                    sheet.PrintSetup.Landscape = False
                    sheet.VerticallyCenter = False
                    sheet.HorizontallyCenter = True '水平置中
                    ' The fit values are stored, but FitToPage is False, so printing uses the 100%
                    ' scale.
                    sheet.PrintSetup.FitWidth = 1
                    sheet.PrintSetup.FitHeight = 1
                    sheet.FitToPage = False
                    sheet.PrintSetup.Scale = 100
                    '隱藏GRID
                    sheet.DisplayGridlines = True
                    ' Gridlines stay visible on screen but are not printed.
                    sheet.IsPrintGridlines = False
                    '..........--End
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                    ' Excel page margins are given in inches, so each side gets 0.3 inch.
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                    sheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)
                    ' Widths are in 1/256 of a character. For example, 20*64 = 1280 is 5
                    ' characters, 132*64 is 33, 80*64 is 20, and 36*64 is 9 for each numeric
                    ' column.
                    sheet.SetColumnWidth(0, 20 * 64)
                    sheet.SetColumnWidth(1, 132 * 64)
                    sheet.SetColumnWidth(2, 80 * 64)
                    sheet.SetColumnWidth(3, 36 * 64)
                    sheet.SetColumnWidth(4, 36 * 64)
                    sheet.SetColumnWidth(5, 36 * 64)
                    '
                    hssfworkbook.Write(ms) : ms.Flush()
                    ms.Position = 0
                    ' ToArray copies the whole buffer regardless of the stream position.
                    Dim Poidata As Byte() = ms.ToArray()
                    ' A millisecond timestamp names the file under Apppath\TEMP, which must
                    ' already exist. Rapid repeated clicks therefore get distinct files.
                    t1 = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    Dim oPic As New IO.FileStream(t1, IO.FileMode.Create)
                    oPic.Write(Poidata, 0, Poidata.Length)
                    oPic.Flush() : oPic.Close()
                    Dim cerr As String = ""
                    '2016/5/24
                    If pub_open_prnExcel(X1, t1, cerr) = False Then
                        ' A False return from pub_open_prnExcel is turned into an error carrying
                        ' its cerr text, and ShowMsg shows it.
                        Err.Description = cerr
                        Err.Raise(1)
                    End If
                Catch ex As Exception
                    ' Re-raises any workbook or file error with its description intact for the
                    ' outer handler.
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' Every failure ends here, including the no-data case, and is shown to the user
            ' instead of propagating.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Runs on every path, so the buttons come back and the progress bar is hidden even
            ' after an error.
            Button1.Visible = True : Button2.Visible = True
            ProgressBar1.Visible = False
            SEL001.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps visible inputs in step with the chosen mode. Button1_Click reads the combo value, not
    ''' which controls are visible.
    ''' </summary>
    Private Sub ComboprnType_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboprnType.SelectionChangeCommitted
        If ComboprnType.SelectedValue = "1" Then
            showLable(True)
        Else
            showLable(False)
        End If
    End Sub

    ''' <summary>
    ''' True shows the document-number input and False shows the date-range inputs. The two sets are
    ''' always opposite.
    ''' </summary>
    Private Sub showLable(ByVal bolSNO As Boolean)
        lblno.Visible = bolSNO : TxtNo.Visible = bolSNO
        lblday.Visible = Not bolSNO
        lblD.Visible = Not bolSNO : txtD1.Visible = Not bolSNO : txtD2.Visible = Not bolSNO
    End Sub

    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles txtD1.DoubleClick
        ' The date picker opens at the current text, and its result replaces the field.
        txtD1.Text = ShowHelp.SelectDate(txtD1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles txtD2.DoubleClick
        ' Same picker as the start date. Nothing checks that the end date is on or after the start
        ' date.
        txtD2.Text = ShowHelp.SelectDate(txtD2.Text, "", False, False, False)
    End Sub

End Class
