' Builds a per-store item movement report as an .xls workbook with NPOI and passes the saved file
' to pub_open_prnExcel. subPrn2 records the chosen criteria, drops a temporary table and calls
' CreateTemp, then reads the distinct stores from that table. For each store it queries grouped
' item sums and writes title blocks, item rows, page subtotals and a store total into one sheet.
' Checkboxes on the form decide which column groups get headings and stay visible; groups that are
' switched off keep their fixed positions and get zero width at the end. Two arrays hold running
' sums: one is reset per page and one per store.
Imports EZTSlogic
Imports NPOI.HSSF
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.HSSF.Record
Imports NPOI.SS
Imports NPOI.SS.UserModel
Partial Public Class prnItemSaleMoth
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is returned; the only output is a file under Apppath\TEMP handed to
    ''' pub_open_prnExcel. Every failure goes through Err.Raise into the outer Catch and is shown
    ''' with ShowMsg. That includes an empty store list and a False return from pub_open_prnExcel.
    ''' On every path, Finally then drops the temporary table again, shows Button1 and Button2,
    ''' hides the progress bar and disposes both DataTables. The form therefore always returns to
    ''' its idle layout, whether the export finished, found nothing or failed part way.
    ''' </summary>
    Private Sub subPrn2()
        ' Line count for the page being built. It is set to 6 once a header block is finished and
        ' raised by one after each item row. A page break fires when it reaches nMaxLine, so a
        ' full page carries nMaxLine minus 6 item rows. The gap between nMaxLine and Pcounter is
        ' also used to pad the last page of a store, so that its subtotal lands on the row a full
        ' page's subtotal would use.
        Dim Pcounter As Integer
        ' Receives one row per distinct store code found in the temporary table. The outer loop
        ' walks it in store-code order, and each row's store value drives one per-store item query
        ' into table_Content.
        Dim table_store As DataTable = New DataTable
        ' Reused for every store. It is filled by the grouped item query and read row by row, then
        ' cleared and reset before the next store. Without that, one store's items would be
        ' appended to the next store's rows, reprinted there, and counted again in that store's
        ' sums.
        Dim table_Content As DataTable = New DataTable
        ' Per-store running totals that feed the 合計 row. Slots 1 to 30 are zeroed at the start of
        ' each store, so a total written after a store's last item covers that store only, not the
        ' whole report. The slot layout is the same as in sumArray.
        Dim sumArray1(30) As Double
        ' Per-page running totals that feed each 小計 row; they are zeroed whenever a header block
        ' is written. Each odd slot holds a quantity and the even slot after it holds that
        ' quantity times Amt: 1/2 opening, 3/4 SaleQty, 5/6 RSaleQty, 7/8 FsaleQty, 9/10 InvtryC,
        ' 11/12 InvtryS, 13/14 EmpInvtry, 15/16 UnInvtryC, 17/18 UnInvtryS, 19/20 UnEmpInvtry,
        ' 21/22 調出數量, 23/24 調入數量, 25/26 進貨數量, 27/28 盤點數量 and 29/30 closing.
        Dim sumArray(30) As Double
        Try
            ' Both buttons stay hidden for the whole export and reappear only in Finally, so
            ' neither can be pressed again while a workbook is being built.
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ' The bar restarts at zero for each export. It advances once per item row written,
            ' across all stores, and its Maximum is only set once the temporary table exists and
            ' has been counted.
            ProgressBar1.Value = 0
            cPrnNum = FormatData()
            Dim by As String = ""
            ' by starts empty and is passed to TIT_AD together with ComboWarehouse. Whatever text
            ' it holds afterwards is appended unchanged to the sheet title in msTitle, which is
            ' printed at the top of every page block.
            TIT_AD(ComboWarehouse, by)
            '商品分類
            Dim txtTypeName As String = ""
            Dim cItemTypeName As String = ""
            ' The two empty strings are filled by gItemTypeAll_PrnfromGetvalue from ComboType and
            ' TxtType. txtTypeName is used for the criteria text below. A non-blank txtTypeName
            ' also adds a category line under each page title, and that line shows cItemTypeName
            ' rather than txtTypeName.
            gItemTypeAll_PrnfromGetvalue(ComboType, TxtType, txtTypeName, cItemTypeName)

            ' ck collects the search criteria as label:value pairs, each closed by a pipe, for
            ' example 日期區間:TxtDay1~TxtDay2| followed by the category pair. It is sent to
            ' ReportSearch only and never written into the sheet.
            Dim ck As String = ""
            ' The store pair is recorded only while ComboWarehouse is visible. The date pair after
            ' it is always added, so ck is never empty by the time it reaches the trailing cut and
            ' ReportSearch.
            If ComboWarehouse.Visible = True Then
                ck = ck & "據點:" & ComboWarehouse.Text & "|"
            End If
            ck = ck & "日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text & "|"
            ' A category name returned by the lookup wins over the combo's own text. When the
            ' lookup left txtTypeName empty, ComboType.Text is recorded as it stands, even if it
            ' is blank, so a 商品分類 pair is always present.
            If txtTypeName <> "" Then
                ck = ck & "商品分類:" & txtTypeName & "|"
            Else
                ck = ck & "商品分類:" & ComboType.Text & "|"
            End If
            ' The blank test trims, but the untrimmed text is stored. Spaces typed around the
            ' keyword therefore survive into the criteria, while a keyword made only of spaces is
            ' left out.
            If txtKW.Text.Trim <> "" Then
                ck = ck & "關鍵字:" & txtKW.Text & "|"
            End If


            ' Outbound-use section. Each ticked box among CheckBox1 to CheckBox3 adds its label
            ' and a comma. The same three boxes later decide whether the InvtryC, InvtryS and
            ' EmpInvtry column groups are labelled, filled and shown, so the criteria text and the
            ' sheet's visible groups always match.
            If CheckBox1.Checked Or CheckBox2.Checked Or CheckBox3.Checked Then
                ck = ck & "商品出庫用途:"
                If CheckBox1.Checked Then
                    ' A non-empty PuC719 replaces the default fw label. The same choice is made
                    ' again for the heading at iC14, so the criteria text and the sheet show the
                    ' same caption. PuC720 to PuC724 follow this rule for the other five boxes and
                    ' their headings.
                    If PuC719 = "" Then
                        ck = ck & fw("報廢") & ","
                    Else
                        ck = ck & PuC719 & ","
                    End If
                End If
                If CheckBox2.Checked Then
                    If PuC720 = "" Then
                        ' As with the first box, an empty PuC720 falls back to the default label,
                        ' so a configured caption is only needed to override the default.
                        ck = ck & fw("消耗") & ","
                    Else
                        ck = ck & PuC720 & ","
                    End If
                End If
                If CheckBox3.Checked Then
                    If PuC721 = "" Then
                        ck = ck & fw("其他用途") & ","
                    Else
                        ck = ck & PuC721 & ","
                    End If
                End If
                ' This block always ends with a comma, because at least one of its boxes was
                ' ticked to get here. Cutting the last character and adding a pipe turns, for
                ' example, A,C, into A,C| when boxes 1 and 3 are ticked.
                ck = ck.Substring(0, ck.Length - 1)
                ck = ck & "|"
            End If

            ' Inbound-use section for CheckBox4 to CheckBox6. It is built like the outbound one
            ' but does its own trailing cut and pipe; the final comma is removed only by the cut
            ' after this block.
            If CheckBox4.Checked Or CheckBox5.Checked Or CheckBox6.Checked Then
                ck = ck & "商品入庫用途:"
                If CheckBox4.Checked Then
                    ' PuC722 overrides the default label for CheckBox4 in the same way PuC719 does
                    ' for CheckBox1. The same caption is reused for the iC23 heading.
                    If PuC722 = "" Then
                        ck = ck & fw("報廢") & ","
                    Else
                        ck = ck & PuC722 & ","
                    End If
                End If
                If CheckBox5.Checked Then
                    If PuC723 = "" Then
                        ck = ck & fw("消耗") & ","
                    Else
                        ck = ck & PuC723 & ","
                    End If
                End If
                If CheckBox6.Checked Then
                    If PuC724 = "" Then
                        ck = ck & fw("其他用途") & ","
                    Else
                        ck = ck & PuC724 & ","
                    End If
                End If
            End If
            ' The trim test guards Substring against an empty string, because Substring(0, -1)
            ' would throw.
            If ck.Trim <> "" Then
                ' Drops the last character of the whole string. When the inbound section ran, that
                ' character is its trailing comma, so 商品入庫用途:X,Y, becomes 商品入庫用途:X,Y. Otherwise it
                ' is the pipe that closed the previous pair, so …關鍵字:k| becomes …關鍵字:k.
                ck = ck.Substring(0, ck.Length - 1)
            End If

            ' Sends three values: the form's Name, the form's caption with its bracketed Name tag
            ' removed, and the criteria string. If Name is N and the caption reads Report[N], only
            ' Report is sent as the caption.
            ReportSearch(Me.Name, Me.Text.Replace("[" & Me.Name & "]", ""), ck)

            ' The sheet title repeated in column 4 of every header block. The text left in by is
            ' appended after the fw result.
            Dim msTitle As String = fw("《 商 品 銷售/使用 報表 》") & by

            ' Dropping the table first means a temporary table left by an earlier run does not
            ' stand in the way of CreateTemp. The same drop runs again in Finally, so the table is
            ' also removed on every exit from this method.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnItemSaleMoth"), 0, False, "")
            ' Everything read below comes from the table named by Ft_Tb("prnItemSaleMoth").
            ' CreateTemp must therefore run before the row count and the store query; running them
            ' in the other order would count and list the wrong data.
            Call CreateTemp(AdoConn1)
            ' IIf evaluates both arms before choosing, so fw runs even when PuStoreName already
            ' holds a name. If the name is not blank, its trimmed form is kept.
            Dim PuStoreName1 As String = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            Dim cmd = "select count(*) as Vs From " & Ft_Tb("prnItemSaleMoth")
            ' The Maximum is the temporary table's row count plus one. ProgressBar throws if Value
            ' goes above Maximum, and Value rises by one per item row written. The item rows
            ' written across all stores must therefore not outnumber the temporary rows plus one.
            ProgressBar1.Maximum = Fun_Days.Fun_GetData(AdoConn1, cmd, False) + 1

            ' distinct combined with a left join keeps every store that has no TBA004 row; for
            ' those stores storeName comes back null. Only the store column is read later, as the
            ' filter for each per-store item query.
            cmd = " select distinct(a.store),b.C01 as storeName"
            cmd = cmd & " from " & Ft_Tb("prnItemSaleMoth") & " a left join TBA004 b on a.store=b.A01 "

            ' Ordering by store code fixes the order in which stores appear in the sheet and the
            ' order in which page numbers run through them.
            cmd = cmd & " order by a.store"

            ' AdoConn1 shares one command object. Its CommandText is overwritten for each store
            ' query, so this fill must finish before the loop below reuses the command.
            AdoConn1.objCmd.CommandText = cmd
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(table_store)


            ' With no store rows there is nothing to print. The Else branch raises a no-data error
            ' (無符合資料) to the outer Catch instead of writing an empty workbook.
            If table_store.Rows.Count > 0 Then

                ' setRow is the zero-based index of the sheet row being written, and it only ever
                ' grows. oPage numbers the header blocks and is never reset between stores, so
                ' page numbers run on continuously through all stores.
                Dim setRow As Integer
                Dim oPage As Integer


                Try
                    Dim workbook As HSSFWorkbook
                    ' One workbook and one sheet are built per export. The workbook stays in
                    ' memory until it is serialised after every store has been written.
                    workbook = New HSSFWorkbook
                    ' The workbook is first serialised into this memory stream, and the bytes are
                    ' copied to a file on disk only afterwards.
                    Dim fs As System.IO.MemoryStream = New System.IO.MemoryStream
                    Dim sheet As HSSFSheet
                    ' All stores share this single sheet. Each store's first header block follows
                    ' the previous store's total row, one blank row further down.
                    sheet = workbook.CreateSheet

                    Dim format As HSSFDataFormat
                    format = workbook.CreateDataFormat
                    workbook.CreateDataFormat()


                    ' Fixed zero-based column positions, so iC1 is column 0 and iC45 is column 44.
                    ' Each column group keeps its position whether or not its checkbox is ticked.
                    ' Groups that are switched off are hidden later by zero width, so no index has
                    ' to shift when options change.
                    Dim iC1 As Integer = 0
                    Dim iC2 As Integer = 1
                    Dim iC3 As Integer = 2
                    Dim iC4 As Integer = 3
                    Dim iC5 As Integer = 4
                    Dim iC6 As Integer = 5
                    Dim iC7 As Integer = 6
                    Dim iC8 As Integer = 7
                    Dim iC9 As Integer = 8
                    Dim iC10 As Integer = 9
                    Dim iC11 As Integer = 10
                    Dim iC12 As Integer = 11
                    Dim iC13 As Integer = 12
                    Dim iC14 As Integer = 13
                    Dim iC15 As Integer = 14
                    Dim iC16 As Integer = 15
                    Dim iC17 As Integer = 16
                    Dim iC18 As Integer = 17
                    Dim iC19 As Integer = 18
                    Dim iC20 As Integer = 19
                    Dim iC21 As Integer = 20
                    Dim iC22 As Integer = 21
                    Dim iC23 As Integer = 22
                    Dim iC24 As Integer = 23
                    Dim iC25 As Integer = 24
                    Dim iC26 As Integer = 25
                    Dim iC27 As Integer = 26
                    Dim iC28 As Integer = 27
                    Dim iC29 As Integer = 28
                    Dim iC30 As Integer = 29
                    Dim iC31 As Integer = 30
                    Dim iC32 As Integer = 31
                    Dim iC33 As Integer = nMaxLine
                    Dim iC34 As Integer = 33
                    Dim iC35 As Integer = 34
                    Dim iC36 As Integer = 35
                    Dim iC37 As Integer = 36
                    Dim iC38 As Integer = 37
                    Dim iC39 As Integer = 38
                    Dim iC40 As Integer = 39
                    Dim iC41 As Integer = 40
                    Dim iC42 As Integer = 41
                    Dim iC43 As Integer = 42
                    Dim iC44 As Integer = 43
                    Dim iC45 As Integer = 44

                    ' Page numbering starts at 1 and is raised after each header block has printed
                    ' the current value.
                    oPage = 1

                    setRow = 0


                    ' cRow is the last column index touched. Every loop from 0 to cRow creates or
                    ' styles 45 cells, which covers the iC1 to iC45 range.
                    Dim cRow As Integer = 44
                    Dim MH As Boolean = True
                    Dim RowPt As String = ""
                    ' Converts the last column number into a column-letter name. For cRow 44,
                    ' Int(44/26) is 1, which gives Chr(65), an A, and 44 − 26 = 18 gives Chr(82),
                    ' an R, so RowPt becomes AR. Numbers below 27 map to a single letter, with 1
                    ' giving A.
                    If cRow < 27 Then
                        RowPt = Chr(64 + cRow)
                    Else
                        RowPt = Chr(64 + Int(cRow / 26)) & Chr(64 + cRow - Int(cRow / 26) * 26)
                    End If

                    ' Column widths are set in 1/256 of a character, so 2048 makes every column
                    ' about 8 characters wide. Later SetColumnWidth calls override this for unit
                    ' columns and for hidden groups.
                    For i As Integer = 0 To cRow
                        sheet.SetColumnWidth(i, 2048)
                    Next
                    ' The item code and name columns are then widened to 14 and 32 characters.
                    ' These two columns are never hidden, whatever the options.
                    sheet.SetColumnWidth(0, 256 * 14)
                    sheet.SetColumnWidth(1, 256 * 32)

                    ' Five fonts are set up through fun_excel_font, each with different numeric
                    ' and flag arguments. Fonts are attached only to cell styles, never directly
                    ' to cells, and each font here backs one or more of the styles below.
                    Dim titleFont As IFont = workbook.CreateFont()
                    Call fun_excel_font(titleFont, 14, True, 0)
                    Dim title1Font As IFont = workbook.CreateFont()
                    Call fun_excel_font(title1Font, 12, True, 0)
                    Dim title2Font As IFont = workbook.CreateFont()
                    Call fun_excel_font(title2Font, 10, True, 0)
                    Dim title3Font As IFont = workbook.CreateFont()
                    Call fun_excel_font(title3Font, 10, False, 0)
                    Dim title4Font As IFont = workbook.CreateFont()
                    Call fun_excel_font(title4Font, 9, False, 0)

                    ' Styles are created once and shared by every cell that uses them. HSSF adds a
                    ' style record to the file on each CreateCellStyle call, so creating styles
                    ' inside the row loops would grow the file with every row.
                    Dim titleStyle As HSSFCellStyle = workbook.CreateCellStyle()
                    titleStyle.VerticalAlignment = VerticalAlignment.Center
                    titleStyle.Alignment = HorizontalAlignment.Center
                    titleStyle.SetFont(titleFont)

                    ' title1Style is used for the date-range, page-number, print-date and category
                    ' lines under the title, all of them left-aligned.
                    Dim title1Style As HSSFCellStyle = workbook.CreateCellStyle()
                    title1Style.VerticalAlignment = VerticalAlignment.Center
                    title1Style.Alignment = HorizontalAlignment.Left
                    title1Style.SetFont(title1Font)

                    ' CTStyle and CQRStyle frame the column-heading row with medium top and bottom
                    ' borders. CTStyle left-aligns the item code and name headings, and CQRStyle
                    ' centres every numeric heading.
                    Dim CTStyle As HSSFCellStyle = workbook.CreateCellStyle()
                    CTStyle.BorderTop = NPOI.SS.UserModel.BorderStyle.Medium
                    CTStyle.BorderBottom = NPOI.SS.UserModel.BorderStyle.Medium
                    CTStyle.VerticalAlignment = VerticalAlignment.Center
                    CTStyle.Alignment = HorizontalAlignment.Left
                    CTStyle.SetFont(title2Font)

                    Dim CQRStyle As HSSFCellStyle = workbook.CreateCellStyle()
                    CQRStyle.BorderTop = NPOI.SS.UserModel.BorderStyle.Medium
                    CQRStyle.BorderBottom = NPOI.SS.UserModel.BorderStyle.Medium
                    CQRStyle.VerticalAlignment = VerticalAlignment.Center
                    CQRStyle.Alignment = HorizontalAlignment.Center
                    CQRStyle.SetFont(title2Font)

                    Dim CRStyle As HSSFCellStyle = workbook.CreateCellStyle()
                    CRStyle.BorderTop = NPOI.SS.UserModel.BorderStyle.Medium
                    CRStyle.BorderBottom = NPOI.SS.UserModel.BorderStyle.Medium
                    CRStyle.VerticalAlignment = VerticalAlignment.Center
                    CRStyle.Alignment = HorizontalAlignment.Right
                    CRStyle.SetFont(title2Font)


                    ' cStyleL and cStyleR dress item rows with a dashed bottom border in the
                    ' smallest font. Code and name are left-aligned, while quantity, unit and cost
                    ' cells are all centred.
                    Dim cStyleL As HSSFCellStyle = workbook.CreateCellStyle()
                    cStyleL.BorderBottom = NPOI.SS.UserModel.BorderStyle.Dashed
                    cStyleL.VerticalAlignment = VerticalAlignment.Center
                    cStyleL.Alignment = HorizontalAlignment.Left
                    cStyleL.SetFont(title4Font)


                    Dim cStyleR As HSSFCellStyle = workbook.CreateCellStyle()
                    cStyleR.BorderBottom = NPOI.SS.UserModel.BorderStyle.Dashed
                    cStyleR.VerticalAlignment = VerticalAlignment.Center
                    cStyleR.Alignment = HorizontalAlignment.Center
                    cStyleR.SetFont(title4Font)

                    ' cStyleRL and cStyleRR give 小計 and 合計 rows a thin top border. RL is used for
                    ' the two label cells and RR for every other cell of those rows.
                    Dim cStyleRL As HSSFCellStyle = workbook.CreateCellStyle()
                    cStyleRL.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    cStyleRL.VerticalAlignment = VerticalAlignment.Center
                    cStyleRL.Alignment = HorizontalAlignment.Center
                    cStyleRL.SetFont(title3Font)

                    Dim cStyleRR As HSSFCellStyle = workbook.CreateCellStyle()
                    cStyleRR.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                    cStyleRR.VerticalAlignment = VerticalAlignment.Center
                    cStyleRR.Alignment = HorizontalAlignment.Center
                    cStyleRR.SetFont(title3Font)

                    Dim xRow As HSSFRow
                    Dim cel As HSSFCell
                    ' This row exists before any data. If the first store has no item rows, its 合計
                    ' line is written straight into row 0. Otherwise the first header moves on to
                    ' row 1 and row 0 stays empty.
                    xRow = sheet.CreateRow(setRow)

                    ' One pass per store: reset the store sums, query the store's items, write
                    ' them with page headers and subtotals, then write the store total and set MH
                    ' so the next store starts on a fresh header.
                    For jk As Integer = 0 To table_store.Rows.Count - 1

                        ' Resetting here makes every 合計 row a per-store figure that covers only
                        ' that store's own items, never a running grand total.
                        sumArray1(1) = 0
                        sumArray1(2) = 0
                        sumArray1(3) = 0
                        sumArray1(4) = 0
                        sumArray1(5) = 0
                        sumArray1(6) = 0
                        sumArray1(7) = 0
                        sumArray1(8) = 0
                        sumArray1(9) = 0
                        sumArray1(10) = 0
                        sumArray1(11) = 0
                        sumArray1(12) = 0
                        sumArray1(13) = 0
                        sumArray1(14) = 0
                        sumArray1(15) = 0
                        sumArray1(16) = 0
                        sumArray1(17) = 0
                        sumArray1(18) = 0
                        sumArray1(19) = 0
                        sumArray1(20) = 0
                        sumArray1(21) = 0
                        sumArray1(22) = 0
                        sumArray1(23) = 0
                        sumArray1(24) = 0
                        sumArray1(25) = 0
                        sumArray1(26) = 0
                        sumArray1(27) = 0
                        sumArray1(28) = 0
                        sumArray1(29) = 0
                        sumArray1(30) = 0

                        ' Page sums are also zeroed at store start. The header block on a store's
                        ' first item row zeroes all thirty slots again before any item is added.
                        sumArray(1) = 0
                        sumArray(2) = 0
                        sumArray(3) = 0
                        sumArray(4) = 0
                        sumArray(5) = 0
                        sumArray(6) = 0
                        sumArray(7) = 0
                        sumArray(8) = 0
                        sumArray(9) = 0
                        sumArray(10) = 0
                        sumArray(11) = 0
                        sumArray(12) = 0
                        sumArray(13) = 0
                        sumArray(14) = 0
                        sumArray(15) = 0
                        sumArray(16) = 0
                        sumArray(17) = 0
                        sumArray(18) = 0
                        sumArray(19) = 0
                        sumArray(20) = 0
                        sumArray(21) = 0
                        sumArray(22) = 0
                        sumArray(29) = 0
                        sumArray(30) = 0

                        ' Per-store item query. Each movement column is summed through
                        ' Ft_IIF_ISnull_Sum and aliased back to its own name, so the row reads
                        ' below use the same names as the temporary table's columns.
                        cmd = " select a.Item,a.ItemName"
                        cmd = cmd & "," & Ft_IIF_ISnull_Sum("a.SaleQty") & " as SaleQty," & Ft_IIF_ISnull_Sum("a.RSaleQty") & " as RSaleQty"
                        cmd = cmd & "," & Ft_IIF_ISnull_Sum("a.InvtryC") & " as InvtryC"
                        cmd = cmd & "," & Ft_IIF_ISnull_Sum("a.InvtryS") & " as InvtryS"
                        cmd = cmd & "," & Ft_IIF_ISnull_Sum("a.EmpInvtry") & " as EmpInvtry"
                        cmd = cmd & "," & Ft_IIF_ISnull_Sum("a.UnInvtryC") & " as UnInvtryC"
                        cmd = cmd & "," & Ft_IIF_ISnull_Sum("a.UnInvtryS") & " as UnInvtryS"
                        cmd = cmd & "," & Ft_IIF_ISnull_Sum("a.UnEmpInvtry") & " as UnEmpInvtry"
                        cmd = cmd & "," & Ft_IIF_ISnull_Sum("a.CsaleQty") & " as CsaleQty," & Ft_IIF_ISnull_Sum("a.FsaleQty") & " as FsaleQty,"
                        cmd = cmd & " " & Ft_IIF_ISnull_Sum("a.調出數量") & " as 調出數量," & Ft_IIF_ISnull_Sum("a.調入數量") & " as 調入數量,"
                        cmd = cmd & " " & Ft_IIF_ISnull_Sum("a.進貨數量") & " as 進貨數量"
                        cmd = cmd & "," & Ft_IIF_ISnull_Sum("a.盤點數量") & " as 盤點數量"
                        cmd = cmd & "," & Ft_IIF_ISnull_Sum("a.期初數量") & " as 期初數量"
                        cmd = cmd & "," & Ft_IIF_ISnull_Sum("a.期末數量") & " as 期末數量"

                        ' Amt is the unit cost that is multiplied into every cost column. It comes
                        ' from TBA011 by item code and falls back to 0, so an item with no TBA011
                        ' row shows 0 in every cost cell and adds nothing to the cost sums.
                        cmd = cmd & "," & Ft_IIF_Isnull("b.C34", "0") & " as Amt"
                        ' The unit text comes from TBA105 through b.C07 and falls back to an empty
                        ' string. It is printed only when PuC101 is A.
                        cmd = cmd & "," & Ft_IIF_Isnull("c.C01", "''") & " as 單位"


                        ' Both joins are left joins, nested by the parentheses, so every temporary
                        ' row keeps its item even when no matching TBA011 or TBA105 row exists.
                        cmd = cmd & " from ((" & Ft_Tb("prnItemSaleMoth") & " a left join TBA011 b on a.Item=b.A01)"
                        cmd = cmd & " left join TBA105 c on b.C07=c.A01)"

                        ' The store code is placed inside the SQL text with its single quotes
                        ' doubled, so a code such as a'b is sent as 'a''b'.
                        cmd = cmd & " where a.store='" & table_store.Rows(jk)("store").ToString().Replace("'", "''") & "'"

                        ' Items are grouped by code, name, unit text and the same null-guarded
                        ' cost expression, which lets unit and cost be selected without an
                        ' aggregate. Each such combination becomes one row with summed movements.
                        cmd = cmd & " Group by a.Item,a.ItemName,c.C01 "
                        cmd = cmd & "," & Ft_IIF_Isnull("b.C34", "0")

                        ' Rows come back sorted by item code, and that is the order in which they
                        ' appear on the pages.
                        cmd = cmd & " order by a.Item"

                        AdoConn1.objCmd.CommandText = cmd
                        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                        ' Fill adds rows to whatever table_Content already holds. The table starts
                        ' empty for each store only because it is cleared and reset after the
                        ' previous store's loop.
                        AdoConn1.objAdapt.Fill(table_Content)

                        ' For each item row: write a header block first if MH asks for one, write
                        ' the item's cells, add the item to both sum arrays, then decide whether a
                        ' subtotal is due.
                        For i As Integer = 0 To table_Content.Rows.Count - 1

                            ' MH is True at the very start, after every page break and after every
                            ' store total. A header block therefore precedes the first item of
                            ' every page and of every store.
                            If MH Then
                                ' Starting a page zeroes all thirty page sums, so every 小計 covers
                                ' only the items on its own page.
                                sumArray(1) = 0
                                sumArray(2) = 0
                                sumArray(3) = 0
                                sumArray(4) = 0
                                sumArray(5) = 0
                                sumArray(6) = 0
                                sumArray(7) = 0
                                sumArray(8) = 0
                                sumArray(9) = 0
                                sumArray(10) = 0
                                sumArray(11) = 0
                                sumArray(12) = 0
                                sumArray(13) = 0
                                sumArray(14) = 0
                                sumArray(15) = 0
                                sumArray(16) = 0
                                sumArray(17) = 0
                                sumArray(18) = 0
                                sumArray(19) = 0
                                sumArray(20) = 0
                                sumArray(21) = 0
                                sumArray(22) = 0
                                sumArray(23) = 0
                                sumArray(24) = 0
                                sumArray(25) = 0
                                sumArray(26) = 0
                                sumArray(27) = 0
                                sumArray(28) = 0
                                sumArray(29) = 0
                                sumArray(30) = 0

                                ' A header block is made of a title row, an info row with dates
                                ' and page number, a print-date row, an optional category row, and
                                ' then the column-heading row.
                                setRow = setRow + 1
                                xRow = sheet.CreateRow(setRow)

                                Dim MyTitle As HSSFCell
                                ' The title goes into column 4 (E), not column 0, and no cells are
                                ' merged for it.
                                MyTitle = xRow.CreateCell(4)
                                MyTitle.CellStyle = titleStyle
                                MyTitle.SetCellValue(msTitle)

                                setRow = setRow + 1
                                xRow = sheet.CreateRow(setRow)

                                Dim MTitleD As String
                                ' When PuC109 is B the store name is left out of the date line.
                                ' Otherwise ComboWarehouse.Text follows the date range.
                                If PuC109 = "B" Then
                                    MTitleD = fw("日期區間: ") & TxtDay1.Text & "~" & TxtDay2.Text
                                Else
                                    MTitleD = fw("日期區間: ") & TxtDay1.Text & "~" & TxtDay2.Text & fw(" 據點:") & ComboWarehouse.Text
                                End If

                                cel = xRow.CreateCell(0)
                                cel.CellStyle = title1Style
                                cel.SetCellValue(MTitleD)

                                ' The page number goes into column 12. oPage is passed through
                                ' SetStr with 6 and R, and keeps counting across stores.
                                cel = xRow.CreateCell(12)
                                cel.CellStyle = title1Style
                                cel.SetCellValue(fw("頁數:") & SetStr(oPage, 6, "R"))


                                setRow = setRow + 1
                                xRow = sheet.CreateRow(setRow)

                                ' The print-date text is produced afresh by Cdays for every header
                                ' block rather than once per export.
                                Dim mTitleP As String = fw("列印日期:") & Cdays()
                                cel = xRow.CreateCell(0)
                                cel.CellStyle = title1Style
                                cel.SetCellValue(mTitleP)

                                ' The optional category row adds a line to the header block.
                                ' Pcounter is still set to 6 afterwards, so the extra line does
                                ' not reduce the number of item rows allowed on the page.
                                If Trim(txtTypeName) <> "" Then
                                    setRow = setRow + 1
                                    xRow = sheet.CreateRow(setRow)

                                    cel = xRow.CreateCell(0)
                                    cel.CellStyle = title1Style
                                    cel.SetCellValue(fw("商品類別:") & cItemTypeName)

                                End If
                                ' Row heights are in twips, so 350 is 17.5 points. The same height
                                ' is given to every item, subtotal and total row.
                                setRow = setRow + 1
                                xRow = sheet.CreateRow(setRow)
                                xRow.Height = 350

                                ' All 45 cells of the heading row are created first, so each
                                ' GetCell below finds a cell. For a column that was never created,
                                ' GetCell returns Nothing, and the CellStyle assignment after it
                                ' would throw.
                                For k As Integer = 0 To cRow
                                    Dim cCol As HSSFCell = xRow.CreateCell(k)
                                Next

                                cel = xRow.GetCell(iC1)
                                cel.CellStyle = CTStyle
                                cel.SetCellValue(fw("商品代號"))

                                cel = xRow.GetCell(iC2)
                                cel.CellStyle = CTStyle
                                cel.SetCellValue(fw("名稱"))


                                ' Opening and closing groups. Opening quantity and cost go in
                                ' columns 2 and 3, and closing quantity and cost at the far right
                                ' in columns 43 and 44. Their headings appear only when ckLR is
                                ' ticked; otherwise these columns get zero width.
                                If ckLR.Checked = True Then
                                    cel = xRow.GetCell(iC3)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("期初數量"))

                                    cel = xRow.GetCell(iC4)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))

                                    cel = xRow.GetCell(iC44)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("期末數量"))

                                    cel = xRow.GetCell(iC45)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))

                                End If

                                ' CheckBox7 controls six sales columns: SaleQty with its unit and
                                ' cost in columns 4 to 6, and RSaleQty with its unit and cost in
                                ' columns 7 to 9.
                                If CheckBox7.Checked Then
                                    cel = xRow.GetCell(iC5)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("銷售"))

                                    cel = xRow.GetCell(iC6)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("單位"))

                                    cel = xRow.GetCell(iC7)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))

                                    cel = xRow.GetCell(iC8)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("銷退"))

                                    cel = xRow.GetCell(iC9)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("單位"))

                                    cel = xRow.GetCell(iC10)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))

                                End If
                                ' The FsaleQty group in columns 10 to 12 is labelled on every
                                ' header whatever the options are, and its widths are decided
                                ' separately at the end.
                                cel = xRow.GetCell(iC11)
                                cel.CellStyle = CQRStyle
                                cel.SetCellValue(fw("報廢"))

                                cel = xRow.GetCell(iC12)
                                cel.CellStyle = CQRStyle
                                cel.SetCellValue(fw("單位"))


                                cel = xRow.GetCell(iC13)
                                cel.CellStyle = CQRStyle
                                cel.SetCellValue(fw("成本"))

                                ' The outbound groups follow. CheckBox1, CheckBox2 and CheckBox3
                                ' own columns 13 to 15, 16 to 18 and 19 to 21, each a quantity,
                                ' unit and cost triple headed by its PuC caption when one is set.
                                If CheckBox1.Checked Then


                                    If PuC719 = "" Then
                                        cel = xRow.GetCell(iC14)
                                        cel.CellStyle = CQRStyle
                                        cel.SetCellValue(fw("報廢"))
                                    Else
                                        cel = xRow.GetCell(iC14)
                                        cel.CellStyle = CQRStyle
                                        cel.SetCellValue(PuC719)
                                    End If


                                    cel = xRow.GetCell(iC15)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("單位"))

                                    cel = xRow.GetCell(iC16)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))
                                End If
                                If CheckBox2.Checked Then


                                    If PuC720 = "" Then
                                        cel = xRow.GetCell(iC17)
                                        cel.CellStyle = CQRStyle
                                        cel.SetCellValue(fw("消耗"))
                                    Else
                                        cel = xRow.GetCell(iC17)
                                        cel.CellStyle = CQRStyle
                                        cel.SetCellValue(PuC720)
                                    End If

                                    cel = xRow.GetCell(iC18)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("單位"))


                                    cel = xRow.GetCell(iC19)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))
                                End If
                                If CheckBox3.Checked Then


                                    If PuC721 = "" Then
                                        cel = xRow.GetCell(iC20)
                                        cel.CellStyle = CQRStyle
                                        cel.SetCellValue(fw("其他用途"))
                                    Else
                                        cel = xRow.GetCell(iC20)
                                        cel.CellStyle = CQRStyle
                                        cel.SetCellValue(PuC721)
                                    End If

                                    cel = xRow.GetCell(iC21)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("單位"))

                                    cel = xRow.GetCell(iC22)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))
                                End If
                                ' Inbound groups. CheckBox4 to CheckBox6 own columns 22 to 24, 25
                                ' to 27 and 28 to 30, headed by PuC722 to PuC724 when those are
                                ' not empty.
                                If CheckBox4.Checked Then

                                    If PuC722 = "" Then
                                        cel = xRow.GetCell(iC23)
                                        cel.CellStyle = CQRStyle
                                        cel.SetCellValue(fw("報廢"))
                                    Else
                                        cel = xRow.GetCell(iC23)
                                        cel.CellStyle = CQRStyle
                                        cel.SetCellValue(PuC722)
                                    End If
                                    cel = xRow.GetCell(iC24)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("單位"))

                                    cel = xRow.GetCell(iC25)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))
                                End If
                                If CheckBox5.Checked Then
                                    If PuC723 = "" Then
                                        cel = xRow.GetCell(iC26)
                                        cel.CellStyle = CQRStyle
                                        cel.SetCellValue(fw("消耗"))
                                    Else
                                        cel = xRow.GetCell(iC26)
                                        cel.CellStyle = CQRStyle
                                        cel.SetCellValue(PuC723)
                                    End If

                                    cel = xRow.GetCell(iC27)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("單位"))

                                    cel = xRow.GetCell(iC28)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))
                                End If
                                If CheckBox6.Checked Then


                                    If PuC724 = "" Then
                                        cel = xRow.GetCell(iC29)
                                        cel.CellStyle = CQRStyle
                                        cel.SetCellValue(fw("其他用途"))
                                    Else
                                        cel = xRow.GetCell(iC29)
                                        cel.CellStyle = CQRStyle
                                        cel.SetCellValue(PuC724)
                                    End If

                                    cel = xRow.GetCell(iC30)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("單位"))

                                    cel = xRow.GetCell(iC31)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))
                                End If


                                ' CheckBox8 controls transfers as two triples, out at iC32 to iC34
                                ' and in at iC35 to iC37. Both are shown or hidden together.
                                If CheckBox8.Checked Then
                                    cel = xRow.GetCell(iC32)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("調出"))

                                    cel = xRow.GetCell(iC33)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("單位"))

                                    cel = xRow.GetCell(iC34)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))

                                    cel = xRow.GetCell(iC35)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("調入"))

                                    cel = xRow.GetCell(iC36)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("單位"))

                                    cel = xRow.GetCell(iC37)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))

                                End If


                                ' CheckBox9 controls the purchase triple in columns 37 to 39.
                                If CheckBox9.Checked Then
                                    cel = xRow.GetCell(iC38)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("進貨"))

                                    cel = xRow.GetCell(iC39)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("單位"))

                                    cel = xRow.GetCell(iC40)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("成本"))
                                End If

                                ' CheckBox10 controls the stock-count adjustment triple in columns
                                ' 40 to 42. Its cost heading is 盤盈/損金額 rather than 成本.
                                If CheckBox10.Checked Then
                                    cel = xRow.GetCell(iC41)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("調整量"))

                                    cel = xRow.GetCell(iC42)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("單位"))

                                    cel = xRow.GetCell(iC43)
                                    cel.CellStyle = CQRStyle
                                    cel.SetCellValue(fw("盤盈/損金額"))
                                End If


                                ' After the heading row, setRow moves on to the first item row.
                                ' oPage is raised here, after its value was printed, and Pcounter
                                ' restarts at 6 to count this block's lines against nMaxLine. MH
                                ' is cleared until the page fills.
                                setRow = setRow + 1
                                xRow = sheet.CreateRow(setRow)
                                xRow.Height = 350
                                oPage = oPage + 1
                                Pcounter = 6
                                MH = False
                            End If

                            ' Every item row creates all 45 cells, including those of hidden
                            ' groups, so no GetCell call on this row meets a missing cell.
                            For k As Integer = 0 To cRow
                                Dim cCol As HSSFCell = xRow.CreateCell(k)
                            Next

                            cel = xRow.GetCell(iC1)
                            cel.CellStyle = cStyleL
                            ' Item code and name are written as text. Appending an empty string
                            ' turns the field value into a String for SetCellValue.
                            cel.SetCellValue(table_Content.Rows(i)("Item") & "")

                            cel = xRow.GetCell(iC2)
                            cel.CellStyle = cStyleL
                            cel.SetCellValue(table_Content.Rows(i)("ItemName") & "")

                            ' The unit text is shown only when PuC101 is A, with a space in front;
                            ' otherwise every unit cell stays blank. Whether the unit columns are
                            ' visible is a separate switch, ck2.
                            Dim ItemUnit As String = ""
                            If PuC101 = "A" Then
                                ItemUnit = " " & table_Content.Rows(i)("單位")
                            Else
                                ItemUnit = ""
                            End If

                            ' Opening and closing values, with cost as quantity times Amt. For
                            ' example, 期初數量 4 with Amt 2.5 writes FormatRound of 10. The opening
                            ' quantity is passed to FormatRound with False as its last argument,
                            ' while the costs use True.
                            If ckLR.Checked = True Then
                                cel = xRow.GetCell(iC3)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("期初數量"), False, False))

                                cel = xRow.GetCell(iC4)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("期初數量") * table_Content.Rows(i)("Amt"), False, True))

                                cel = xRow.GetCell(iC44)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("期末數量"), False, False))

                                cel = xRow.GetCell(iC45)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("期末數量") * table_Content.Rows(i)("Amt"), False, True))

                            End If
                            ' Sales and returns. With SaleQty 12 and Amt 3, the cost cell receives
                            ' FormatRound of 36. RSaleQty is written the same way in the next
                            ' triple, with its own cost from the same Amt.
                            If CheckBox7.Checked Then
                                cel = xRow.GetCell(iC5)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("SaleQty"), False, True))

                                cel = xRow.GetCell(iC6)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(ItemUnit)

                                cel = xRow.GetCell(iC7)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("SaleQty") * table_Content.Rows(i)("Amt"), False, True))

                                cel = xRow.GetCell(iC8)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("RSaleQty"), False, True))

                                cel = xRow.GetCell(iC9)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(ItemUnit)

                                cel = xRow.GetCell(iC10)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("RSaleQty") * table_Content.Rows(i)("Amt"), False, True))

                            End If
                            ' FsaleQty and its cost are written on every item row whatever is
                            ' ticked. Only the column widths set at the end decide whether they
                            ' can be seen.
                            cel = xRow.GetCell(iC11)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue(FormatRound(table_Content.Rows(i)("FsaleQty"), False, True))

                            cel = xRow.GetCell(iC12)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue(ItemUnit)

                            cel = xRow.GetCell(iC13)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue(FormatRound(table_Content.Rows(i)("FsaleQty") * table_Content.Rows(i)("Amt"), False, True))

                            ' Each ticked box writes its quantity, unit text and quantity times
                            ' Amt into its triple. A box that is not ticked leaves its cells
                            ' empty, but the sums below still include its values.
                            If CheckBox1.Checked Then
                                cel = xRow.GetCell(iC14)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("InvtryC"), False, True))

                                cel = xRow.GetCell(iC15)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(ItemUnit)

                                cel = xRow.GetCell(iC16)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("InvtryC") * table_Content.Rows(i)("Amt"), False, True))
                            End If
                            If CheckBox2.Checked Then
                                cel = xRow.GetCell(iC17)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("InvtryS"), False, True))

                                cel = xRow.GetCell(iC18)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(ItemUnit)

                                cel = xRow.GetCell(iC19)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("InvtryS") * table_Content.Rows(i)("Amt"), False, True))
                            End If
                            If CheckBox3.Checked Then
                                cel = xRow.GetCell(iC20)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("EmpInvtry"), False, True))

                                cel = xRow.GetCell(iC21)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(ItemUnit)

                                cel = xRow.GetCell(iC22)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("EmpInvtry") * table_Content.Rows(i)("Amt"), False, True))
                            End If
                            If CheckBox4.Checked Then
                                cel = xRow.GetCell(iC23)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("UnInvtryC"), False, True))

                                cel = xRow.GetCell(iC24)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(ItemUnit)

                                cel = xRow.GetCell(iC25)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("UnInvtryC") * table_Content.Rows(i)("Amt"), False, True))
                            End If
                            If CheckBox5.Checked Then
                                cel = xRow.GetCell(iC26)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("UnInvtryS"), False, True))

                                cel = xRow.GetCell(iC27)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(ItemUnit)

                                cel = xRow.GetCell(iC28)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("UnInvtryS") * table_Content.Rows(i)("Amt"), False, True))
                            End If
                            If CheckBox6.Checked Then
                                cel = xRow.GetCell(iC29)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("UnEmpInvtry"), False, True))

                                cel = xRow.GetCell(iC30)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(ItemUnit)

                                cel = xRow.GetCell(iC31)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("UnEmpInvtry") * table_Content.Rows(i)("Amt"), False, True))
                            End If

                            ' Transfer out and transfer in are written together under CheckBox8.
                            ' Each gets its own cost, computed from the same Amt.
                            If CheckBox8.Checked Then
                                cel = xRow.GetCell(iC32)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("調出數量"), False, True))

                                cel = xRow.GetCell(iC33)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(ItemUnit)

                                cel = xRow.GetCell(iC34)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("調出數量") * table_Content.Rows(i)("Amt"), False, True))

                                cel = xRow.GetCell(iC35)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("調入數量"), False, True))

                                cel = xRow.GetCell(iC36)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(ItemUnit)

                                cel = xRow.GetCell(iC37)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("調入數量") * table_Content.Rows(i)("Amt"), False, True))
                            End If
                            If CheckBox9.Checked Then
                                cel = xRow.GetCell(iC38)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("進貨數量"), False, True))

                                cel = xRow.GetCell(iC39)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(ItemUnit)

                                cel = xRow.GetCell(iC40)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("進貨數量") * table_Content.Rows(i)("Amt"), False, True))
                            End If
                            ' The stock-count triple reads 盤點數量 and prices it with Amt. A negative
                            ' count with a positive Amt therefore writes a negative amount.
                            If CheckBox10.Checked Then
                                cel = xRow.GetCell(iC41)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("盤點數量"), False, True))

                                cel = xRow.GetCell(iC42)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(ItemUnit)

                                cel = xRow.GetCell(iC43)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue(FormatRound(table_Content.Rows(i)("盤點數量") * table_Content.Rows(i)("Amt"), False, True))
                            End If


                            ' When ck1 is not ticked, the cost cells just written are overwritten
                            ' with empty strings and restyled. The same columns also get zero
                            ' width at the end. The opening and closing cost cells, iC4 and iC45,
                            ' are not emptied here; they are only hidden by width.
                            If ck1.Checked = False Then
                                cel = xRow.GetCell(iC7)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")

                                cel = xRow.GetCell(iC10)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")

                                cel = xRow.GetCell(iC13)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")

                                cel = xRow.GetCell(iC16)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")

                                cel = xRow.GetCell(iC19)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")

                                cel = xRow.GetCell(iC22)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")

                                cel = xRow.GetCell(iC25)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")

                                cel = xRow.GetCell(iC28)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")

                                cel = xRow.GetCell(iC31)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")

                                cel = xRow.GetCell(iC34)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")

                                cel = xRow.GetCell(iC37)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")

                                cel = xRow.GetCell(iC40)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")

                                cel = xRow.GetCell(iC43)
                                cel.CellStyle = cStyleR
                                cel.SetCellValue("")
                            End If

                            '==============================================================
                            '===== 每一筆加總金額
                            '==============================================================
                            sumArray(1) = sumArray(1) + table_Content.Rows(i)("期初數量")
                            ' Both arrays receive the same addends: sumArray for the page subtotal
                            ' and sumArray1 for the store total. Every group is added whatever its
                            ' checkbox says, so the arrays always hold all thirty figures and only
                            ' the printing depends on the options.
                            sumArray1(1) = sumArray1(1) + table_Content.Rows(i)("期初數量")

                            ' Cost sums add quantity times Amt item by item, rather than
                            ' multiplying summed quantities. Items with 期初數量 3 at Amt 2 and 5 at
                            ' Amt 4 put 6 + 20 = 26 in slot 2, not 8 times one cost.
                            sumArray(2) = sumArray(2) + table_Content.Rows(i)("期初數量") * table_Content.Rows(i)("Amt")
                            sumArray1(2) = sumArray1(2) + table_Content.Rows(i)("期初數量") * table_Content.Rows(i)("Amt")

                            sumArray(3) = sumArray(3) + table_Content.Rows(i)("SaleQty")
                            sumArray1(3) = sumArray1(3) + table_Content.Rows(i)("SaleQty")

                            sumArray(4) = sumArray(4) + table_Content.Rows(i)("SaleQty") * table_Content.Rows(i)("Amt")
                            sumArray1(4) = sumArray1(4) + table_Content.Rows(i)("SaleQty") * table_Content.Rows(i)("Amt")

                            sumArray(5) = sumArray(5) + table_Content.Rows(i)("RSaleQty")
                            sumArray1(5) = sumArray1(5) + table_Content.Rows(i)("RSaleQty")

                            sumArray(6) = sumArray(6) + table_Content.Rows(i)("RSaleQty") * table_Content.Rows(i)("Amt")
                            sumArray1(6) = sumArray1(6) + table_Content.Rows(i)("RSaleQty") * table_Content.Rows(i)("Amt")

                            sumArray(7) = sumArray(7) + table_Content.Rows(i)("FsaleQty")
                            sumArray1(7) = sumArray1(7) + table_Content.Rows(i)("FsaleQty")

                            sumArray(8) = sumArray(8) + table_Content.Rows(i)("FsaleQty") * table_Content.Rows(i)("Amt")
                            sumArray1(8) = sumArray1(8) + table_Content.Rows(i)("FsaleQty") * table_Content.Rows(i)("Amt")

                            sumArray(9) = sumArray(9) + table_Content.Rows(i)("InvtryC")
                            sumArray1(9) = sumArray1(9) + table_Content.Rows(i)("InvtryC")

                            sumArray(10) = sumArray(10) + table_Content.Rows(i)("InvtryC") * table_Content.Rows(i)("Amt")
                            sumArray1(10) = sumArray1(10) + table_Content.Rows(i)("InvtryC") * table_Content.Rows(i)("Amt")

                            sumArray(11) = sumArray(11) + table_Content.Rows(i)("InvtryS")
                            sumArray1(11) = sumArray1(11) + table_Content.Rows(i)("InvtryS")

                            sumArray(12) = sumArray(12) + table_Content.Rows(i)("InvtryS") * table_Content.Rows(i)("Amt")
                            sumArray1(12) = sumArray1(12) + table_Content.Rows(i)("InvtryS") * table_Content.Rows(i)("Amt")


                            sumArray(13) = sumArray(13) + table_Content.Rows(i)("EmpInvtry")
                            sumArray1(13) = sumArray1(13) + table_Content.Rows(i)("EmpInvtry")

                            sumArray(14) = sumArray(14) + table_Content.Rows(i)("EmpInvtry") * table_Content.Rows(i)("Amt")
                            sumArray1(14) = sumArray1(14) + table_Content.Rows(i)("EmpInvtry") * table_Content.Rows(i)("Amt")

                            sumArray(15) = sumArray(15) + table_Content.Rows(i)("UnInvtryC")
                            sumArray1(15) = sumArray1(15) + table_Content.Rows(i)("UnInvtryC")

                            sumArray(16) = sumArray(16) + table_Content.Rows(i)("UnInvtryC") * table_Content.Rows(i)("Amt")
                            sumArray1(16) = sumArray1(16) + table_Content.Rows(i)("UnInvtryC") * table_Content.Rows(i)("Amt")

                            sumArray(17) = sumArray(17) + table_Content.Rows(i)("UnInvtryS")
                            sumArray1(17) = sumArray1(17) + table_Content.Rows(i)("UnInvtryS")

                            sumArray(18) = sumArray(18) + table_Content.Rows(i)("UnInvtryS") * table_Content.Rows(i)("Amt")
                            sumArray1(18) = sumArray1(18) + table_Content.Rows(i)("UnInvtryS") * table_Content.Rows(i)("Amt")

                            sumArray(19) = sumArray(19) + table_Content.Rows(i)("UnEmpInvtry")
                            sumArray1(19) = sumArray1(19) + table_Content.Rows(i)("UnEmpInvtry")

                            sumArray(20) = sumArray(20) + table_Content.Rows(i)("UnEmpInvtry") * table_Content.Rows(i)("Amt")
                            sumArray1(20) = sumArray1(20) + table_Content.Rows(i)("UnEmpInvtry") * table_Content.Rows(i)("Amt")

                            sumArray(21) = sumArray(21) + table_Content.Rows(i)("調出數量")
                            sumArray1(21) = sumArray1(21) + table_Content.Rows(i)("調出數量")

                            sumArray(22) = sumArray(22) + table_Content.Rows(i)("調出數量") * table_Content.Rows(i)("Amt")
                            sumArray1(22) = sumArray1(22) + table_Content.Rows(i)("調出數量") * table_Content.Rows(i)("Amt")

                            sumArray(23) = sumArray(23) + table_Content.Rows(i)("調入數量")
                            sumArray1(23) = sumArray1(23) + table_Content.Rows(i)("調入數量")

                            sumArray(24) = sumArray(24) + table_Content.Rows(i)("調入數量") * table_Content.Rows(i)("Amt")
                            sumArray1(24) = sumArray1(24) + table_Content.Rows(i)("調入數量") * table_Content.Rows(i)("Amt")

                            sumArray(25) = sumArray(25) + table_Content.Rows(i)("進貨數量")
                            sumArray1(25) = sumArray1(25) + table_Content.Rows(i)("進貨數量")

                            sumArray(26) = sumArray(26) + table_Content.Rows(i)("進貨數量") * table_Content.Rows(i)("Amt")
                            sumArray1(26) = sumArray1(26) + table_Content.Rows(i)("進貨數量") * table_Content.Rows(i)("Amt")

                            sumArray(27) = sumArray(27) + table_Content.Rows(i)("盤點數量")
                            sumArray1(27) = sumArray1(27) + table_Content.Rows(i)("盤點數量")

                            sumArray(28) = sumArray(28) + table_Content.Rows(i)("盤點數量") * table_Content.Rows(i)("Amt")
                            sumArray1(28) = sumArray1(28) + table_Content.Rows(i)("盤點數量") * table_Content.Rows(i)("Amt")

                            ' Closing quantity and cost go into slots 29 and 30, even though their
                            ' columns are the last two on the sheet. The subtotal and total rows
                            ' read them back from these slots for iC44 and iC45.
                            sumArray(29) = sumArray(29) + table_Content.Rows(i)("期末數量")
                            sumArray1(29) = sumArray1(29) + table_Content.Rows(i)("期末數量")

                            sumArray(30) = sumArray(30) + table_Content.Rows(i)("期末數量") * table_Content.Rows(i)("Amt")
                            sumArray1(30) = sumArray1(30) + table_Content.Rows(i)("期末數量") * table_Content.Rows(i)("Amt")

                            '==============================================================
                            Pcounter = Pcounter + 1
                            '==============================================================

                            setRow = setRow + 1
                            ' The next row is created straight away. Depending on the branch
                            ' below, it receives the next item, a subtotal, or the store total.
                            xRow = sheet.CreateRow(setRow)
                            xRow.Height = 350
                            '==============================================================
                            '== 換頁
                            '==============================================================
                            ProgressBar1.Value = ProgressBar1.Value + 1
                            ' A page is full once Pcounter reaches nMaxLine: the current row gets
                            ' a 小計 and MH forces a new header before the next item. If instead
                            ' this is the store's last item on a page that is not full, the ElseIf
                            ' branch pads the page and writes the last subtotal.
                            If Pcounter >= nMaxLine Then

                                ' Setting MH here means the next item, if there is one, starts a
                                ' new page with fresh sums and the next page number.
                                MH = True

                                '==============================================================
                                '== 最後一頁不用
                                '==============================================================
                                If i <> table_Content.Rows.Count - 1 Then
                                    '==============================================================
                                    '== 非最後一頁
                                    '==============================================================

                                    For k As Integer = 0 To cRow
                                        ' Every cell of the subtotal row first gets cStyleRR, so
                                        ' the thin top border runs across the whole row, including
                                        ' unit and hidden columns.
                                        Dim cCol As HSSFCell = xRow.CreateCell(k)
                                        cCol.CellStyle = cStyleRR
                                    Next

                                    ' The two label cells take cStyleRL; column 1 is left empty
                                    ' but keeps the same border.
                                    cel = xRow.GetCell(iC1)
                                    cel.CellStyle = cStyleRL
                                    cel.SetCellValue(fw("小  計:"))

                                    cel = xRow.GetCell(iC2)
                                    cel.CellStyle = cStyleRL
                                    cel.SetCellValue("")


                                    ' Subtotal figures are the page sums from sumArray, each
                                    ' passed to FormatRound with False, False, so costs and
                                    ' quantities are treated alike here, unlike on item rows.
                                    If ckLR.Checked = True Then
                                        cel = xRow.GetCell(iC3)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(1), False, False))

                                        cel = xRow.GetCell(iC4)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(2), False, False))

                                        cel = xRow.GetCell(iC44)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(29), False, False))

                                        cel = xRow.GetCell(iC45)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(30), False, False))
                                    End If
                                    If CheckBox7.Checked Then
                                        cel = xRow.GetCell(iC5)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(3), False, False))

                                        cel = xRow.GetCell(iC6)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC7)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(4), False, False))

                                        cel = xRow.GetCell(iC8)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(5), False, False))

                                        cel = xRow.GetCell(iC9)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC10)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(6), False, False))
                                    End If

                                    ' The FsaleQty subtotal from slots 7 and 8 is always written,
                                    ' just like its item cells.
                                    cel = xRow.GetCell(iC11)
                                    cel.CellStyle = cStyleRR
                                    cel.SetCellValue(FormatRound(sumArray(7), False, False))

                                    cel = xRow.GetCell(iC12)
                                    cel.CellStyle = cStyleRR
                                    cel.SetCellValue("")

                                    cel = xRow.GetCell(iC13)
                                    cel.CellStyle = cStyleRR
                                    cel.SetCellValue(FormatRound(sumArray(8), False, False))
                                    If CheckBox1.Checked Then
                                        cel = xRow.GetCell(iC14)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(9), False, False))

                                        cel = xRow.GetCell(iC15)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC16)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(10), False, False))
                                    End If
                                    If CheckBox2.Checked Then
                                        cel = xRow.GetCell(iC17)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(11), False, False))

                                        cel = xRow.GetCell(iC18)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC19)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(12), False, False))
                                    End If
                                    If CheckBox3.Checked Then
                                        cel = xRow.GetCell(iC20)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(13), False, False))

                                        cel = xRow.GetCell(iC21)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC22)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(14), False, False))

                                    End If

                                    If CheckBox4.Checked Then
                                        cel = xRow.GetCell(iC23)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(15), False, False))

                                        cel = xRow.GetCell(iC24)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC25)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(16), False, False))
                                    End If
                                    If CheckBox5.Checked Then
                                        cel = xRow.GetCell(iC26)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(17), False, False))

                                        cel = xRow.GetCell(iC27)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC28)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(18), False, False))
                                    End If
                                    If CheckBox6.Checked Then
                                        cel = xRow.GetCell(iC29)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(19), False, False))

                                        cel = xRow.GetCell(iC30)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC31)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(20), False, False))
                                    End If

                                    ' Transfer subtotals fill only the quantity and cost columns
                                    ' of both triples, from slots 21 to 24. The unit cells iC33
                                    ' and iC36 keep the border style and stay empty.
                                    If CheckBox8.Checked Then
                                        cel = xRow.GetCell(iC32)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(21), False, False))

                                        cel = xRow.GetCell(iC34)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(22), False, False))

                                        cel = xRow.GetCell(iC35)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(23), False, False))

                                        cel = xRow.GetCell(iC37)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(24), False, False))
                                    End If


                                    ' Purchase subtotals come from slots 25 and 26, and the
                                    ' stock-count subtotals below from slots 27 and 28.
                                    If CheckBox9.Checked Then
                                        cel = xRow.GetCell(iC38)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(25), False, False))

                                        cel = xRow.GetCell(iC40)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(26), False, False))
                                    End If
                                    If CheckBox10.Checked Then
                                        cel = xRow.GetCell(iC41)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(27), False, False))

                                        cel = xRow.GetCell(iC43)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(28), False, False))
                                    End If

                                    ' With costs hidden, the cost cells of this subtotal row are
                                    ' emptied and switched to cStyleR. That replaces their thin
                                    ' top border with the item style's dashed bottom border.
                                    If ck1.Checked = False Then
                                        cel = xRow.GetCell(iC7)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC10)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC13)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC16)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC19)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC22)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC25)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC28)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC31)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC34)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC37)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC40)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC43)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC40)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC43)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")


                                    End If
                                    ' A subtotal at row s moves setRow to s + 2, and the next
                                    ' header adds one more before its title. Two blank rows
                                    ' therefore separate a page's subtotal from the next page's
                                    ' title.
                                    setRow = setRow + 2
                                    xRow = sheet.CreateRow(setRow)
                                    xRow.Height = 350
                                Else
                                    '==============================================================
                                    '== 最後一頁
                                    '==============================================================
                                    For k As Integer = 0 To cRow
                                        ' This branch handles a page that fills exactly on the
                                        ' store's last item. The subtotal is written on the
                                        ' current row and no padding is needed.
                                        Dim cCol As HSSFCell = xRow.CreateCell(k)
                                        cCol.CellStyle = cStyleRR
                                    Next

                                    cel = xRow.GetCell(iC1)
                                    cel.CellStyle = cStyleRL
                                    cel.SetCellValue(fw("小  計:"))

                                    cel = xRow.GetCell(iC2)
                                    cel.CellStyle = cStyleRL
                                    cel.SetCellValue("")

                                    If ckLR.Checked = True Then
                                        cel = xRow.GetCell(iC3)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(1), False, False))

                                        cel = xRow.GetCell(iC4)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(2), False, False))

                                        cel = xRow.GetCell(iC44)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(29), False, False))

                                        cel = xRow.GetCell(iC45)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(30), False, False))
                                    End If
                                    If CheckBox7.Checked Then
                                        cel = xRow.GetCell(iC5)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(3), False, False))

                                        cel = xRow.GetCell(iC6)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC7)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(4), False, False))

                                        cel = xRow.GetCell(iC8)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(5), False, False))

                                        cel = xRow.GetCell(iC9)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC10)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(6), False, False))
                                    End If

                                    cel = xRow.GetCell(iC11)
                                    cel.CellStyle = cStyleRR
                                    cel.SetCellValue(FormatRound(sumArray(7), False, False))

                                    cel = xRow.GetCell(iC12)
                                    cel.CellStyle = cStyleRR
                                    cel.SetCellValue("")

                                    cel = xRow.GetCell(iC13)
                                    cel.CellStyle = cStyleRR
                                    cel.SetCellValue(FormatRound(sumArray(8), False, False))
                                    If CheckBox1.Checked Then
                                        cel = xRow.GetCell(iC14)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(9), False, False))

                                        cel = xRow.GetCell(iC15)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC16)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(10), False, False))
                                    End If
                                    If CheckBox2.Checked Then
                                        cel = xRow.GetCell(iC17)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(11), False, False))

                                        cel = xRow.GetCell(iC18)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC19)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(12), False, False))
                                    End If
                                    If CheckBox3.Checked Then
                                        cel = xRow.GetCell(iC20)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(13), False, False))

                                        cel = xRow.GetCell(iC21)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC22)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(14), False, False))

                                    End If

                                    If CheckBox4.Checked Then
                                        cel = xRow.GetCell(iC23)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(15), False, False))

                                        cel = xRow.GetCell(iC24)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC25)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(16), False, False))
                                    End If
                                    If CheckBox5.Checked Then
                                        cel = xRow.GetCell(iC26)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(17), False, False))

                                        cel = xRow.GetCell(iC27)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC28)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(18), False, False))
                                    End If
                                    If CheckBox6.Checked Then
                                        cel = xRow.GetCell(iC29)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(19), False, False))

                                        cel = xRow.GetCell(iC30)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC31)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(20), False, False))
                                    End If

                                    If CheckBox8.Checked Then
                                        cel = xRow.GetCell(iC32)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(21), False, False))

                                        cel = xRow.GetCell(iC34)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(22), False, False))

                                        cel = xRow.GetCell(iC35)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(23), False, False))

                                        cel = xRow.GetCell(iC37)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(24), False, False))
                                    End If

                                    If CheckBox9.Checked Then
                                        cel = xRow.GetCell(iC38)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(25), False, False))

                                        cel = xRow.GetCell(iC40)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(26), False, False))
                                    End If
                                    If CheckBox10.Checked Then
                                        cel = xRow.GetCell(iC41)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(27), False, False))

                                        cel = xRow.GetCell(iC43)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(28), False, False))
                                    End If

                                    If ck1.Checked = False Then
                                        cel = xRow.GetCell(iC7)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC10)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC13)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC16)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC19)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC22)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC25)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC28)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC31)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC34)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC37)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC40)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC43)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                    End If

                                    ' Only one row is advanced here, so the store's 合計 row follows
                                    ' directly under this subtotal.
                                    setRow = setRow + 1
                                    xRow = sheet.CreateRow(setRow)
                                    xRow.Height = 350

                                End If

                            ElseIf i = table_Content.Rows.Count - 1 Then
                                '==============================================================
                                '== 最後一頁
                                '==============================================================
                                If nMaxLine - Pcounter > 0 Then
                                    ' Pads a short last page so its subtotal lands on the row a
                                    ' full page's subtotal would use. With Pcounter three below
                                    ' nMaxLine, setRow jumps by 3: the row already created and the
                                    ' next two stay empty, and the subtotal goes on the third.
                                    setRow = setRow + (nMaxLine - Pcounter)
                                    xRow = sheet.CreateRow(setRow)
                                    xRow.Height = 350
                                    ' Cells are created only on the padded row. The rows skipped
                                    ' over are never created, so they stay empty in the sheet.
                                    For k As Integer = 0 To cRow
                                        Dim cCol As HSSFCell = xRow.CreateCell(k)
                                        cCol.CellStyle = cStyleRR
                                    Next

                                    ' These figures are the same page sums as in the full-page
                                    ' branch and cover every item since the last header.
                                    cel = xRow.GetCell(iC1)
                                    cel.CellStyle = cStyleRL
                                    cel.SetCellValue(fw("小  計:"))

                                    cel = xRow.GetCell(iC2)
                                    cel.CellStyle = cStyleRL
                                    cel.SetCellValue("")

                                    If ckLR.Checked = True Then
                                        cel = xRow.GetCell(iC3)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(1), False, False))

                                        cel = xRow.GetCell(iC4)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(2), False, False))

                                        cel = xRow.GetCell(iC44)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(29), False, False))

                                        cel = xRow.GetCell(iC45)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(30), False, False))
                                    End If
                                    If CheckBox7.Checked Then
                                        cel = xRow.GetCell(iC5)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(3), False, False))

                                        cel = xRow.GetCell(iC6)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC7)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(4), False, False))

                                        cel = xRow.GetCell(iC8)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(5), False, False))

                                        cel = xRow.GetCell(iC9)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC10)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(6), False, False))
                                    End If

                                    cel = xRow.GetCell(iC11)
                                    cel.CellStyle = cStyleRR
                                    cel.SetCellValue(FormatRound(sumArray(7), False, False))

                                    cel = xRow.GetCell(iC12)
                                    cel.CellStyle = cStyleRR
                                    cel.SetCellValue("")

                                    cel = xRow.GetCell(iC13)
                                    cel.CellStyle = cStyleRR
                                    cel.SetCellValue(FormatRound(sumArray(8), False, False))
                                    If CheckBox1.Checked Then
                                        cel = xRow.GetCell(iC14)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(9), False, False))

                                        cel = xRow.GetCell(iC15)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC16)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(10), False, False))
                                    End If
                                    If CheckBox2.Checked Then
                                        cel = xRow.GetCell(iC17)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(11), False, False))

                                        cel = xRow.GetCell(iC18)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC19)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(12), False, False))
                                    End If
                                    If CheckBox3.Checked Then
                                        cel = xRow.GetCell(iC20)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(13), False, False))

                                        cel = xRow.GetCell(iC21)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC22)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(14), False, False))

                                    End If

                                    If CheckBox4.Checked Then
                                        cel = xRow.GetCell(iC23)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(15), False, False))

                                        cel = xRow.GetCell(iC24)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC25)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(16), False, False))
                                    End If
                                    If CheckBox5.Checked Then
                                        cel = xRow.GetCell(iC26)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(17), False, False))

                                        cel = xRow.GetCell(iC27)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC28)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(18), False, False))
                                    End If
                                    If CheckBox6.Checked Then
                                        cel = xRow.GetCell(iC29)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(19), False, False))

                                        cel = xRow.GetCell(iC30)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC31)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(20), False, False))
                                    End If

                                    If CheckBox8.Checked Then
                                        cel = xRow.GetCell(iC32)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(21), False, False))

                                        cel = xRow.GetCell(iC34)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(22), False, False))

                                        cel = xRow.GetCell(iC35)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(23), False, False))

                                        cel = xRow.GetCell(iC37)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(24), False, False))
                                    End If

                                    If CheckBox9.Checked Then
                                        cel = xRow.GetCell(iC38)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(25), False, False))

                                        cel = xRow.GetCell(iC40)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(26), False, False))
                                    End If
                                    If CheckBox10.Checked Then
                                        cel = xRow.GetCell(iC41)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(27), False, False))

                                        cel = xRow.GetCell(iC43)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(28), False, False))
                                    End If

                                    If ck1.Checked = False Then
                                        cel = xRow.GetCell(iC7)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC10)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC13)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC16)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC19)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC22)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC25)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC28)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC31)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC34)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC37)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC40)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC43)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")
                                    End If

                                    ' After the final subtotal, one row is advanced and the store
                                    ' total is written there.
                                    setRow = setRow + 1
                                    xRow = sheet.CreateRow(setRow)
                                    xRow.Height = 350
                                Else
                                    '==============================================================
                                    '== 最後一頁剛好是1頁
                                    '==============================================================
                                    For k As Integer = 0 To cRow
                                        ' This branch writes the subtotal on the current row
                                        ' without padding; its cells match those of the other
                                        ' subtotal branches.
                                        Dim cCol As HSSFCell = xRow.CreateCell(k)
                                        cCol.CellStyle = cStyleRR
                                    Next

                                    cel = xRow.GetCell(iC1)
                                    cel.CellStyle = cStyleRL
                                    cel.SetCellValue(fw("小  計:"))

                                    cel = xRow.GetCell(iC2)
                                    cel.CellStyle = cStyleRL
                                    cel.SetCellValue("")

                                    If ckLR.Checked = True Then
                                        cel = xRow.GetCell(iC3)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(1), False, False))

                                        cel = xRow.GetCell(iC4)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(2), False, False))

                                        cel = xRow.GetCell(iC44)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(29), False, False))

                                        cel = xRow.GetCell(iC45)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(30), False, False))
                                    End If
                                    If CheckBox7.Checked Then
                                        cel = xRow.GetCell(iC5)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(3), False, False))

                                        cel = xRow.GetCell(iC6)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC7)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(4), False, False))

                                        cel = xRow.GetCell(iC8)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(5), False, False))

                                        cel = xRow.GetCell(iC9)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC10)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(6), False, False))
                                    End If

                                    cel = xRow.GetCell(iC11)
                                    cel.CellStyle = cStyleRR
                                    cel.SetCellValue(FormatRound(sumArray(7), False, False))

                                    cel = xRow.GetCell(iC12)
                                    cel.CellStyle = cStyleRR
                                    cel.SetCellValue("")

                                    cel = xRow.GetCell(iC13)
                                    cel.CellStyle = cStyleRR
                                    cel.SetCellValue(FormatRound(sumArray(8), False, False))
                                    If CheckBox1.Checked Then
                                        cel = xRow.GetCell(iC14)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(9), False, False))

                                        cel = xRow.GetCell(iC15)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC16)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(10), False, False))
                                    End If
                                    If CheckBox2.Checked Then
                                        cel = xRow.GetCell(iC17)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(11), False, False))

                                        cel = xRow.GetCell(iC18)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC19)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(12), False, False))
                                    End If
                                    If CheckBox3.Checked Then
                                        cel = xRow.GetCell(iC20)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(13), False, False))

                                        cel = xRow.GetCell(iC21)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC22)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(14), False, False))

                                    End If

                                    If CheckBox4.Checked Then
                                        cel = xRow.GetCell(iC23)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(15), False, False))

                                        cel = xRow.GetCell(iC24)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC25)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(16), False, False))
                                    End If
                                    If CheckBox5.Checked Then
                                        cel = xRow.GetCell(iC26)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(17), False, False))

                                        cel = xRow.GetCell(iC27)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC28)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(18), False, False))
                                    End If
                                    If CheckBox6.Checked Then
                                        cel = xRow.GetCell(iC29)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(19), False, False))

                                        cel = xRow.GetCell(iC30)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC31)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(20), False, False))
                                    End If

                                    If CheckBox8.Checked Then
                                        cel = xRow.GetCell(iC32)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(21), False, False))

                                        cel = xRow.GetCell(iC34)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(22), False, False))

                                        cel = xRow.GetCell(iC35)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(23), False, False))

                                        cel = xRow.GetCell(iC37)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(24), False, False))
                                    End If

                                    If CheckBox9.Checked Then
                                        cel = xRow.GetCell(iC38)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(25), False, False))

                                        cel = xRow.GetCell(iC40)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(26), False, False))
                                    End If

                                    If CheckBox10.Checked Then
                                        cel = xRow.GetCell(iC41)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(27), False, False))

                                        cel = xRow.GetCell(iC43)
                                        cel.CellStyle = cStyleRR
                                        cel.SetCellValue(FormatRound(sumArray(28), False, False))
                                    End If

                                    If ck1.Checked = False Then
                                        cel = xRow.GetCell(iC7)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC10)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC13)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC16)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC19)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC22)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC25)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC28)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC31)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC34)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC37)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC40)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")

                                        cel = xRow.GetCell(iC43)
                                        cel.CellStyle = cStyleR
                                        cel.SetCellValue("")
                                    End If
                                    ' As in the padded branch, the store total goes on the next
                                    ' row.
                                    setRow = setRow + 1
                                    xRow = sheet.CreateRow(setRow)
                                    xRow.Height = 350
                                End If

                            End If


                        Next
                        ' Clear removes the rows and Reset drops the columns as well, so the next
                        ' store's Fill builds the schema again from its own query.
                        table_Content.Clear()
                        table_Content.Reset()

                        '=========================================
                        ' 合計
                        '=========================================
                        For k As Integer = 0 To cRow
                            ' The store total uses the row left ready by the last branch and is
                            ' styled like a subtotal row.
                            Dim cCol As HSSFCell = xRow.CreateCell(k)
                            cCol.CellStyle = cStyleRR
                        Next

                        cel = xRow.GetCell(iC1)
                        cel.CellStyle = cStyleRL
                        ' 合計 figures come from sumArray1, so they cover every page of the current
                        ' store.
                        cel.SetCellValue(fw("合  計 :"))

                        cel = xRow.GetCell(iC2)
                        cel.CellStyle = cStyleRL
                        cel.SetCellValue("")

                        If ckLR.Checked = True Then
                            cel = xRow.GetCell(iC3)
                            cel.CellStyle = cStyleRR
                            ' Opening and closing totals read slots 1, 2, 29 and 30 of sumArray1.
                            cel.SetCellValue(FormatRound(sumArray1(1), False, False))

                            cel = xRow.GetCell(iC4)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(2), False, False))

                            cel = xRow.GetCell(iC44)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(29), False, False))

                            cel = xRow.GetCell(iC45)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(30), False, False))
                        End If
                        ' Sales totals come from slots 3 to 6; the unit cells stay empty.
                        If CheckBox7.Checked Then
                            cel = xRow.GetCell(iC5)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(3), False, False))

                            cel = xRow.GetCell(iC6)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC7)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(4), False, False))

                            cel = xRow.GetCell(iC8)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(5), False, False))

                            cel = xRow.GetCell(iC9)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC10)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(6), False, False))
                        End If

                        cel = xRow.GetCell(iC11)
                        cel.CellStyle = cStyleRR
                        cel.SetCellValue(FormatRound(sumArray1(7), False, False))

                        cel = xRow.GetCell(iC12)
                        cel.CellStyle = cStyleRR
                        cel.SetCellValue("")

                        cel = xRow.GetCell(iC13)
                        cel.CellStyle = cStyleRR
                        cel.SetCellValue(FormatRound(sumArray1(8), False, False))
                        If CheckBox1.Checked Then
                            cel = xRow.GetCell(iC14)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(9), False, False))

                            cel = xRow.GetCell(iC15)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC16)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(10), False, False))
                        End If
                        If CheckBox2.Checked Then
                            cel = xRow.GetCell(iC17)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(11), False, False))

                            cel = xRow.GetCell(iC18)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC19)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(12), False, False))
                        End If
                        If CheckBox3.Checked Then
                            cel = xRow.GetCell(iC20)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(13), False, False))

                            cel = xRow.GetCell(iC21)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC22)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(14), False, False))

                        End If

                        If CheckBox4.Checked Then
                            cel = xRow.GetCell(iC23)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(15), False, False))

                            cel = xRow.GetCell(iC24)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC25)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(16), False, False))
                        End If
                        If CheckBox5.Checked Then
                            cel = xRow.GetCell(iC26)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(17), False, False))

                            cel = xRow.GetCell(iC27)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC28)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(18), False, False))
                        End If
                        If CheckBox6.Checked Then
                            cel = xRow.GetCell(iC29)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(19), False, False))

                            cel = xRow.GetCell(iC30)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC31)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(20), False, False))
                        End If

                        ' Transfer totals use slots 21 to 24, purchase totals slots 25 and 26, and
                        ' stock-count totals slots 27 and 28.
                        If CheckBox8.Checked Then
                            cel = xRow.GetCell(iC32)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(21), False, False))

                            cel = xRow.GetCell(iC34)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(22), False, False))

                            cel = xRow.GetCell(iC35)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(23), False, False))

                            cel = xRow.GetCell(iC37)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(24), False, False))
                        End If

                        If CheckBox9.Checked Then
                            cel = xRow.GetCell(iC38)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(25), False, False))

                            cel = xRow.GetCell(iC40)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(26), False, False))
                        End If

                        If CheckBox10.Checked Then
                            cel = xRow.GetCell(iC41)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(27), False, False))

                            cel = xRow.GetCell(iC43)
                            cel.CellStyle = cStyleRR
                            cel.SetCellValue(FormatRound(sumArray1(28), False, False))

                        End If

                        ' When ck1 is not ticked, the cost cells of the total row are emptied, in
                        ' the same way as on item and subtotal rows.
                        If ck1.Checked = False Then
                            cel = xRow.GetCell(iC7)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC10)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC13)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC16)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC19)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC22)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC25)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC28)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC31)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC34)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC37)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC40)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                            cel = xRow.GetCell(iC43)
                            cel.CellStyle = cStyleR
                            cel.SetCellValue("")

                        End If

                        ' One row is advanced after the total, and the next store's header adds
                        ' one more before its title. That leaves one blank row between a store's
                        ' total and the next title.
                        setRow = setRow + 1
                        xRow = sheet.CreateRow(setRow)
                        xRow.Height = 350

                        ' Forces a header for the next store's first item. That header also zeroes
                        ' the page sums and advances oPage.
                        MH = True

                    Next


                    ' Widths are applied after all rows exist. Zero width hides a column while
                    ' keeping its cells and values in the file.
                    If ckLR.Checked = False Then
                        ' 期初數量
                        sheet.SetColumnWidth(iC3, 0)
                        ' 成本
                        sheet.SetColumnWidth(iC4, 0)
                        ' 期末數量
                        sheet.SetColumnWidth(iC44, 0)
                        '成本
                        sheet.SetColumnWidth(iC45, 0)
                    End If

                    ' When ck1 is not ticked, every cost column is hidden, including iC4 and iC45,
                    ' whose item cells were never emptied.
                    If ck1.Checked = False Then
                        ' 成本
                        sheet.SetColumnWidth(iC4, 0)
                        sheet.SetColumnWidth(iC7, 0)
                        sheet.SetColumnWidth(iC10, 0)
                        sheet.SetColumnWidth(iC13, 0)
                        sheet.SetColumnWidth(iC16, 0)
                        sheet.SetColumnWidth(iC19, 0)
                        sheet.SetColumnWidth(iC22, 0)
                        sheet.SetColumnWidth(iC25, 0)
                        sheet.SetColumnWidth(iC28, 0)
                        sheet.SetColumnWidth(iC31, 0)
                        sheet.SetColumnWidth(iC34, 0)
                        sheet.SetColumnWidth(iC37, 0)
                        sheet.SetColumnWidth(iC40, 0)
                        sheet.SetColumnWidth(iC43, 0)
                        sheet.SetColumnWidth(iC45, 0)

                    End If

                    ' ck2 decides the unit columns: zero width when it is not ticked, and 1024
                    ' (about 4 characters) when it is. These calls run before the group hiding
                    ' below, so a group that is switched off still ends up hidden even when ck2 is
                    ' ticked.
                    If ck2.Checked = False Then
                        ' 單位
                        sheet.SetColumnWidth(iC6, 0)
                        sheet.SetColumnWidth(iC9, 0)
                        sheet.SetColumnWidth(iC12, 0)
                        sheet.SetColumnWidth(iC15, 0)
                        sheet.SetColumnWidth(iC18, 0)
                        sheet.SetColumnWidth(iC21, 0)
                        sheet.SetColumnWidth(iC24, 0)
                        sheet.SetColumnWidth(iC27, 0)
                        sheet.SetColumnWidth(iC30, 0)
                        sheet.SetColumnWidth(iC33, 0)
                        sheet.SetColumnWidth(iC36, 0)
                        sheet.SetColumnWidth(iC39, 0)
                        sheet.SetColumnWidth(iC42, 0)
                    Else
                        ' 單位
                        sheet.SetColumnWidth(iC6, 1024)
                        sheet.SetColumnWidth(iC9, 1024)
                        sheet.SetColumnWidth(iC12, 1024)
                        sheet.SetColumnWidth(iC15, 1024)
                        sheet.SetColumnWidth(iC18, 1024)
                        sheet.SetColumnWidth(iC21, 1024)
                        sheet.SetColumnWidth(iC24, 1024)
                        sheet.SetColumnWidth(iC27, 1024)
                        sheet.SetColumnWidth(iC30, 1024)
                        sheet.SetColumnWidth(iC33, 1024)
                        sheet.SetColumnWidth(iC36, 1024)
                        sheet.SetColumnWidth(iC39, 1024)
                        sheet.SetColumnWidth(iC42, 1024)
                    End If
                    ' Group hiding comes after the unit widths, so it overrides any width set
                    ' above. This is the only place where the visibility of the sales columns is
                    ' decided.
                    If CheckBox7.Checked = False Then
                        sheet.SetColumnWidth(iC5, 0)
                        sheet.SetColumnWidth(iC6, 0)
                        sheet.SetColumnWidth(iC7, 0)
                        sheet.SetColumnWidth(iC8, 0)
                        sheet.SetColumnWidth(iC9, 0)
                        sheet.SetColumnWidth(iC10, 0)
                    End If
                    ' The FsaleQty triple in columns 10 to 12 gets zero width in every case, so
                    ' its headings and figures are stored in the file but not shown.
                    sheet.SetColumnWidth(iC11, 0)
                    sheet.SetColumnWidth(iC12, 0)
                    sheet.SetColumnWidth(iC13, 0)
                    ' CheckBox1 to CheckBox3 hide their outbound triples when not ticked. The item
                    ' cells of such triples were already left empty, and in subtotal and total
                    ' rows only styled empty cells remain.
                    If CheckBox1.Checked = False Then
                        sheet.SetColumnWidth(iC14, 0)
                        sheet.SetColumnWidth(iC15, 0)
                        sheet.SetColumnWidth(iC16, 0)
                    End If
                    If CheckBox2.Checked = False Then
                        sheet.SetColumnWidth(iC17, 0)
                        sheet.SetColumnWidth(iC18, 0)
                        sheet.SetColumnWidth(iC19, 0)
                    End If
                    If CheckBox3.Checked = False Then
                        sheet.SetColumnWidth(iC20, 0)
                        sheet.SetColumnWidth(iC21, 0)
                        sheet.SetColumnWidth(iC22, 0)
                    End If

                    ' CheckBox4 to CheckBox6 do the same for the inbound triples.
                    If CheckBox4.Checked = False Then
                        sheet.SetColumnWidth(iC23, 0)
                        sheet.SetColumnWidth(iC24, 0)
                        sheet.SetColumnWidth(iC25, 0)
                    End If

                    If CheckBox5.Checked = False Then
                        sheet.SetColumnWidth(iC26, 0)
                        sheet.SetColumnWidth(iC27, 0)
                        sheet.SetColumnWidth(iC28, 0)
                    End If
                    If CheckBox6.Checked = False Then
                        sheet.SetColumnWidth(iC29, 0)
                        sheet.SetColumnWidth(iC30, 0)
                        sheet.SetColumnWidth(iC31, 0)
                    End If

                    If CheckBox8.Checked = False Then
                        '調出入
                        sheet.SetColumnWidth(iC32, 0)
                        ' Both transfer triples depend on the one checkbox, so their unit columns
                        ' are hidden here even if ck2 widened them.
                        sheet.SetColumnWidth(iC33, 0)
                        sheet.SetColumnWidth(iC34, 0)

                        sheet.SetColumnWidth(iC35, 0)
                        sheet.SetColumnWidth(iC36, 0)
                        sheet.SetColumnWidth(iC37, 0)
                    End If

                    If CheckBox9.Checked = False Then
                        '進貨
                        sheet.SetColumnWidth(iC38, 0)
                        sheet.SetColumnWidth(iC39, 0)
                        sheet.SetColumnWidth(iC40, 0)
                    End If

                    If CheckBox10.Checked = False Then
                        '調整量
                        sheet.SetColumnWidth(iC41, 0)
                        sheet.SetColumnWidth(iC42, 0)
                        sheet.SetColumnWidth(iC43, 0)
                    End If

                    '================================================================
                    '=== 紙張A4 
                    '================================================================
                    sheet.PrintSetup.PaperSize = 9
                    '================================================================
                    '=== 列印方向
                    '================================================================
                    sheet.PrintSetup.Landscape = True
                    '================================================================
                    '=== 靠左靠右
                    '================================================================
                    sheet.VerticallyCenter = False
                    ' When printed, the sheet is centred across the page width but not vertically.
                    sheet.HorizontallyCenter = True

                    ' With FitToPage False, printing uses the 100 percent Scale. FitWidth and
                    ' FitHeight only take effect if fit-to-page is switched on in Excel.
                    sheet.PrintSetup.FitWidth = 1
                    sheet.PrintSetup.FitHeight = 1

                    sheet.FitToPage = False
                    sheet.PrintSetup.Scale = 100
                    ' Gridlines show on screen but are not printed, so the printout shows only the
                    ' borders set by the styles.
                    sheet.DisplayGridlines = True
                    sheet.IsPrintGridlines = False

                    ' Margins are given in inches: 0.3 on every side.
                    sheet.SetMargin(MarginType.TopMargin, 0.3)
                    sheet.SetMargin(MarginType.LeftMargin, 0.3)

                    sheet.SetMargin(MarginType.RightMargin, 0.3)
                    sheet.SetMargin(MarginType.BottomMargin, 0.3)
                    ' Write serialises the whole workbook into the memory stream. ToArray then
                    ' copies every written byte, whatever Position is.
                    workbook.Write(fs)
                    fs.Flush()
                    fs.Position = 0
                    Dim data() As Byte
                    Dim FN As String = ""
                    data = fs.ToArray


                    ' The file name is the current time down to milliseconds under Apppath\TEMP,
                    ' so two exports in the same millisecond would share a name. The TEMP folder
                    ' must already exist for FileStream to open the file.
                    FN = Apppath & String.Format("\TEMP\{0}.xls", Strings.Format(Now, "yyyyMMddHHmmssfff"))
                    ' FileMode.Create creates the file or truncates an existing one. The stream is
                    ' flushed and closed before the file name is handed on, so the workbook is
                    ' complete on disk when it is opened.
                    Dim oFile As New System.IO.FileStream(FN, System.IO.FileMode.Create)

                    oFile.Write(data, 0, data.Length)
                    oFile.Flush()
                    oFile.Close()

                    Dim eMsg As String = ""
                    ' A False return from pub_open_prnExcel becomes an error carrying the eMsg
                    ' text it filled. Err.Raise reuses the Description set just before it.
                    If Not pub_open_prnExcel(X1, FN, eMsg) Then
                        Err.Description = eMsg
                        Err.Raise(1)
                    End If

                Catch ex As Exception
                    ' Any failure inside the workbook code lands here. Err already holds the
                    ' caught exception's description, and Err.Raise passes it on as a new error to
                    ' the outer Catch.
                    Err.Description = Err.Description
                    Err.Raise(1)
                    Exit Sub
                End Try
            Else
                ' Reached when the temporary table yields no store. The message goes to the user
                ' through the outer Catch, and no file is written.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
                Exit Sub
            End If
        Catch ex As Exception
            ' ShowMsg receives the form, the exception and Err. Every error path of the export
            ' ends here before Finally runs.
            Call ShowMsg(Me, ex, Err, "", True)
            Exit Sub
        Finally
            ' The temporary table is dropped on every exit path, after success as well as after
            ' any error.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnItemSaleMoth"), 0, False, "")
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            ' Both DataTables are local to this call and are disposed here, whether or not they
            ' were filled.
            table_store.Dispose()
            table_Content.Dispose()
            ' Forces a garbage collection once the tables, streams and workbook objects of this
            ' export are out of reach.
            GC.Collect()
        End Try
    End Sub

End Class
