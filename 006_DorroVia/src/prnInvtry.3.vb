' Builds a stock-on-hand Excel report with one row per item and one quantity column per warehouse,
' then opens the file. Form controls feed CreateTemp_WHAll, which fills the temp tables. Three
' DataTables are then read from them: Y2 lists the warehouses and fixes the column order, Y3 holds
' the raw quantity rows, and Y1 lists the distinct items in print order. NPOI writes an .xls sheet
' from these tables, with a header block per page, per-page subtotal rows and a grand-total row.
' The sheet is saved under Apppath\TEMP and handed to pub_open_prnExcel. The Finally block drops
' the temp tables and restores the form controls on every path.
Imports EZTSlogic.ClassDB
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports System.IO
Partial Public Class prnInvtry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles cmdWHAll. All work runs inside one Try, and every failure, including the no-data
    ''' case, ends up in ShowMsg. The inner Catch re-raises so that the outer Catch is the only
    ''' place messages are shown.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWHAll.Click
        Dim b As Integer
        ' Y1 holds the distinct item list, Y2 the warehouses present in the temp table, Y3 every
        ' temp row, and Y4 a per-cell copy of the Y3 rows filtered to one item and one warehouse.
        Dim Y1 As DataTable = New DataTable
        Dim Y2 As DataTable = New DataTable
        Dim Y3 As DataTable = New DataTable
        Dim Y4 As DataTable = New DataTable
        Dim sSql As String
        Dim nCol As Integer
        ' Page counter printed in each header. It starts at 1 and rises by one after each header,
        ' so successive pages show 1, 2, 3.
        Dim nCount As Integer = 1
        Dim nPointCount As Integer = 0
        Dim j As Integer
        Dim k As Integer
        Dim sTmp As String
        Dim nRow As Integer
        Dim sTit, sTit2, sTit3 As String
        Dim sTit_AD As String
        Dim NItemPageRow As Integer
        ' Both arrays are indexed by sheet column number. PointSum collects per-page warehouse
        ' totals and is zeroed whenever a header is written; AllSum collects totals for the whole
        ' report and is never reset.
        Dim AllSum() As Double, PointSum() As Double
        Dim sTypeSql As String = ""
        Dim sTypeSql2 As String = ""
        Dim sItemSql As String = ""
        Dim sItemSql2 As String = ""
        Dim sOrder As String

        ' Lines used on the current page. It is compared with nMaxLine to decide when to close a
        ' page. Before the loop it only serves as the ByRef argument that Exec_Sql receives.
        Dim nLine As Long
        Dim sPun As String
        Try
            ' The run buttons are hidden while the report builds so it cannot be started twice;
            ' the Finally block shows them again.
            cmdWHAll.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            ' These calls fill the SQL fragment strings by reference from the type and item
            ' controls. Of each pair, only sTypeSql and sItemSql are passed on to
            ' CreateTemp_WHAll.
            Call gItemTypeAll_PrnfromGetvalue(ComboType, TxtType, sTypeSql, sTypeSql2)
            Call gItemeAll_PrnfromGetvalue(TxtItem, TxtItem2, sItemSql, sItemSql2)

            sTit_AD = ""
            Call TIT_AD(ComboWarehouse, sTit_AD)
            sTit = "《 現 有 庫 存 量 表 》" & sTit_AD
            nLine = 0
            ' Both temp tables are dropped before CreateTemp_WHAll recreates them, so each run
            ' starts from fresh data. nLine is reset before each Exec_Sql call because it is
            ' passed in by reference.
            Call Exec_Sql(AdoConn1, "drop table " & Ft_TableTemp("prnInvtry") & " ", nLine, False, sPun)
            nLine = 0
            Call Exec_Sql(AdoConn1, "drop table " & Ft_TableTemp("prnInvtryTemp") & " ", nLine, False, sPun)

            Call CreateTemp_WHAll(AdoConn1, sTypeSql, sItemSql)

            ' When PuStoreName is blank, the first header line shows a prompt text instead of a
            ' company name.
            sTit2 = IIf(Trim(PuStoreName) = "", "請至[設定]輸入公司名稱", Trim(PuStoreName))
            sOrder = ""
            ' Y2 holds one row per warehouse code found in the temp table, named through TBA106
            ' and ordered by code. Because of the inner join, a code with no TBA106 row gets no
            ' column at all. The Y2 row order is the left-to-right order of the quantity columns.
            sTmp = "Select 倉庫,b.C01 as 倉庫名稱 from (" & Ft_Tb("prnInvtry") & " a "
            sTmp = sTmp & " inner join TBA106 b on a.倉庫=b.A01)"
            sTmp = sTmp & " group by 倉庫,b.C01 order by 1"
            AdoConn1.objCmd.CommandText = sTmp
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Y2)

            ' All temp rows are loaded once so that each item/warehouse cell can be looked up in
            ' memory, without one query per cell.
            sTmp = "Select * from " & Ft_Tb("prnInvtry")
            AdoConn1.objCmd.CommandText = sTmp
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Y3)

            Dim sOrderByW = ""
            ' "A" sorts by A02 and "B" by A00, each followed by the direction text in lkSort.Tag.
            ' "C" or any other value adds no ORDER BY, so item order is whatever the database
            ' returns.
            Select Case ComboSort.SelectedValue
                Case "A"
                    sOrderByW = " order by a.A02 " & lkSort.Tag
                Case "B"
                    sOrderByW = " order by a.A00 " & lkSort.Tag
                Case "C"
            End Select

            ' Y1 has one row per distinct A00/A01/A02 combination. The left join to TBA011 keeps
            ' items that have no TBA011 row, with null name, price and barcode columns.
            sTmp = "Select a.A00,a.A01,a.A02,"
            sTmp += "b.C43 as s1,b.C46 as s2,'' as o1,'' as o2,"
            sTmp += "a.A00 as ItemCode,b.C01 as ItemName,b.C09 as 售價,b.C30 as 條碼"
            sTmp = sTmp & " from " & Ft_Tb("prnInvtry") & " a left join TBA011 b on a.A00=b.A01 "
            sTmp = sTmp & " group by a.A00,a.A01,a.A02,b.C43,b.C46,b.C01,b.C09,b.C30 " & sOrderByW
            AdoConn1.objCmd.CommandText = sTmp
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Y1)

            sTmp = Trim(ComboSort.SelectedValue)
            ' Only when the sort is "B" and PuC708 is "A" is Y1 passed to pro_data_shot_庫存報表
            ' before rendering.
            If sTmp = "B" AndAlso PuC708 = "A" Then
                Call pro_data_shot_庫存報表(Y1)
            End If


            ' An empty Y1 skips the workbook entirely and raises the no-data message, which the
            ' outer Catch shows.
            If Y1.Rows.Count > 0 Then
                ' The maximum is one more than the number of items, and the bar advances once per
                ' item, so it never reaches the maximum.
                ProgressBar1.Maximum = Y1.Rows.Count + 1
                ProgressBar1.Value = 0
                Try
                    Dim nStartCol As Integer
                    nPointCount = 1
                    nRow = 0
                    ' Columns 0 to 2 are item code, name and type. Warehouses take columns 3 to
                    ' 2+Y2.Count, and the total column follows. Example: with 4 warehouses,
                    ' quantities sit in columns 3 to 6 and the total in column 7. The arrays then
                    ' have upper bound 6, so the total column has no slot in them.
                    nStartCol = 2
                    NItemPageRow = nStartCol + Y2.Rows.Count
                    Dim mFirst As Boolean = True
                    ' gECol receives the index of the last warehouse column.
                    Call gECol(nStartCol + Y2.Rows.Count)
                    ReDim AllSum(nStartCol + Y2.Rows.Count)
                    ReDim PointSum(nStartCol + Y2.Rows.Count)
                    'Step 1.Create an HSSFWorkbook
                    Dim wb As New HSSFWorkbook()
                    Dim ms As New MemoryStream()
                    'Step 2.Create an HSSFSheet
                    Dim sheet As HSSFSheet = wb.CreateSheet()
                    'Step 3.Create a HSSFCellStyle
                    Dim df As HSSFDataFormat = wb.CreateDataFormat()
                    Call wb.CreateDataFormat()
                    'Step 4.Create a HSSFFont
                    Dim font As IFont = wb.CreateFont()
                    Call fun_excel_font(font, 14, True, 0)
                    Dim font2 As IFont = wb.CreateFont()
                    Call fun_excel_font(font2, 12, True, 0)
                    Dim font12 As IFont = wb.CreateFont()
                    Call fun_excel_font(font12, 12, False, 0)
                    Dim font13 As IFont = wb.CreateFont()
                    Call fun_excel_font(font13, 12, False, 0)
                    Dim font3 As IFont = wb.CreateFont()
                    Call fun_excel_font(font3, 10, False, 0)
                    Dim font4 As IFont = wb.CreateFont()
                    Call fun_excel_font(font4, 12, True, 0)
                    ' font4 and font5 are the same as font2 and font3 except that they are set to
                    ' red here.
                    font4.Color = HSSFColor.RED.index
                    Dim font5 As IFont = wb.CreateFont()
                    Call fun_excel_font(font5, 10, False, 0)
                    font5.Color = HSSFColor.RED.index
                    Dim font6 As IFont = wb.CreateFont()
                    Call fun_excel_font(font6, 10, True, 0)

                    'Create Style
                    'left
                    Dim style1 As HSSFCellStyle = wb.CreateCellStyle
                    style1.VerticalAlignment = VerticalAlignment.CENTER
                    style1.Alignment = HorizontalAlignment.LEFT
                    style1.SetFont(font)
                    'center
                    Dim style0 As HSSFCellStyle = wb.CreateCellStyle
                    style0.VerticalAlignment = VerticalAlignment.CENTER
                    style0.Alignment = HorizontalAlignment.CENTER
                    style0.SetFont(font12)
                    'Right
                    Dim styleAD As HSSFCellStyle = wb.CreateCellStyle
                    styleAD.VerticalAlignment = VerticalAlignment.CENTER
                    styleAD.Alignment = HorizontalAlignment.RIGHT
                    styleAD.SetFont(font12)
                    'Right
                    Dim styleSD As HSSFCellStyle = wb.CreateCellStyle
                    styleSD.VerticalAlignment = VerticalAlignment.CENTER
                    styleSD.Alignment = HorizontalAlignment.RIGHT
                    styleSD.SetFont(font13)
                    Dim style3 As HSSFCellStyle = wb.CreateCellStyle
                    style3.VerticalAlignment = VerticalAlignment.CENTER
                    style3.Alignment = HorizontalAlignment.LEFT
                    style3.SetFont(font12)
                    Dim style33 As HSSFCellStyle = wb.CreateCellStyle
                    style33.VerticalAlignment = VerticalAlignment.CENTER
                    style33.Alignment = HorizontalAlignment.RIGHT
                    style33.SetFont(font6)
                    Dim style5 As HSSFCellStyle
                    style5 = wb.CreateCellStyle()
                    style5.VerticalAlignment = VerticalAlignment.CENTER
                    style5.Alignment = HorizontalAlignment.LEFT
                    style5.SetFont(font12)

                    'Border box
                    Dim style10 As HSSFCellStyle = wb.CreateCellStyle()
                    style10.BorderTop = BorderStyle.THIN
                    style10.BorderBottom = BorderStyle.THIN
                    style10.BorderLeft = BorderStyle.THIN
                    style10.BorderRight = BorderStyle.THIN
                    style10.VerticalAlignment = VerticalAlignment.CENTER
                    style10.Alignment = HorizontalAlignment.LEFT
                    style10.SetFont(font6)
                    Dim styleNT As HSSFCellStyle = wb.CreateCellStyle()
                    styleNT.BorderTop = BorderStyle.THIN
                    styleNT.BorderBottom = BorderStyle.THIN
                    styleNT.VerticalAlignment = VerticalAlignment.CENTER
                    styleNT.Alignment = HorizontalAlignment.RIGHT
                    styleNT.SetFont(font6)
                    Dim style15 As HSSFCellStyle = wb.CreateCellStyle()
                    style15.BorderTop = BorderStyle.THIN
                    style15.BorderBottom = BorderStyle.THIN
                    style15.VerticalAlignment = VerticalAlignment.CENTER
                    style15.Alignment = HorizontalAlignment.LEFT
                    style15.SetFont(font6)
                    Dim style18 As HSSFCellStyle = wb.CreateCellStyle()
                    style18.BorderTop = BorderStyle.THIN
                    style18.BorderBottom = BorderStyle.THIN
                    style18.BorderLeft = BorderStyle.THIN
                    style18.BorderRight = BorderStyle.THIN
                    style18.VerticalAlignment = VerticalAlignment.CENTER
                    style18.Alignment = HorizontalAlignment.LEFT
                    style18.SetFont(font12)

                    Dim style52 As HSSFCellStyle = wb.CreateCellStyle()
                    style52.VerticalAlignment = VerticalAlignment.CENTER
                    style52.Alignment = HorizontalAlignment.LEFT
                    style52.SetFont(font3)
                    Dim style20 As HSSFCellStyle = wb.CreateCellStyle()
                    style20.BorderTop = BorderStyle.THIN
                    style20.BorderBottom = BorderStyle.THIN
                    style20.VerticalAlignment = VerticalAlignment.CENTER
                    style20.Alignment = HorizontalAlignment.LEFT
                    style20.SetFont(font3)
                    Dim style64 As HSSFCellStyle = wb.CreateCellStyle()
                    style64.BorderTop = BorderStyle.THIN
                    style64.BorderBottom = BorderStyle.THIN
                    style64.VerticalAlignment = VerticalAlignment.CENTER
                    style64.Alignment = HorizontalAlignment.LEFT
                    style64.SetFont(font6)
                    Dim style30 As HSSFCellStyle = wb.CreateCellStyle()
                    style30.BorderTop = BorderStyle.THIN
                    style30.BorderBottom = BorderStyle.THIN
                    style30.BorderLeft = BorderStyle.THIN
                    style30.BorderRight = BorderStyle.THIN
                    style30.VerticalAlignment = VerticalAlignment.CENTER
                    style30.Alignment = HorizontalAlignment.LEFT
                    style30.SetFont(font12)
                    Dim style48 As HSSFCellStyle = wb.CreateCellStyle()
                    style48.BorderTop = BorderStyle.THIN
                    style48.BorderBottom = BorderStyle.DOUBLE
                    style48.VerticalAlignment = VerticalAlignment.CENTER
                    style48.Alignment = HorizontalAlignment.RIGHT
                    style48.SetFont(font3)
                    Dim styleRL As HSSFCellStyle
                    styleRL = wb.CreateCellStyle()
                    styleRL.VerticalAlignment = VerticalAlignment.BOTTOM
                    styleRL.Alignment = HorizontalAlignment.LEFT
                    styleRL.SetFont(font12)

                    Dim style32 As HSSFCellStyle = wb.CreateCellStyle()
                    style32.BorderTop = BorderStyle.THIN
                    style32.VerticalAlignment = VerticalAlignment.CENTER
                    style32.Alignment = HorizontalAlignment.LEFT
                    style32.SetFont(font3)
                    Dim style46 As HSSFCellStyle = wb.CreateCellStyle()
                    style46.BorderTop = BorderStyle.THIN
                    style46.VerticalAlignment = VerticalAlignment.CENTER
                    style46.Alignment = HorizontalAlignment.RIGHT
                    style46.SetFont(font6)
                    Dim style49 As HSSFCellStyle = wb.CreateCellStyle()
                    style49.BorderBottom = BorderStyle.MediumDashed
                    style49.VerticalAlignment = VerticalAlignment.CENTER
                    style49.Alignment = HorizontalAlignment.RIGHT
                    ' style49 and style5a take their number format from FormatData through the
                    ' workbook's data format table.
                    style49.DataFormat = df.GetFormat(FormatData)
                    style49.SetFont(font12)
                    Dim style5a As HSSFCellStyle = wb.CreateCellStyle()
                    style5a.BorderBottom = BorderStyle.THICK
                    style5a.VerticalAlignment = VerticalAlignment.CENTER
                    style5a.Alignment = HorizontalAlignment.LEFT
                    style5a.DataFormat = df.GetFormat(FormatData)
                    style5a.SetFont(font4)

                    Dim style5b As HSSFCellStyle = wb.CreateCellStyle()
                    style5b.VerticalAlignment = VerticalAlignment.CENTER
                    style5b.Alignment = HorizontalAlignment.LEFT
                    style5b.SetFont(font5)

                    Dim style5c As HSSFCellStyle = wb.CreateCellStyle()
                    style5c.VerticalAlignment = VerticalAlignment.CENTER
                    style5c.Alignment = HorizontalAlignment.LEFT
                    style5c.SetFont(font3)

                    Dim styleCom As HSSFCellStyle
                    styleCom = wb.CreateCellStyle()
                    styleCom.VerticalAlignment = VerticalAlignment.BOTTOM
                    styleCom.Alignment = HorizontalAlignment.LEFT
                    styleCom.SetFont(font3)

                    ' Loop invariant: at the top of each item iteration, row is an already-created
                    ' row at index nRow that the item, or a page header, is written into.
                    Dim row As HSSFRow = sheet.CreateRow(nRow)
                    Dim sFormat As String = ""
                    ' The CkPage choice is captured once. When it is unchecked, no page breaks are
                    ' made between items, and only the final subtotal and grand-total rows are
                    ' written.
                    Dim byC746 As Boolean = CkPage.Checked

                    For nRowY1 As Integer = 0 To Y1.Rows.Count - 1
                        Dim sItemCode As String
                        ' The header block is written for the first item and again after each page
                        ' break. It takes five rows: company, title, page number, print date and
                        ' column captions. That is why nLine restarts at 5 afterwards.
                        If mFirst Then
                            Dim cell420 As HSSFCell = row.CreateCell(0)
                            cell420.CellStyle = style0
                            cell420.SetCellValue(sTit2)
                            ' setCellDataType is given this row's span from column 0 to the total
                            ' column.
                            Call setCellDataType(sheet, nRow, 0, nRow, nStartCol + Y2.Rows.Count + 1)
                            nRow = nRow + 1
                            'Print Colum Name (Main Title)
                            row = sheet.CreateRow(nRow)
                            Dim cell422 As HSSFCell = row.CreateCell(0)
                            cell422.CellStyle = style5
                            cell422.SetCellValue(sTit)
                            Call setCellDataType(sheet, nRow, 0, nRow, nStartCol + Y2.Rows.Count + 1)
                            nRow = nRow + 1

                            row = sheet.CreateRow(nRow)

                            Dim cell4212 As HSSFCell = row.CreateCell(0)
                            cell4212.CellStyle = styleAD
                            cell4212.SetCellValue("頁數:" & SetStr(nCount, 5, "R"))
                            nRow = nRow + 1
                            row = sheet.CreateRow(nRow)
                            cell4212 = row.CreateCell(0)
                            cell4212.CellStyle = styleAD
                            cell4212.SetCellValue("列印日期：" & Cdays())
                            nRow = nRow + 1
                            row = sheet.CreateRow(nRow)
                            Dim cell4213 As HSSFCell = row.CreateCell(0)
                            cell4213.CellStyle = style33
                            cell4213.SetCellValue("商品代碼")
                            Dim cell4213B As HSSFCell = row.CreateCell(1)
                            cell4213B.CellStyle = style33
                            cell4213B.SetCellValue("商品")
                            Dim cell4213C As HSSFCell = row.CreateCell(2)
                            cell4213C.CellStyle = style33
                            cell4213C.SetCellValue("類別")

                            nCol = nStartCol
                            ' Warehouse captions follow the Y2 order. Each warehouse's PointSum
                            ' slot is zeroed here, which is how subtotals restart on every page.
                            For nRowY2 As Integer = 0 To Y2.Rows.Count - 1
                                nCol = nCol + 1
                                Dim cell438 As HSSFCell = row.CreateCell(nCol)
                                cell438.CellStyle = style10
                                cell438.SetCellValue("" & Trim(Y2.Rows(nRowY2).Item("倉庫名稱") & ""))
                                PointSum(nCol) = 0
                            Next
                            nCol = nCol + 1
                            Dim celld2 As HSSFCell = row.CreateCell(nCol)
                            celld2.CellStyle = style10
                            celld2.SetCellValue("全據點總計")

                            'Continue Writting
                            nRow = nRow + 1
                            row = sheet.CreateRow(nRow)
                            nCount = nCount + 1
                            nLine = 5
                            mFirst = False
                        End If

                        ' When images are on and fun_ItemImage returns True, the file
                        ' Apppath\Image\Item<code> is added as a JPEG anchored at column 0 of this
                        ' row. Any failure while reading or placing it is swallowed, so the item
                        ' row is still written.
                        If ckImage.Checked Then
                            If fun_ItemImage(Y1.Rows(nRowY1).Item("A00") & "") Then '如果有圖
                                Try
                                    Dim bytes As Byte() = System.IO.File.ReadAllBytes(Apppath & "\Image\" & ("Item" & Y1.Rows(nRowY1).Item("A00").ToString.Trim))
                                    ' Add the picture to the workbook
                                    Dim pictureIdx As Integer = wb.AddPicture(bytes, PictureType.JPEG)
                                    ' Create the drawing patriarch.  This is the top level container for all shapes.
                                    Dim patriarch As HSSFPatriarch = sheet.CreateDrawingPatriarch()
                                    ' Create the anchor
                                    Dim anchor As HSSFClientAnchor = New HSSFClientAnchor(20, 10, 1000, 200, 0, nRow, 0, nRow)
                                    anchor.AnchorType = 3
                                    ' Create the picture
                                    Dim pict As HSSFPicture = patriarch.CreatePicture(anchor, pictureIdx)
                                Catch ex As Exception
                                End Try
                                Dim cell14 As HSSFCell = row.CreateCell(0)
                                cell14.CellStyle = style20
                                ' The code text is pushed right by 18 spaces and the row is made
                                ' 99.75 points tall to clear the picture. The row counts as 6
                                ' extra lines, making 7 once the normal increment below is added.
                                cell14.SetCellValue(Space(18) & Y1.Rows(nRowY1).Item("A00") & "")
                                row.HeightInPoints = 99.75 'Row Height
                                nLine = nLine + 6
                            Else
                                Dim cell14A As HSSFCell = row.CreateCell(0)
                                cell14A.CellStyle = style20
                                cell14A.SetCellValue(Y1.Rows(nRowY1).Item("A00") & "")
                            End If
                        Else
                            Dim cell14 As HSSFCell = row.CreateCell(0)
                            cell14.CellStyle = style20
                            cell14.SetCellValue(Y1.Rows(nRowY1).Item("A00") & "")
                        End If


                        Dim cell14B As HSSFCell = row.CreateCell(1)
                        cell14B.CellStyle = style20
                        cell14B.SetCellValue(Y1.Rows(nRowY1).Item("A01"))
                        Dim cell14C As HSSFCell = row.CreateCell(2)
                        cell14C.CellStyle = style20
                        cell14C.SetCellValue(Y1.Rows(nRowY1).Item("A02"))

                        'Beg Sum Area
                        nCol = nStartCol
                        ' The trimmed-free item code is used both for the per-warehouse filter and
                        ' for the total-column sum.
                        sItemCode = Y1.Rows(nRowY1).Item("A00") & ""
                        For nRowY2 As Integer = 0 To Y2.Rows.Count - 1
                            nCol = nCol + 1

                            Dim sStore As String = Y2.Rows(nRowY2).Item("倉庫") & ""
                            ' Apostrophes are doubled so that codes containing a quote do not
                            ' break the filter expression. ToTable copies the matching rows into
                            ' Y4, and the filter is then cleared so the view is unfiltered again.
                            Y3.DefaultView.RowFilter = "A00='" & sItemCode.Replace("'", "''") & "' AND 倉庫='" & sStore.Replace("'", "''") & "'"
                            Y4 = Y3.DefaultView.ToTable
                            Y3.DefaultView.RowFilter = ""
                            ' A warehouse without a row for this item prints a formatted zero and
                            ' adds nothing to the sums.
                            If Y4.Rows.Count <= 0 Then
                                Dim cell20 As HSSFCell = row.CreateCell(nCol)
                                cell20.CellStyle = style46
                                cell20.SetCellValue(FormatRound("0"))
                            Else
                                ' When PuC101 is "A", the row's unit text is appended after the
                                ' quantity. sFormat is only assigned when a match is found, so the
                                ' total cell after this loop uses the value left by the last
                                ' warehouse that matched, which may come from an earlier item.
                                If PuC101 = "A" Then
                                    sFormat = " " & Y4.Rows(0).Item("單位")
                                Else
                                    sFormat = ""
                                End If
                                Dim cell20 As HSSFCell = row.CreateCell(nCol)
                                cell20.CellStyle = style46
                                cell20.SetCellValue(FormatRound(Y4.Rows(0).Item("A03")) & sFormat)
                                ' Only the first matching row (Rows(0)) is printed and added to
                                ' PointSum and AllSum for this column.
                                PointSum(nCol) += CDBL_X(Y4.Rows(0).Item("A03"))
                                AllSum(nCol) += CDBL_X(Y4.Rows(0).Item("A03"))
                            End If
                            Y4.Clear()
                        Next

                        'All Sum Area
                        nCol = nCol + 1
                        ' The total column sums A03 over every Y3 row with this item code, across
                        ' all warehouses. Example: quantities 5 and 3 in two warehouses print 5, 3
                        ' and 8. A DBNull A03 would make Convert.ToDecimal throw, which ends the
                        ' report through the Catch.
                        Dim Count As Decimal = _
                            (From myTb1 In Y3 _
                             Where myTb1.Field(Of String)("A00") = sItemCode _
                             Select Convert.ToDecimal(myTb1.Item("A03"))).Sum()
                        Dim cell20B As HSSFCell = row.CreateCell(nCol)
                        cell20B.CellStyle = style46
                        cell20B.SetCellValue(FormatRound(Count) & sFormat)

                        ' The row below the item is created now. The next item, a subtotal or the
                        ' grand total is written into it.
                        nRow = nRow + 1
                        nLine = nLine + 1
                        row = sheet.CreateRow(nRow)
                        Dim cell442 As HSSFCell = row.CreateCell(0)
                        cell442.CellStyle = style0

                        'update Process bar
                        ProgressBar1.Value = ProgressBar1.Value + 1
                        ' FLine looks ahead. If the next item has an image, per fun_ItemImage
                        ' regardless of ckImage, 6 lines are reserved so that the tall row is not
                        ' the one that overflows the page.
                        Dim FLine As Integer = 0
                        If nRowY1 <> Y1.Rows.Count - 1 Then
                            If fun_ItemImage(Y1.Rows(nRowY1 + 1).Item("A00") & "") Then '如果有圖
                                FLine = 6
                            End If
                        End If
                        ' Example: with nLine at 38, an image on the next item (FLine 6) and a
                        ' limit of 40, 44 >= 40 closes the page here. This happens only when
                        ' CkPage is checked.
                        If nLine + FLine >= nMaxLine And byC746 Then
                            mFirst = True
                            ' The subtotal row is styled from column 0 through nCol, which at this
                            ' point is the total column. The label goes in column 2, and each
                            ' warehouse column gets its PointSum. The total column is left blank.
                            For gg1 As Integer = 0 To nCol
                                Dim cell4453 As HSSFCell = row.CreateCell(gg1)
                                cell4453.CellStyle = styleNT
                            Next
                            Dim cell4455 As HSSFCell = row.GetCell(2)
                            cell4455.CellStyle = style32
                            cell4455.SetCellValue("小  計:")
                            nCol = nStartCol
                            For ii1 As Integer = 0 To Y2.Rows.Count - 1
                                nCol = nCol + 1
                                Dim cell432 As HSSFCell = row.GetCell(nCol)
                                cell432.CellStyle = styleNT
                                cell432.SetCellValue(FormatRound(PointSum(nCol)))
                            Next
                            ' If more items follow, two spacer rows are added and a row break is
                            ' set after the second. The row created next starts the new page, and
                            ' mFirst makes the next iteration write the header into it.
                            If nRowY1 <> Y1.Rows.Count - 1 Then
                                nRow = nRow + 1
                                row = sheet.CreateRow(nRow)
                                Dim cell20A As HSSFCell = row.CreateCell(0)
                                cell20A.CellStyle = style0

                                nRow = nRow + 1
                                row = sheet.CreateRow(nRow)
                                Dim cell21A As HSSFCell = row.CreateCell(0)
                                cell21A.CellStyle = style0
                                ' ''印一個假的框
                                sheet.SetRowBreak(nRow)
                                nRow = nRow + 1
                                row = sheet.CreateRow(nRow)
                                Dim cell11A As HSSFCell = row.CreateCell(0)
                                cell11A.CellStyle = style0
                            Else
                                ' On the last item, a single new row is created instead, and the
                                ' grand total is written into it after the loop.
                                nRow = nRow + 1
                                row = sheet.CreateRow(nRow)
                                Dim cell11CA As HSSFCell = row.CreateCell(0)
                                cell11CA.CellStyle = style0
                            End If
                        Else
                            ' When no page break is made, only the last item closes the report
                            ' with a final subtotal.
                            If nRowY1 = Y1.Rows.Count - 1 Then
                                If nMaxLine - nLine > 0 Then
                                    ' If the page is not full, the subtotal is pushed down by the
                                    ' remaining line count, leaving the skipped rows uncreated.
                                    ' Example: a limit of 40 with nLine 30 jumps 10 rows.
                                    nRow = nRow + (nMaxLine - nLine)
                                    row = sheet.CreateRow(nRow)
                                    For gg1 As Integer = 0 To nCol
                                        Dim cell4454 As HSSFCell = row.CreateCell(gg1)
                                        cell4454.CellStyle = styleNT
                                    Next
                                    Dim cell4455 As HSSFCell = row.GetCell(2)
                                    cell4455.CellStyle = style32
                                    cell4455.SetCellValue("小  計:")
                                    nCol = nStartCol
                                    For ii1 As Integer = 0 To Y2.Rows.Count - 1
                                        nCol = nCol + 1
                                        Dim cell432 As HSSFCell = row.GetCell(nCol)
                                        cell432.CellStyle = styleNT
                                        cell432.SetCellValue(FormatRound(PointSum(nCol)))
                                    Next
                                    nRow = nRow + 1
                                    row = sheet.CreateRow(nRow)
                                Else
                                    ' If the page is already full, the subtotal goes straight into
                                    ' the current empty row.
                                    For gg1 As Integer = 0 To nCol
                                        Dim cell4455 As HSSFCell = row.CreateCell(gg1)
                                        cell4455.CellStyle = styleNT
                                    Next
                                    Dim cell4456 As HSSFCell = row.GetCell(2)
                                    cell4456.CellStyle = style32
                                    cell4456.SetCellValue("小  計:")
                                    nCol = nStartCol
                                    For ii1 As Integer = 0 To Y2.Rows.Count - 1
                                        nCol = nCol + 1
                                        Dim cell432 As HSSFCell = row.GetCell(nCol)
                                        cell432.CellStyle = styleNT
                                        cell432.SetCellValue(FormatRound(PointSum(nCol)))
                                    Next
                                    nRow = nRow + 1
                                    row = sheet.CreateRow(nRow)
                                End If
                            End If
                        End If
                    Next

                    ' Every path through the last item ends in a subtotal loop that leaves nCol at
                    ' the last warehouse column. So this grand-total row is styled through that
                    ' column, and its total column stays empty.
                    For gg1 As Integer = 0 To nCol
                        Dim cell4456 As HSSFCell = row.CreateCell(gg1)
                        cell4456.CellStyle = styleNT
                    Next
                    Dim cell4457 As HSSFCell = row.GetCell(2)
                    cell4457.CellStyle = style32
                    cell4457.SetCellValue("總  合  計 :")
                    nCol = nStartCol
                    For ii2 As Integer = 0 To Y2.Rows.Count - 1
                        nCol = nCol + 1
                        Dim cell433 As HSSFCell = row.GetCell(nCol)
                        cell433.CellStyle = styleNT
                        cell433.SetCellValue(FormatRound(AllSum(nCol)))
                    Next

                    ' FitToPage is False, so the fixed Scale of 100 applies and the
                    ' FitWidth/FitHeight values have no effect on printing.
                    sheet.PrintSetup.PaperSize = 9
                    sheet.PrintSetup.Landscape = False
                    sheet.VerticallyCenter = False
                    sheet.HorizontallyCenter = False
                    sheet.PrintSetup.FitWidth = 1
                    sheet.PrintSetup.FitHeight = 1
                    sheet.FitToPage = False
                    sheet.PrintSetup.Scale = 100
                    sheet.DisplayGridlines = True
                    sheet.IsPrintGridlines = False
                    sheet.SetMargin(MarginType.BottomMargin, 0.5)
                    sheet.SetMargin(MarginType.TopMargin, 0.3)
                    sheet.SetMargin(MarginType.RightMargin, 0.3)
                    ' Widths are given in 1/256 of a character. The total column is given no width
                    ' and keeps the default. If there are 6 or more warehouses, the width set for
                    ' column 8 is overwritten by the loop below.
                    sheet.SetColumnWidth(0, 15 * 256)  '256 代表一個字元
                    sheet.SetColumnWidth(1, 30 * 256)  '因為不同字型大小，有不同的寬度為一個字元，所以固定256
                    sheet.SetColumnWidth(2, 16 * 256)
                    sheet.SetColumnWidth(8, 11 * 256)
                    For rowI As Integer = 1 To Y2.Rows.Count
                        sheet.SetColumnWidth(2 + rowI, 09 * 256)
                    Next

                    ' The workbook is serialized to memory and then written to a file named with a
                    ' millisecond timestamp, so repeated runs do not collide. FileStream throws if
                    ' the TEMP folder under Apppath does not exist.
                    wb.Write(ms)
                    ms.Flush()
                    ms.Position = 0
                    Dim sFilename As String = ""
                    Dim Data() As Byte = ms.ToArray
                    sFilename = Apppath & String.Format("\TEMP\{0}.xls", Format(Now(), "yyyyMMddHHmmssfff"))
                    Dim fs As New FileStream(sFilename, FileMode.Create)
                    fs.Write(Data, 0, Data.Length)
                    fs.Flush()
                    fs.Close()
                    Dim sErr As String = ""
                    ' A False result from pub_open_prnExcel is turned into an error carrying its
                    ' message, so the Catch below passes it on like any other failure.
                    If Not pub_open_prnExcel(X1, sFilename, sErr) Then
                        Err.Description = sErr
                        Err.Raise(1)
                    End If
                Catch ex As Exception
                    ' Any failure inside the workbook code is raised again with the current
                    ' Err.Description, so the outer Catch can report it through ShowMsg.
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        Finally
            ' Runs on success, no-data and error alike. It drops both temp tables, restores the
            ' buttons, hides the progress bar and disposes Y1.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnInvtry") & " ", nLine, False, sPun)
            Call Exec_Sql(AdoConn1, "drop table " & Ft_TableTemp("prnInvtryTemp") & " ", nLine, False, sPun)
            cmdWHAll.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            Y1.Dispose()
            GC.Collect()
        End Try
    End Sub

End Class
