' Lists items with one value column per location and exports the same table to an .xls file.
' ShowGrid and sub1 each build a temporary table with SELECT ... INTO from TBA011 left-joined to
' TBA011WH, adding one column per location taken from TBA106, and then read it back grouped by
' item so each item lands on one row. Both drop the temporary table before and after use. The
' brand combo, the valid/invalid combo, and the barcode, keyword and supplier boxes supply the
' filters, and the event handlers clear competing filters before calling ShowGrid. sub1 writes the
' rows with NPOI into a memory stream, saves it under the TEMP folder and passes the file to
' pub_open_prnExcel.
Imports EzTooL.Fun_Excel
Imports NPOI.HSSF.Util
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Public Class frmItemWHSaleOutput

    Dim lReturn As Boolean = False
    Dim aReturn() As String
    Dim lRetFlag As String
    ''' <summary>
    ''' Holds the grid's rows; ShowGrid clears and refills this one table on each run and binds it
    ''' through myRS, so the grid shows only the latest query.
    ''' </summary>
    Dim mydt As New DataTable
    Const ColImage As Integer = 0

    Private Sub frmItemWHSaleOutput_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub frmItemQuest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Fun_frmAuto.SetFontSize(Me)

        Dim sqlc As String
        ' Brand list: the value is the TBA013 code A01 and the text is the code plus name, sorted
        ' by C02 and then by code.
        sqlc = "select A01 as cNo,rtrim(A01)+' '+C01 as cText from TBA013  order by C02,A01"
        Call ComboLists(Me.ComboC04, sqlc, "AddSpace")
        ' The first brand is preselected only when puStoreSaleType is not "A". Otherwise
        ' SelectedValue stays empty and ShowGrid adds no brand condition.
        If puStoreSaleType <> "A" Then
            If ComboC04.Items.Count > 0 Then
                ComboC04.SelectedIndex = 0 '依帳號設允許之品牌
            End If
        End If

        ' "N" keeps items whose C27 is not 'Y', and "Y" keeps only items with C27 = 'Y'; see the
        ' C27 condition in ShowGrid and sub1.
        Dim aValue(1), aText(1) As String
        aValue(0) = "N"
        aText(0) = "有效商品"

        aValue(1) = "Y"
        aText(1) = "失效商品"
        Call ComboListsNotDB(ComboC35, aValue, aText)

        ComboC35.BackColor = UnLockColor
        ComboC04.BackColor = UnLockColor
        TxtC30.BackColor = UnLockColor '商品條碼
        TxtC01.BackColor = UnLockColor
        TxtC02.BackColor = SelectColor

        TxtC30.Text = ""
        TxtC30.Refresh()
        TxtC30.Focus()
        ' When titletype is set, the caption is prefixed with the form name in brackets.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtC30", ImeMode.Disable) ' IME 開放及關閉
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the current filters in a fixed order: drop the old temporary table,
    ''' read the locations, create the temporary table, blank out zeros, then group and bind. The
    ''' grid headers rely on the location list keeping the same order as the generated SQL columns.
    ''' </summary>
    Private Sub ShowGrid()
        Dim strSQL As String
        ' AA03 is shown and the grid and combos are hidden or locked during the query. The Finally
        ' block restores all of them even when a step fails.
        AA03.Visible = True
        DataGridView1.Visible = False
        ComboC04.Enabled = False
        ComboC35.Enabled = False
        Application.DoEvents()

        '取畫面資料
        Try
            Dim str As New Text.StringBuilder
            Dim msg As String = ""
            Dim dt As New DataTable
            Dim aWhere, rValue As String

            ' SELECT ... INTO creates the table and cannot target an existing one, so any copy
            ' left from an earlier run is dropped first; the result of this drop is not read.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("TBA011WH_200506")) '先刪除,以免刪不掉,語法直接組字串

            str.Clear()
            str.AppendLine("select A01,C01 from TBA106 where C08<>'Y' order by A01")
            dt = AdoConn1.GetDataTable(AdoConn1, str.ToString, msg)

            ' A failed location read raises error 1, which jumps to Catch. Catch displays
            ' Err.Description, so this text is what the user sees.
            If msg <> "" Then Err.Description = "據點查詢失敗" : Err.Raise(1)

            str.Clear()
            str.AppendLine("Select a.A01 as Item,b.C01,a.C01 as ItemName")
            ' Adds one column per location whose C08 is not 'Y', named C plus the trimmed code.
            ' Ft_IIF builds it from the condition b.A02 = code and the two values b.C01 and 0.
            ' With locations A1 and B2 this adds columns CA1 and CB2.
            For i = 0 To dt.Rows.Count - 1
                aWhere = String.Format("b.A02={0}", SqlInsert(dt(i)("A01")))
                str.AppendLine("," & Ft_IIF(aWhere, "b.C01", "0") & " as C" & Trim(dt(i)("A01")))
            Next
            ' The left join keeps items with no TBA011WH row. C17 and C51 must be empty, the same
            ' test used for the total count shown later.
            str.AppendLine(String.Format(" into {0} from ( TBA011 a ", Ft_Tb("TBA011WH_200506")))
            str.AppendLine(" left join TBA011WH b on a.A01=b.A01)")
            str.AppendLine(" where a.C17='' and a.C51=''")
            If ComboC04.SelectedValue <> "" Then
                str.AppendLine(String.Format("and a.C04={0}", SqlInsert(ComboC04.SelectedValue)))
            End If
            If TxtC30.Text.Trim <> "" Then
                str.AppendLine(String.Format("and a.C30={0}", SqlInsert(TxtC30.Text.Trim)))
            End If
            If TxtC02.Text.Trim <> "" Then
                str.AppendLine(String.Format("and a.A01 in (select x.A02 from TBA006Item x where x.A01={0})", SqlInsert(TxtC02.Text.Trim)))
            End If

            If ComboC35.SelectedValue = "Y" Then
                str.AppendLine("and a.C27='Y'")
            Else
                str.AppendLine("and a.C27<>'Y'")
            End If
            ' The keyword is matched against C01, A01, C38 and C39, joined with or inside one
            ' bracket so it cannot loosen the and conditions before it.
            If Trim(TxtC01.Text) <> "" Then
                str.AppendLine("and (" & Ft_Like("", "a.C01", TxtC01.Text) & Ft_Like("or", "a.A01", TxtC01.Text) & Ft_Like("or", "a.C38", TxtC01.Text) & Ft_Like("or", "a.C39", TxtC01.Text) & ")")
            End If
            AdoConn1.objCmd.CommandText = str.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            ' Grouping by item and taking max per location column collapses the join rows, leaving
            ' one row per item with the largest value each location column had among them.
            str.Clear()
            str.AppendLine("Select rtrim(Item) as Item,ItemName")
            For i = 0 To dt.Rows.Count - 1
                rValue = "C" & Trim(dt(i)("A01"))
                str.AppendLine(String.Format(",max({0}) as {0}", rValue))
            Next
            str.AppendLine(String.Format("from {0}", Ft_Tb("TBA011WH_200506")))
            ' The order by line that follows sorts on the last PuC730 characters of Item:
            ' right(Item, N) is trimmed, prefixed with the SpaceFlag string and cut back to N
            ' characters. With N = 4, Item 'AB12345' sorts on '2345'.
            str.AppendLine("group by Item,ItemName")
            '2018/05/24改order by a.Item為依a.Item後N碼
            str.AppendLine("order by right('" & SpaceFlag(PuC730, 0, "0") & "'+rtrim(right(Item," & CInt(PuC730) & "))," & CInt(PuC730) & ")")

            ' These updates run before the grouped select above is executed, so stored zeros
            ' become nulls and the grid shows empty cells. Max skips nulls, so an item with only
            ' zeros stays null in that column.
            For i = 0 To dt.Rows.Count - 1
                rValue = "C" & Trim(dt(i)("A01"))
                strSQL = " Update " & Ft_Tb("TBA011WH_200506") & " set " & rValue & "= null where " & rValue & "=0"
                AdoConn1.objCmd.CommandText = strSQL
                AdoConn1.objCmd.ExecuteNonQuery()
            Next

            mydt.Clear()
            AdoConn1.objCmd.CommandText = str.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            ' The label compares all items passing the C17/C51 test with the rows left after the
            ' user's filters.
            strSQL = "select count(*) from TBA011 where C17='' and C51=''"
            lblcount.Text = fw("目前商品總數共 ") & Fun_GetData(AdoConn1, strSQL) & fw(" 筆；查詢資料共 ") & mydt.Rows.Count & fw(" 筆")

            DataGridView1.Width = Me.Width - 15
            DataGridView1.Height = Me.Height - DataGridView1.Top - 35
            DataGridView1.DataSource = myRS.DataSource

            With DataGridView1
                .RowHeadersWidth = 25
                ' Columns 0 and 1 are Item and ItemName. Column i + 2 is location i, because the
                ' select listed the locations in the same dt order.
                .Columns(0).HeaderText = "商品代碼"
                .Columns(1).HeaderText = "商品名稱"
                For i = 0 To dt.Rows.Count - 1
                    aWhere = String.Format("{0}", Trim(dt(i)("C01")))
                    .Columns(i + 2).HeaderText = aWhere
                Next
                Call fw_gridhand(DataGridView1)

                .Columns(0).Width = 100
                .Columns(1).Width = 200
                .Columns(0).Frozen = True '鎖定欄
                .Columns(1).Frozen = True '鎖定欄

                ' Every location column is auto-sized, centred and formatted with PubNumericGrid;
                ' only the two frozen item columns keep fixed widths.
                For i = 0 To (.ColumnCount - 1)
                    If i <> 0 AndAlso i <> 1 Then
                        .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                Next
            End With

        Catch ex As Exception
            MsgBox_fw(Err.Description)
        Finally
            ' The temporary table is dropped here too, so it does not remain after either success
            ' or failure.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("TBA011WH_200506")) '暫存檔刪除 '語法直接組字串
            AA03.Visible = False
            DataGridView1.Visible = True
            ComboC04.Enabled = True
            ComboC35.Enabled = True
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Changing the brand clears TxtA01 and the keyword before reloading.
    ''' </summary>
    Private Sub ComboC04_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC04.SelectionChangeCommitted
        TxtA01.Text = ""
        TxtC01.Text = ""
        ShowGrid()
    End Sub

    ''' <summary>
    ''' Clears the brand and keyword and reloads. Each text change runs a full ShowGrid.
    ''' </summary>
    Private Sub TxtA01_TextChanged(sender As Object, e As EventArgs) Handles TxtA01.TextChanged
        ComboC04.SelectedValue = ""
        TxtC01.Text = ""
        ShowGrid()
    End Sub

    ''' <summary>
    ''' Reloads on each change, including when the supplier lookup fills or clears the box.
    ''' </summary>
    Private Sub TxtC02_TextChanged(sender As Object, e As EventArgs) Handles TxtC02.TextChanged
        ShowGrid()
    End Sub

    ''' <summary>
    ''' The arrays are sized to 3 so indices 1 to 3 match the three lookup columns; index 0 is not
    ''' filled. After a pick, column 1 (code) goes to TxtC02 and column 2 to Label3. A cancelled
    ''' lookup empties both, which reloads the grid without the supplier filter if the box held a
    ''' value.
    ''' </summary>
    Private Sub TxtC02_DoubleClick(sender As Object, e As EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly = False Then
            Dim aHelpName() As String = Nothing
            Dim aHelpWidth() As Double = Nothing
            Dim aReturnColumn() As String = Nothing
            Dim aReturnValue() As String = Nothing

            Dim mTitle As String = ""
            Dim msqlstr As String = ""

            mTitle = LanguageText("1298") '廠商 
            ReDim aHelpName(3)
            ReDim aHelpWidth(3)
            ReDim aReturnColumn(3)
            ReDim aReturnValue(3)

            aHelpName(1) = fw("代碼")
            aHelpWidth(1) = ("1")
            aHelpName(2) = fw("簡稱")
            aHelpWidth(2) = ("1")
            aHelpName(3) = fw("名稱")
            aHelpWidth(3) = ("1")

            ' Only TBA006 rows with C19 = 'A' are offered. The chosen code drives the TBA006Item
            ' subquery in ShowGrid and sub1.
            msqlstr = " Select  a.A01,a.C01,a.C02 "
            msqlstr &= " From TBA006 a Where 1=1  and a.C19='A' "
            msqlstr &= " order by a.A01  "

            If frmSupplierQuest.gHelp(mTitle, msqlstr, aHelpName, aHelpWidth, aReturnColumn, aReturnValue, "A", False) Then
                TxtC02.Text = aReturnColumn(1)
                Label3.Text = aReturnColumn(2)
            Else
                TxtC02.Text = ""
                Label3.Text = ""
            End If
        End If
    End Sub

    Private Sub TxtC30_TextChanged(sender As Object, e As EventArgs) Handles TxtC30.TextChanged
        '條碼
    End Sub

    Private Sub btnOut_Click(sender As Object, e As EventArgs) Handles btnOut.Click
        sub1()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Call frmHelp.gHelp("B94", "", "")
    End Sub

    Private Sub ComboC35_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC35.SelectionChangeCommitted
        ShowGrid()
    End Sub

    ''' <summary>
    ''' Exports the item-by-location table to .xls. It repeats ShowGrid's temporary-table query, but
    ''' sorts by the full Item and has no zero-to-null step, so zeros are written. The sheet holds
    ''' two fixed literal rows, a header row and one row per item.
    ''' </summary>
    Private Sub sub1()
        Dim dthd1 As New DataTable
        Dim str As New Text.StringBuilder
        Dim msg As String = ""
        Dim dt As New DataTable

        '匯出實體檔案
        Dim aWhere, sFlag1 As String
        '以下是EXCEL變數
        Dim X_Row, X_RowCount As Integer
        Dim book As HSSFWorkbook
        Dim ms As System.IO.MemoryStream
        Dim sheet1 As HSSFSheet
        Dim sheet2 As HSSFSheet
        Dim dataformat As NPOI.SS.UserModel.IDataFormat
        Dim font11, font11_1, font12, font12_1 As NPOI.SS.UserModel.IFont
        Dim style1, style1_1, style1_2, style1_3, style2 As HSSFCellStyle

        Dim row As HSSFRow
        Dim Cell As HSSFCell
        Try
            X_RowCount = 1
            X_Row = 0

            book = New HSSFWorkbook()
            ms = New System.IO.MemoryStream()
            sheet1 = book.CreateSheet()
            dataformat = book.CreateDataFormat()

            font11 = book.CreateFont()
            fun_excel_font(font11, 12, True)
            font11_1 = book.CreateFont()
            fun_excel_font(font11_1, 12)
            font12 = book.CreateFont()
            fun_excel_font(font12, 12)
            font12_1 = book.CreateFont()
            font12_1.Color = HSSFColor.RED.index
            fun_excel_font(font12_1, 12)

            style1 = book.CreateCellStyle
            With style1
                .BorderTop = BorderStyle.THIN
                .BorderBottom = BorderStyle.THIN
                .BorderLeft = BorderStyle.THIN
                .BorderRight = BorderStyle.THIN
                .VerticalAlignment = VerticalAlignment.CENTER
                .Alignment = HorizontalAlignment.CENTER
                ' "@" is the text format, so the fixed codes such as "0001" stay text with their
                ' leading zeros.
                .DataFormat = dataformat.GetFormat("@")
                .SetFont(font12_1)
            End With

            style1_1 = book.CreateCellStyle
            With style1_1
                .VerticalAlignment = VerticalAlignment.CENTER
                .Alignment = HorizontalAlignment.LEFT
                .SetFont(font12)
            End With

            style1_2 = book.CreateCellStyle
            With style1_2
                .BorderTop = BorderStyle.THIN
                .BorderBottom = BorderStyle.THIN
                .BorderLeft = BorderStyle.THIN
                .BorderRight = BorderStyle.THIN
                .VerticalAlignment = VerticalAlignment.CENTER
                .Alignment = HorizontalAlignment.CENTER
                .SetFont(font11)
            End With

            style1_3 = book.CreateCellStyle
            With style1_3
                .BorderTop = BorderStyle.THIN
                .BorderBottom = BorderStyle.THIN
                .BorderLeft = BorderStyle.THIN
                .BorderRight = BorderStyle.THIN
                .VerticalAlignment = VerticalAlignment.CENTER
                .Alignment = HorizontalAlignment.RIGHT
                .SetFont(font11)
            End With

            style2 = book.CreateCellStyle
            With style2
                .BorderTop = BorderStyle.THIN
                .BorderBottom = BorderStyle.THIN
                .BorderLeft = BorderStyle.THIN
                .BorderRight = BorderStyle.THIN
                .VerticalAlignment = VerticalAlignment.CENTER
                .Alignment = HorizontalAlignment.LEFT
                .SetFont(font11)
            End With

            Dim style2_2 As HSSFCellStyle = book.CreateCellStyle
            With style2_2
                .BorderTop = BorderStyle.THIN
                .BorderBottom = BorderStyle.THIN
                .BorderLeft = BorderStyle.THIN
                .BorderRight = BorderStyle.THIN
                .VerticalAlignment = VerticalAlignment.CENTER
                .Alignment = HorizontalAlignment.CENTER
                .DataFormat = dataformat.GetFormat("@")
                .SetFont(font11_1)
            End With

            Dim style2_2num As HSSFCellStyle = book.CreateCellStyle
            With style2_2num
                .VerticalAlignment = VerticalAlignment.CENTER
                .Alignment = HorizontalAlignment.LEFT
                .DataFormat = dataformat.GetFormat("@")
                .SetFont(font11_1)
            End With

            Dim style2_2num2 As HSSFCellStyle = book.CreateCellStyle
            With style2_2num2
                .VerticalAlignment = VerticalAlignment.CENTER
                .Alignment = HorizontalAlignment.RIGHT
                .SetFont(font11_1)
            End With

            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("TBA011WH_200506")) '先刪除,以免刪不掉,語法直接組字串

            str.Clear()
            str.AppendLine("select A01,C01 from TBA106 where C08<>'Y' order by A01")
            dt = AdoConn1.GetDataTable(AdoConn1, str.ToString, msg)

            If msg <> "" Then Err.Description = "據點查詢失敗" : Err.Raise(1)

            ' X_RowCount ends as the last column index of a data row: 1 plus the number of
            ' locations. With three locations it is 4, so rows fill columns 0 to 4: Item, ItemName
            ' and three location values.
            X_RowCount = X_RowCount + dt.Rows.Count

            str.Clear()
            str.AppendLine("Select a.A01 as Item,b.C01,a.C01 as ItemName")
            For i = 0 To dt.Rows.Count - 1
                aWhere = String.Format("b.A02={0}", SqlInsert(dt(i)("A01")))
                str.AppendLine("," & Ft_IIF(aWhere, "b.C01", "0") & " as C" & Trim(dt(i)("A01")))
            Next
            str.AppendLine(String.Format(" into {0} from ( TBA011 a ", Ft_Tb("TBA011WH_200506")))
            str.AppendLine(" left join TBA011WH b on a.A01=b.A01)")
            str.AppendLine(" where a.C17='' and a.C51=''")
            If ComboC04.SelectedValue <> "" Then
                str.AppendLine(String.Format("and a.C04={0}", SqlInsert(ComboC04.SelectedValue)))
            End If
            If TxtC30.Text.Trim <> "" Then
                str.AppendLine(String.Format("and a.C30={0}", SqlInsert(TxtC30.Text.Trim)))
            End If
            If TxtC02.Text.Trim <> "" Then
                str.AppendLine(String.Format("and a.A01 in (select x.A02 from TBA006Item x where x.A01={0})", SqlInsert(TxtC02.Text.Trim)))
            End If
            If ComboC35.SelectedValue = "Y" Then
                str.AppendLine("and a.C27='Y'")
            Else
                str.AppendLine("and a.C27<>'Y'")
            End If
            If Trim(TxtC01.Text) <> "" Then
                str.AppendLine("and (" & Ft_Like("", "a.C01", TxtC01.Text) & Ft_Like("or", "a.A01", TxtC01.Text) & Ft_Like("or", "a.C38", TxtC01.Text) & Ft_Like("or", "a.C39", TxtC01.Text) & ")")
            End If
            AdoConn1.objCmd.CommandText = str.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            str.Clear()
            str.AppendLine("Select Item,ItemName")
            For i = 0 To dt.Rows.Count - 1
                aWhere = "C" & Trim(dt(i)("A01"))
                str.AppendLine(String.Format(",max({0}) as {0}", aWhere))
            Next
            str.AppendLine(String.Format("from {0}", Ft_Tb("TBA011WH_200506")))
            str.AppendLine("group by Item,ItemName")
            str.AppendLine("order by Item")

            dthd1 = AdoConn1.GetDataTable(AdoConn1, str.ToString, msg)
            If msg.Trim <> "" Then Err.Description = "據點查詢失敗" : Err.Raise(1)

            ' One step is counted per item. The extra 1 keeps Value below Maximum during the loop,
            ' and Finally sets Value to Maximum.
            ProgressBar1.Maximum = dthd1.Rows.Count + 1
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            Dim X_Column As Integer = 2

            ' Rows 0 and 1 hold fixed literal cells and row 2 holds the header. The freeze pane
            ' set later keeps these three rows in view.
            row = sheet1.CreateRow(X_Row)
            row = sheet1.CreateRow(X_Row)
            Cell = row.CreateCell(0)
            Cell.CellStyle = style1
            Cell.SetCellValue("0001")
            Cell = row.CreateCell(1)
            Cell.CellStyle = style1
            Cell.SetCellValue("薄荷片_M")
            Cell = row.CreateCell(2)
            Cell.CellStyle = style1
            Cell.SetCellValue("109")

            X_Row = X_Row + 1
            row = sheet1.CreateRow(X_Row)
            Cell = row.CreateCell(0)
            Cell.CellStyle = style1
            Cell.SetCellValue("0002")
            Cell = row.CreateCell(1)
            Cell.CellStyle = style1
            Cell.SetCellValue("薄荷片_L")
            Cell = row.CreateCell(2)
            Cell.CellStyle = style1
            Cell.SetCellValue("108")


            X_Row = X_Row + 1
            row = sheet1.CreateRow(X_Row)
            Cell = row.CreateCell(0)
            Cell.CellStyle = style2
            Cell.SetCellValue("代碼")
            Cell = row.CreateCell(1)
            Cell.CellStyle = style2
            Cell.SetCellValue("商品名稱")

            ' Location headers start at column 2 in dt order, which matches the column order of
            ' dthd1.
            For Each mrow As DataRow In dt.Rows
                Cell = row.CreateCell(X_Column)
                Cell.CellStyle = style1_2
                Cell.SetCellValue(mrow("C01") & "")
                X_Column = X_Column + 1
            Next

            For Each r2 As DataRow In dthd1.Rows
                X_Row = X_Row + 1
                row = sheet1.CreateRow(X_Row)
                ' Columns 0 and 1 are written as text. From column 2 on, each value goes through
                ' FormatRound and is right-aligned.
                For X_Column = 0 To X_RowCount
                    Cell = row.CreateCell(X_Column)
                    If X_Column > 1 Then
                        Cell.CellStyle = style2_2num2
                        Cell.SetCellValue(FormatRound(r2(X_Column)))
                    Else
                        Cell.CellStyle = style2_2num
                        Cell.SetCellValue(r2(X_Column) & "")
                    End If
                Next
                ProgressBar1.Value += 1
                ' The UI is pumped once every 10 rows, so the progress bar repaints without
                ' slowing every row.
                If ProgressBar1.Value Mod 10 = 0 Then
                    Windows.Forms.Application.DoEvents()
                End If
            Next

            ' NPOI widths are in 1/256 of a character, so these columns are 20 characters wide and
            ' the location columns 15.
            sheet1.SetColumnWidth(0, 256 * 20)
            sheet1.SetColumnWidth(1, 256 * 20)
            For i = 1 To dt.Rows.Count
                sheet1.SetColumnWidth(i + 1, 256 * 15)
            Next


            With sheet1.PrintSetup
                .PaperSize = 9
                .Landscape = False '直印
            End With
            sheet1.VerticallyCenter = False '垂直置中
            sheet1.HorizontallyCenter = True '水平置中

            ' With FitToPage off, printing uses the 100 percent Scale rather than the
            ' FitWidth/FitHeight values.
            sheet1.PrintSetup.FitWidth = 1
            sheet1.PrintSetup.FitHeight = 1
            sheet1.FitToPage = False '定頁
            sheet1.PrintSetup.Scale = 100 '100 %列印

            sheet1.DisplayGridlines = True
            sheet1.IsPrintGridlines = True 'True才能打印網格線
            sheet1.SetMargin(MarginType.TopMargin, 0.3)
            sheet1.SetMargin(MarginType.LeftMargin, 0.3)
            sheet1.SetMargin(MarginType.RightMargin, 0.3)
            sheet1.SetMargin(MarginType.BottomMargin, 0.3)
            sheet1.CreateFreezePane(0, 3, 0, 3)

            ' The whole workbook is serialised to memory first and then copied to disk in one
            ' write.
            book.Write(ms)
            ms.Flush()
            ms.Position = 0
            Dim bin As Byte() = ms.ToArray()

            ' The file name uses the last nine characters of the getDayyyyyMMddHHmmssfff string,
            ' so repeated exports get separate files.
            Dim sFlag As String = Microsoft.VisualBasic.Right(getDayyyyyMMddHHmmssfff(), 9)

            Dim X_File As String = Apppath & String.Format("\TEMP\{0}.xls", "ItemWH" & sFlag)
            Dim fs As New System.IO.FileStream(X_File, System.IO.FileMode.Create)
            fs.Write(bin, 0, bin.Length)
            fs.Flush()
            fs.Close()
            ' The saved file is marked read-only before it is opened.
            My.Computer.FileSystem.GetFileInfo(X_File).IsReadOnly = True

            Dim t1 As String = ""
            ' pub_open_prnExcel reports failure through t1, which becomes the message shown by
            ' Catch.
            If Not pub_open_prnExcel(X1, X_File, t1) Then
                Err.Description = t1
                Err.Raise(1)
            End If

            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("TBA011WH_200506")) '暫存檔刪除'語法直接組字串
        Catch ex As Exception
            MsgBox_fw(Err.Description)
        Finally
            ' The bar is filled and both tables are disposed whether the export succeeded or not.
            ProgressBar1.Value = ProgressBar1.Maximum
            dthd1.Dispose()
            dt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' On Enter, the brand and TxtA01 are cleared and the keyword is fully selected, so the next
    ''' typing replaces it, then the grid reloads.
    ''' </summary>
    Private Sub TxtC01_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtC01.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then '如果按下的是 Enter
            ComboC04.SelectedValue = ""
            TxtA01.Text = ""
            TxtC01.SelectionStart = 0
            TxtC01.SelectionLength = TxtC01.Text.Length
            ShowGrid()
        End If
    End Sub



    ''' <summary>
    ''' On Enter with a non-empty barcode, the brand and keyword are cleared and the grid reloads
    ''' with an exact match on C30.
    ''' </summary>
    Private Sub TxtC30_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtC30.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then '如果按下的是 Enter 
            If TxtC30.Text.Trim <> "" Then
                ComboC04.SelectedValue = ""
                TxtC01.Text = ""
                ShowGrid()
            End If
        End If
    End Sub
End Class
