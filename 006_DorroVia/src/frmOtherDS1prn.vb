' Builds a printable Excel sheet of other-income documents and opens it. The user picks documents
' either by one document number or by a date range. gHelp fills in the number and shows the form
' as a modal dialog, and Load sets up the selection combo. Button1 runs one joined query, groups
' the rows by document number and lays each document out on 33-row pages, each with a header
' block, detail lines, a total and a signature line. Page numbers are filled in once each
' document's page count is known, and the workbook is written to a timestamped file under TEMP and
' passed to pub_open_prnExcel.
Imports EzTooL.Fun_Excel

Public Class frmOtherDS1prn
    Private cPrnNum As String
    ''' <summary>
    ''' Row budget for one printed page, used by the page-break test and the padding rows. It is set
    ''' back to 33 at every header block, so a new value here must also be made there.
    ''' </summary>
    Private nMaxLine As Integer = 33
    ''' <summary>
    ''' Puts the given number into TxtNo before ShowDialog, so the Load handler sees it; an empty
    ''' number makes Load lock the form into date-range mode. Any exception while showing the dialog
    ''' is caught, and True is returned in every case.
    ''' </summary>
    Public Overloads Function gHelp(ByVal frmPrnNo As String, _
                                    Optional ByVal C02 As String = "", _
                                    Optional ByVal bolSendMail As Boolean = False) As Boolean

        Try

            '填入畫面數值
            Me.TxtNo.Text = frmPrnNo

            ' Blocks until the form closes. FormClosed then disposes the form, so each call needs
            ' a new instance.
            Me.ShowDialog()

        Catch ex As Exception

        End Try
        Return True
    End Function

    ''' <summary>
    ''' Disposing on close frees the form and its controls as soon as the dialog ends.
    ''' </summary>
    Private Sub prnSaleDetial_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()  ' 有呼叫到 Sub Dispose()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs before the form appears, after gHelp has already filled TxtNo, so the number check at
    ''' the end of this handler sees the caller's value.
    ''' </summary>
    Private Sub prnSaleDetial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        Me.Text = IIf(titletype, "[" & Name & "]", "") & Me.Text
        SetFontSize(Me)

        ' Two options for ComboprnType: value 1 selects by document number and value 2 by date
        ' range. Button1_Click and the SelectionChangeCommitted handler both test these values.
        Dim cSNO(1) As String, cSNA(1) As String

        cSNO(0) = "1" : cSNA(0) = "依單號"
        cSNO(1) = "2" : cSNA(1) = "依日期區間"

        Call ComboListsNotDB(ComboprnType, cSNO, cSNA)

        ' Starts with the number field shown; the branch below switches to the date fields when no
        ' number was passed in.
        Call showLable(True)

        ' The default range runs from the first day of the month of Cdays up to Cdays itself.
        txtD1.Text = FormatDay(Cdays, "yyyy/MM/01")
        txtD2.Text = Cdays

        TxtNo.BackColor = LockColor
        TxtNo.ReadOnly = False
        txtD1.BackColor = SelectColor
        txtD2.BackColor = SelectColor
        ComboprnType.BackColor = UnLockColor
        ' With no number from gHelp, the by-number option would have nothing to filter on. The
        ' combo is therefore fixed on the date range and disabled.
        If TxtNo.Text.Trim = "" Then
            ComboprnType.SelectedValue = "2"
            ComboprnType.Enabled = False
            Call showLable(False)
        Else
            ComboprnType.Enabled = True
        End If

        Call ms_ttf(Me, "微軟正黑體")

    End Sub
    ''' <summary>
    ''' Queries the selected documents, lays them out in an .xls workbook and opens the file. Every
    ''' failure, including an empty result, is turned into Err.Raise and reported by ShowMsg in the
    ''' outer Catch.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim tSQL As String, tpath As String, tMsg As String = ""
        Dim aDt As New DataTable, ts As String = ""

        Try

            ' Both buttons are hidden while the report is built, so it cannot be started twice or
            ' the form closed part-way. The Finally block shows them again whatever happens.
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            '取得編號標籤
            cPrnNum = Fun_Days.FormatData
            Dim tStoreName As String = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            '處理app.config ，無法讀取一些編碼的問題
            Dim t0611 As String = ""
            Dim C01 As String = String.Concat(fw("《 其他收入 》"), t0611)

            Dim tTitle As String = "【" & IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】" & "其他收入"

            ' Joins header table TBB171 (a) with its detail lines TBB172 (b) on A01. TBA037 and
            ' TBA007 are left-joined so that a header whose customer code C02 or applicant code
            ' C19 has no match still prints, with those names empty. The Chinese aliases are the
            ' column names read back from the DataTable below, so they must stay in step.
            tSQL = " select a.A01 as 單號,a.C01 as 日期,a.C02 as 顧客代號,c.C02 as 顧客名稱"
            tSQL &= ",b.A02 as 序號,b.C01 as 品名,b.C02 as 規格,b.C03 as 數量,b.C04 as 單價,b.C05 as 金額,a.C04 as 據點代號,a.C03 as 備註"
            tSQL &= ",a.C19 as 申請人代碼,d.C02 as 申請人名稱"
            tSQL &= " from (((TBB171 as a"
            tSQL &= " inner join TBB172 as b on a.A01=b.A01)"
            tSQL &= " left join TBA037 as c on a.C02=c.A01)"
            tSQL &= " left join TBA007 as d on a.C19=d.A01)"
            ' where 1=1 lets either filter below be appended as " and ..." whether or not it is
            ' used.
            tSQL &= " where 1=1"

            ' By-number mode filters on a.A01 only when TxtNo is filled. Date mode filters only
            ' when both dates are filled. Otherwise no filter is added and every document is read.
            If ComboprnType.SelectedValue = "1" Then
                If TxtNo.Text.Trim <> "" Then
                    tSQL &= " and a.A01 = {0} "
                    tSQL = String.Format(tSQL, SqlInsert(TxtNo.Text, False))
                End If
            Else
                If txtD1.Text.Trim <> "" And txtD2.Text.Trim <> "" Then
                    tSQL &= " and a.C01 between {0} and {1}"
                    tSQL = String.Format(tSQL, SqlInsert(txtD1.Text, False), SqlInsert(txtD2.Text, False))
                End If
            End If

            ' Sorting by document number, then line number, keeps each document's lines together
            ' and in order. The grouping loop relies on this when it compares each row's number
            ' with the previous one.
            tSQL &= " order by a.A01,b.A02 "

            ' Runs the query on the shared AdoConn1 command and adapter; Fill adds the result rows
            ' to aDt.
            With AdoConn1
                .objCmd.CommandText = tSQL
                .objAdapt.SelectCommand = .objCmd
                .objAdapt.Fill(aDt)
            End With

            ' With no rows, the Else branch raises the no-data message instead of producing an
            ' empty file.
            If aDt.Rows.Count > 0 Then

                Try
                    '===== excel ===== 
                    Dim iRs As Integer = 1, iRe As Integer = 0, iLines As Integer
                    Dim cDat2 As String, isNew As Boolean

                    ' The workbook is built in memory with one sheet. Fonts and styles are created
                    ' once here and shared by every cell, which keeps their count fixed, as the
                    ' .xls format caps the number of cell styles.
                    Dim aWrk As New NPOI.HSSF.UserModel.HSSFWorkbook
                    Dim aMS As New System.IO.MemoryStream
                    Dim aSheet As NPOI.HSSF.UserModel.HSSFSheet = aWrk.CreateSheet
                    Dim fmt As NPOI.HSSF.UserModel.HSSFDataFormat = aWrk.CreateDataFormat()
                    Dim aFont1 As NPOI.SS.UserModel.IFont = aWrk.CreateFont()
                    Dim aFont2 As NPOI.SS.UserModel.IFont = aWrk.CreateFont()
                    Dim aFont3 As NPOI.SS.UserModel.IFont = aWrk.CreateFont()
                    Dim aFont4 As NPOI.SS.UserModel.IFont = aWrk.CreateFont()
                    Dim TheStyleTitle As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleTitle2 As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleTitle3 As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleMM9 As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleMH9 As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleD3 As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleD1T As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleD1F As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleD1Z As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleD2 As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleD2A As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleD2B As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleD2Z As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    Dim TheStyleBit As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()

                    ' The four fonts get sizes 16, 12, 12 and 10, the first two with the bold flag
                    ' set. The last is set up by the barcode helper for the document-number code.
                    fun_excel_font(aFont1, 16, True, NPOI.SS.UserModel.FontColor.None)
                    fun_excel_font(aFont2, 12, True, NPOI.SS.UserModel.FontColor.None)
                    fun_excel_font(aFont3, 12, False, NPOI.SS.UserModel.FontColor.None)
                    fun_excel_fontBarcod(aFont4, 10, False, NPOI.SS.UserModel.FontColor.None)

                    ' Centered 16-point style for the title row.
                    TheStyleTitle.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleTitle.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    TheStyleTitle.SetFont(aFont1)

                    ' Left-aligned bold style for the header lines (customer, number and date,
                    ' applicant, remark).
                    TheStyleTitle2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleTitle2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    TheStyleTitle2.SetFont(aFont2)

                    TheStyleTitle3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleTitle3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    TheStyleTitle3.DataFormat = fmt.GetFormat(Fun_Days.FormatData)
                    TheStyleTitle3.SetFont(aFont2)

                    ' MM9 right-aligns bold labels such as the print date and the total caption.
                    ' MH9 does the same for the total amount, with the FormatData number format.
                    TheStyleMM9.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleMM9.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    TheStyleMM9.SetFont(aFont2)

                    TheStyleMH9.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleMH9.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    TheStyleMH9.DataFormat = fmt.GetFormat(Fun_Days.FormatData)
                    TheStyleMH9.SetFont(aFont2)

                    TheStyleD3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleD3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    TheStyleD3.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD3.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD3.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD3.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD3.SetFont(aFont1)

                    ' D1T centers the signature line, without borders.
                    TheStyleD1T.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleD1T.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    TheStyleD1T.SetFont(aFont2)

                    TheStyleD1F.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleD1F.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    TheStyleD1F.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD1F.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD1F.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD1F.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD1F.SetFont(aFont2)

                    ' D1Z draws top and bottom borders for the column-heading row.
                    TheStyleD1Z.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleD1Z.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    TheStyleD1Z.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD1Z.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD1Z.SetFont(aFont2)

                    TheStyleD2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleD2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                    TheStyleD2.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD2.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD2.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD2.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                    TheStyleD2.SetFont(aFont3)

                    ' D2A (text, left-aligned) and Bit (numbers, right-aligned) give detail cells
                    ' a hairline bottom border that separates the lines.
                    TheStyleD2A.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleD2A.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    TheStyleD2A.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    TheStyleD2A.SetFont(aFont3)

                    TheStyleD2B.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleD2B.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    TheStyleD2B.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    TheStyleD2B.SetFont(aFont3)

                    TheStyleD2Z.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleD2Z.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    TheStyleD2Z.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    TheStyleD2Z.WrapText = True
                    TheStyleD2Z.SetFont(aFont3)

                    TheStyleBit.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleBit.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    TheStyleBit.BorderBottom = NPOI.SS.UserModel.BorderStyle.Hair
                    TheStyleBit.DataFormat = fmt.GetFormat(Fun_Days.FormatData)
                    TheStyleBit.SetFont(aFont3)

                    ' Right-aligned style using the barcode font, for the asterisk-wrapped
                    ' document number.
                    Dim TheStyleBarcod As NPOI.SS.UserModel.ICellStyle = aWrk.CreateCellStyle()
                    TheStyleBarcod.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
                    TheStyleBarcod.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    TheStyleBarcod.SetFont(aFont4)

                    ' The sheet starts at row 0. aRow is kept as the row at index iRe: every step
                    ' that advances iRe creates that row, so later cells can be written to it.
                    Dim aRow As NPOI.HSSF.UserModel.HSSFRow = _
                        aSheet.CreateRow(iRe)
                    Dim aCell As NPOI.HSSF.UserModel.HSSFCell

                    ' The last column index (five), used as the right edge of the full-width
                    ' ranges passed to setCellDataType. Content sits in columns 0 to 5.
                    Dim iMaxLine As Integer = 5
                    isNew = True

                    Dim cTitle As String = ""
                    Dim lngPage As Long
                    Dim aTxt() As String

                    ' Running total of the current document's amounts; reset when a new document
                    ' starts.
                    Dim iSumF As Decimal = 0
                    Dim iDt2 As Integer

                    ' Walks every result row, but only the first row of each document number does
                    ' any work. That row pulls all rows with the same number into aD2 and prints
                    ' the whole document, so the later rows with that number are skipped.
                    For i As Integer = 0 To aDt.Rows.Count - 1

                        If cDat2 = aDt.Rows(i)("單號").ToString.Trim Then
                            '單號相同不執行
                        Else

                            ' A new document number starts here: the total is cleared and cDat2
                            ' remembers the number for the comparison above.
                            iSumF = 0
                            cDat2 = aDt.Rows(i)("單號").ToString.Trim
                            Dim aD2 As DataTable = New DataTable

                            Try
                                ' Copies the rows with this number, in query order. The result
                                ' cannot be empty here, because the current row matches.
                                aD2 = aDt.AsEnumerable().Where(Function(x) x("單號").ToString.Trim = cDat2).CopyToDataTable
                                ' The maximum is one above the line count, so adding one per
                                ' detail line never goes past it.
                                ProgressBar1.Maximum = aD2.Rows.Count + 1
                                ProgressBar1.Value = 0
                                ' The line count divided by 20, rounded up; for example, 45 lines
                                ' give 2 plus 1, so 3. Its only use is to size aTxt.
                                lngPage = Int(aD2.Rows.Count / 20)
                                If aD2.Rows.Count Mod 20 <> 0 Then
                                    lngPage += 1
                                End If

                                ' ReDim gives each document a fresh, empty array, so page-number
                                ' rows saved for an earlier document are not written to again.
                                ReDim aTxt(lngPage + iMaxLine)

                                For j As Integer = 0 To aD2.Rows.Count - 1

                                    ' A header block is written at the start of each document and
                                    ' after each page break. It takes six rows: title, customer
                                    ' and print date, number and date with the barcode, applicant
                                    ' with the page-number cell, remark, and column headings.
                                    If isNew Then
                                        nMaxLine = 33

                                        Dim objImagLog As Boolean = False
                                        ' Called with the document's location code just before
                                        ' PuIMGLOG_001 is used to find the logo file.
                                        Call subLogoSet((aD2.Rows(j)("據點代號") & "").ToString.Trim, True, True)

                                        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
                                            objImagLog = True
                                            Dim m_Buffer1() As Byte = System.IO.File.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_001)  '設定圖片路徑

                                            Dim Index1 As Integer = aWrk.AddPicture(m_Buffer1, NPOI.SS.UserModel.PictureType.JPEG)  '設定圖片格式
                                            Dim awDrawing As NPOI.HSSF.UserModel.HSSFPatriarch = aSheet.CreateDrawingPatriarch
                                            ' The picture is anchored from column 0 to column 1 of
                                            ' the title row, with the given offsets. The taller
                                            ' row height below gives it room.
                                            Dim Anchor1 As New NPOI.HSSF.UserModel.HSSFClientAnchor(20, 10, 350, 245, 0, iRe, 1, iRe) '選起使位標
                                            Dim picLogo As NPOI.HSSF.UserModel.HSSFPicture = _
                                                        awDrawing.CreatePicture(Anchor1, Index1)
                                        End If
                                        ' A row with a logo is 72 points high instead of 48. Its
                                        ' page also budgets one more line (iLines starts at 7
                                        ' rather than 6), so one fewer detail line fits.
                                        If objImagLog Then
                                            aRow.HeightInPoints = 72
                                        Else
                                            aRow.HeightInPoints = 48
                                        End If

                                        ' The title goes in column 1, and setCellDataType is
                                        ' applied to columns 1 through iMaxLine of the same row.
                                        aCell = aRow.CreateCell(1)

                                        aCell.CellStyle = TheStyleTitle
                                        aCell.SetCellValue(tTitle)
                                        Call setCellDataType(aSheet, iRe, 1, iRe, iMaxLine)

                                        iRe += 1
                                        aRow = aSheet.CreateRow(iRe)
                                        aRow.HeightInPoints = 24

                                        ' The customer line is printed only when the document has
                                        ' a customer code. Header fields are the same on every
                                        ' line of a document, so reading them from aDt row i
                                        ' serves every page.
                                        If (aD2.Rows(j)("顧客代號") & "").ToString.Trim <> "" Then
                                            cTitle = fw("顧客：") & _
                                                        Fun_App10.Trim(aDt.Rows(i)("顧客代號")) & _
                                                        Fun_App10.Trim(aDt.Rows(i)("顧客名稱"))
                                        Else
                                            cTitle = ""
                                        End If
                                        aCell = aRow.CreateCell(0)
                                        aCell.CellStyle = TheStyleTitle2
                                        aCell.SetCellValue(cTitle)
                                        Call setCellDataType(aSheet, iRe, 0, iRe, 2)

                                        ' The print date uses Cdays, next to the customer line in
                                        ' columns 3 to iMaxLine.
                                        cTitle = fw("列印日期：") & Fun_Days.Cdays
                                        aCell = aRow.CreateCell(3)
                                        aCell.CellStyle = TheStyleMM9
                                        aCell.SetCellValue(cTitle)
                                        Call setCellDataType(aSheet, iRe, 3, iRe, iMaxLine)

                                        iRe += 1
                                        aRow = aSheet.CreateRow(iRe)
                                        aRow.HeightInPoints = 24

                                        cTitle = fw("單號：") + aDt.Rows(i)("單號") & "  " & fw("收入日期：") + aDt.Rows(i)("日期")

                                        aCell = aRow.CreateCell(0)
                                        aCell.CellStyle = TheStyleTitle2
                                        aCell.SetCellValue(cTitle)
                                        Call setCellDataType(aSheet, iRe, 0, iRe, 2)

                                        ' The number is wrapped in asterisks and shown with the
                                        ' barcode-font style.
                                        cTitle = "*" + aDt.Rows(i)("單號") & "*"

                                        aCell = aRow.CreateCell(3)
                                        aCell.CellStyle = TheStyleBarcod
                                        aCell.SetCellValue(cTitle)
                                        Call setCellDataType(aSheet, iRe, 3, iRe, iMaxLine)

                                        iRe += 1
                                        aRow = aSheet.CreateRow(iRe)
                                        aRow.HeightInPoints = 24

                                        If Fun_App10.Trim(aDt.Rows(i)("申請人代碼") & "") <> "" Then
                                            cTitle = fw("申請人：") & Fun_App10.Trim(aDt.Rows(i)("申請人名稱") & "")
                                        Else
                                            cTitle = ""
                                        End If
                                        aCell = aRow.CreateCell(0)
                                        aCell.CellStyle = TheStyleTitle2
                                        aCell.SetCellValue(cTitle)
                                        Call setCellDataType(aSheet, iRe, 0, iRe, 2)

                                        ' Column 3 of the applicant row is left empty here. Its
                                        ' row index is saved in aTxt(iRs), so the page number can
                                        ' be written there once the document's page count is
                                        ' known.
                                        aCell = aRow.CreateCell(3)
                                        aCell.CellStyle = TheStyleMM9
                                        Call setCellDataType(aSheet, iRe, 3, iRe, iMaxLine)

                                        aTxt(iRs) = iRe

                                        iRe += 1
                                        aRow = aSheet.CreateRow(iRe)
                                        aRow.HeightInPoints = 24

                                        ' The remark line is printed even when the remark is
                                        ' empty, so the header always takes the same number of
                                        ' rows.
                                        cTitle = fw("備註：") & Fun_App10.Trim(aDt.Rows(i)("備註") & "")
                                        aCell = aRow.CreateCell(0)
                                        aCell.CellStyle = TheStyleTitle2
                                        aCell.SetCellValue(cTitle)
                                        Call setCellDataType(aSheet, iRe, 0, iRe, iMaxLine)

                                        iRe += 1
                                        aRow = aSheet.CreateRow(iRe)
                                        aRow.HeightInPoints = 24

                                        aCell = aRow.CreateCell(0)
                                        aCell.CellStyle = TheStyleD1Z
                                        aCell.SetCellValue(fw("序"))

                                        aCell = aRow.CreateCell(1)
                                        aCell.CellStyle = TheStyleD1Z
                                        aCell.SetCellValue(fw("品名"))

                                        aCell = aRow.CreateCell(2)
                                        aCell.CellStyle = TheStyleD1Z
                                        aCell.SetCellValue(fw("規格"))

                                        aCell = aRow.CreateCell(3)
                                        aCell.CellStyle = TheStyleD1Z
                                        aCell.SetCellValue(fw("數量"))

                                        aCell = aRow.CreateCell(4)
                                        aCell.CellStyle = TheStyleD1Z
                                        aCell.SetCellValue(fw("單價"))

                                        aCell = aRow.CreateCell(5)
                                        aCell.CellStyle = TheStyleD1Z
                                        aCell.SetCellValue(fw("金額"))

                                        iRe += 1
                                        aRow = aSheet.CreateRow(iRe)
                                        aRow.HeightInPoints = 24

                                        ' iRs goes up once per header block, so after the document
                                        ' it is one more than the number of pages.
                                        iRs += 1

                                        ' The page budget starts at 7 rows with a logo and 6
                                        ' without, counting the header against nMaxLine.
                                        If objImagLog Then
                                            iLines = 7
                                        Else
                                            iLines = 6
                                        End If
                                        isNew = False

                                    End If

                                    '明細
                                    aCell = aRow.CreateCell(0)
                                    ' Detail line. Column 0 is the line's position in the document
                                    ' (j + 1), not the stored line number; quantity, unit price
                                    ' and amount are written as numbers.
                                    aCell.CellStyle = TheStyleD2A
                                    aCell.SetCellValue(CStr(j + 1))

                                    aCell = aRow.CreateCell(1)
                                    aCell.CellStyle = TheStyleD2A
                                    aCell.SetCellValue(Fun_App10.Trim(aD2.Rows(j)("品名")) & "")

                                    aCell = aRow.CreateCell(2)
                                    aCell.CellStyle = TheStyleD2A
                                    aCell.SetCellValue(aD2.Rows(j)("規格") & "")

                                    aCell = aRow.CreateCell(3)
                                    aCell.CellStyle = TheStyleBit
                                    aCell.SetCellValue(Convert.ToDouble(aD2.Rows(j)("數量")))

                                    aCell = aRow.CreateCell(4)
                                    aCell.CellStyle = TheStyleBit
                                    aCell.SetCellValue(Convert.ToDouble(aD2.Rows(j)("單價")))

                                    aCell = aRow.CreateCell(5)
                                    aCell.CellStyle = TheStyleBit
                                    aCell.SetCellValue(Convert.ToDouble(aD2.Rows(j)("金額")))

                                    ' The amount is added to the Decimal total, and iLines counts
                                    ' this line against the page budget.
                                    iSumF += aD2.Rows(j)("金額")
                                    iLines += 1
                                    iRe += 1

                                    aRow = aSheet.CreateRow(iRe)
                                    aRow.HeightInPoints = 24

                                    ' One step per detail line, up to the maximum set for this
                                    ' document.
                                    ProgressBar1.Value += 1

                                    '===== 跨頁 =====
                                    If iLines + 4 >= nMaxLine Then
                                        ' Page-break test above: it fires when iLines + 4 >=
                                        ' nMaxLine, that is, iLines >= 29, which leaves room for a
                                        ' total row and the two-row signature. Setting isNew makes
                                        ' the next detail line begin with a new header block.
                                        isNew = True
                                        If j <> (aD2.Rows.Count - 1) Then

                                            ' Blank rows fill the page up to nMaxLine. Without a
                                            ' logo, the header takes rows 0-5 and 23 lines fill
                                            ' rows 6-28, raising iLines from 6 to 29. iRe is then
                                            ' 29 and iDt2 = 29 + (33 - 29) = 33, so rows 29-33 are
                                            ' created and the next header starts on row 33.
                                            iDt2 = iRe + (nMaxLine - iLines)
                                            '有下一頁的話幫最後一頁資料框表格
                                            For a As Integer = iRe To iDt2
                                                '明細
                                                aRow = aSheet.CreateRow(a)
                                                aRow.HeightInPoints = 24
                                            Next
                                            iRe = iDt2

                                        Else

                                            ' The last line ended exactly at a full page, so the
                                            ' total goes on the next row and the signature follows
                                            ' after the loop, without padding.
                                            cTitle = fw("其他收入金額：")
                                            aCell = aRow.CreateCell(2)
                                            aCell.CellStyle = TheStyleMM9
                                            aCell.SetCellValue(cTitle)
                                            Call setCellDataType(aSheet, iRe, 2, iRe, 3)

                                            aCell = aRow.CreateCell(4)
                                            aCell.CellStyle = TheStyleMH9
                                            aCell.SetCellValue(Convert.ToDouble(CStr(iSumF)))
                                            Call setCellDataType(aSheet, iRe, 4, iRe, 5)

                                            iRe += 1
                                            aRow = aSheet.CreateRow(iRe)
                                            aRow.HeightInPoints = 24

                                        End If

                                    Else
                                        '尾行跨頁
                                        If j = (aD2.Rows.Count - 1) Then
                                            ' The last line falls on a page that still has room,
                                            ' so the total row is written here and blank rows
                                            ' follow.
                                            cTitle = fw("其他收入金額：")
                                            aCell = aRow.CreateCell(2)
                                            aCell.CellStyle = TheStyleMM9
                                            aCell.SetCellValue(cTitle)
                                            Call setCellDataType(aSheet, iRe, 2, iRe, 3)

                                            aCell = aRow.CreateCell(4)
                                            aCell.CellStyle = TheStyleMH9
                                            aCell.SetCellValue(Convert.ToDouble(CStr(iSumF)))
                                            Call setCellDataType(aSheet, iRe, 4, iRe, 5)

                                            iRe += 1
                                            aRow = aSheet.CreateRow(iRe)
                                            aRow.HeightInPoints = 24

                                            If nMaxLine - iLines > 0 Then
                                                ' The padding keeps three rows for the total and the
                                                ' two-row signature. Example without a logo and with
                                                ' 5 lines: iLines is 11, the total sits on row 11
                                                ' and iRe becomes 12. Then iDt2 = 12 + (33 - 14) =
                                                ' 31, the signature takes rows 31-32, and the next
                                                ' document starts on row 33.
                                                iDt2 = iRe + (nMaxLine - (iLines + 3))
                                                '最後一頁有空則補齊表格
                                                For x As Integer = iRe To iDt2
                                                    aRow = aSheet.CreateRow(x)
                                                    aRow.HeightInPoints = 24
                                                Next
                                                iRe = iDt2
                                            End If

                                        End If
                                    End If
                                Next

                                ' Signature line for supervisor, accounting and handler, spanning
                                ' all columns over two rows. The two row advances after it leave
                                ' iRe on a fresh row for the next document.
                                cTitle = ""
                                cTitle &= fw("主    管 ______________") & Space(4)
                                cTitle &= fw("會    計 ______________") & Space(4)
                                cTitle &= fw("經    辦 ______________")

                                aCell = aRow.CreateCell(0)
                                aCell.CellStyle = TheStyleD1T
                                aCell.SetCellValue(cTitle)
                                Call setCellDataType(aSheet, iRe, 0, iRe + 1, iMaxLine)

                                iRe += 1
                                aRow = aSheet.CreateRow(iRe)
                                aRow.HeightInPoints = 24

                                iRe += 1
                                aRow = aSheet.CreateRow(iRe)
                                aRow.HeightInPoints = 24

                                '頁數
                                For y As Integer = 1 To aTxt.Count - 1
                                    If Fun_App10.Trim(aTxt(y)) <> "" Then
                                        cTitle = fw("頁： ") & y & "/" & iRs - 1
                                        aSheet.GetRow(aTxt(y)).GetCell(3).SetCellValue(cTitle)
                                    End If
                                Next

                            Catch ex As Exception
                                ' Raises again to the enclosing Catch, which does the same, so the
                                ' error reaches ShowMsg; Finally still disposes aD2.
                                Err.Description = Err.Description
                                Err.Raise(1)
                            Finally
                                aD2.Dispose()
                            End Try

                            ' Resets the per-document state, so the next document starts at page 1
                            ' with a header block.
                            iRs = 1
                            isNew = True

                        End If
                    Next

                    ' Paper size 9 is A4. The sheet prints portrait and centered across the page.
                    ' With FitToPage off, the fit width and height values take no effect and
                    ' printing stays at 100% scale.
                    aSheet.PrintSetup.PaperSize = 9 'A4
                    aSheet.PrintSetup.Landscape = False
                    aSheet.VerticallyCenter = False
                    aSheet.HorizontallyCenter = True
                    aSheet.PrintSetup.FitWidth = 1  '頁寬設定為1頁
                    aSheet.PrintSetup.FitHeight = 1 '頁長設定為1頁
                    aSheet.FitToPage = False
                    aSheet.PrintSetup.Scale = 100 'scale = 100 表示全部
                    aSheet.DisplayGridlines = True '顯示格線
                    aSheet.IsPrintGridlines = False '列印格線


                    ' All four margins are set to 0.3.
                    aSheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)
                    aSheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                    aSheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                    aSheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)


                    ' Column widths are in 1/256 of a character: 1280 is 5 characters for the line
                    ' position, 8448 is 33 for the item name, 5120 is 20 for the specification,
                    ' and 2304 is 9 for each numeric column.
                    aSheet.SetColumnWidth(0, 32 * 40)
                    aSheet.SetColumnWidth(1, 132 * 64)
                    aSheet.SetColumnWidth(2, 80 * 64)
                    aSheet.SetColumnWidth(3, 36 * 64)
                    aSheet.SetColumnWidth(4, 36 * 64)
                    aSheet.SetColumnWidth(5, 36 * 64)


                    ' Writes the workbook to memory, then copies the bytes to a file. Naming the
                    ' file by the current time down to the millisecond gives each print its own
                    ' name under TEMP.
                    aWrk.Write(aMS)
                    aMS.Flush()
                    aMS.Position = 0

                    Dim data As Byte() = aMS.ToArray()
                    tpath = Apppath & _
                            String.Format("\TEMP\{0}.xls", _
                                          Format(Now, "yyyyMMddHHmmssfff"))
                    Dim fs As New System.IO.FileStream(tpath, IO.FileMode.Create)
                    fs.Write(data, 0, data.Length)
                    fs.Flush()
                    fs.Close()

                    tMsg = ""
                    ' A False return carries its reason in tMsg, which is raised so that ShowMsg
                    ' reports it.
                    If Not pub_open_prnExcel(X1, tpath, tMsg) Then
                        Err.Description = tMsg
                        Err.Raise(1)
                    End If

                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try

            Else
                ' No matching rows: this message ("no matching data") is raised so it is shown
                ' through the same Catch as other failures.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' The single place where errors from this handler reach the user; after it, Finally
            ' restores the buttons and releases aDt.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            aDt.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Changing the combo switches between the number field and the date fields; only value 1 shows
    ''' the number field.
    ''' </summary>
    Private Sub ComboprnType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboprnType.SelectionChangeCommitted
        If ComboprnType.SelectedValue = "1" Then
            Call showLable(True)
        Else
            Call showLable(False)
        End If
    End Sub
    ''' <summary>
    ''' Shows either the number label and box or the date labels and both date boxes, never both
    ''' sets at once.
    ''' </summary>
    Private Sub showLable(ByVal bolSNO As Boolean)

        Me.lblno.Visible = bolSNO
        Me.TxtNo.Visible = bolSNO
        Me.lblday.Visible = Not bolSNO
        Me.lblD.Visible = Not bolSNO
        Me.txtD1.Visible = Not bolSNO
        Me.txtD2.Visible = Not bolSNO

    End Sub
    ''' <summary>
    ''' Double-clicking a date box calls ShowHelp.SelectDate with the box's current text and puts
    ''' the result back into the box.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtD1.DoubleClick
        txtD1.Text = ShowHelp.SelectDate(txtD1.Text, "", False, False, False)
    End Sub
    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtD2.DoubleClick
        txtD2.Text = ShowHelp.SelectDate(txtD2.Text, "", False, False, False)
    End Sub

End Class
