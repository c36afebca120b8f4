' Shows each item's discount settings as a pivot table, with one value column per row of
' TBA011PrTy, and exports the same pivot to an .xls workbook built with NPOI. ShowGrid fills the
' grid and sub1 builds the workbook. Each rebuilds a scratch table named through
' Ft_Tb("TBA011Pr_200506"): it drops the table, creates it with SELECT INTO from one join, appends
' rows from a second join, then reads it grouped with MAX per category column, filtered by
' ComboA03 and TxtKW. The filter controls clear one another and call ShowGrid, and btnOut runs
' sub1. Both methods share AdoConn1 and the scratch table name, so each one starts by dropping
' that table.
Imports System.IO
Imports System.Text
Imports NPOI.HSSF.UserModel

Public Class frmCusSalesOffPut
    ' 傳入變數 - 查詢代號
    Dim lReturn As Boolean = False
    Dim aReturn() As String
    Private lRetFlag As String

    ''' <summary>
    ''' Holds the rows ShowGrid reads; it is cleared before each fill and bound to the grid through
    ''' myRS, so the grid shows only the latest query.
    ''' </summary>
    Dim mydt As New DataTable
    Const ColImage As Integer = 0
    ''' <summary>
    ''' Releases the form's resources once it has closed.
    ''' </summary>
    Private Sub frmItemWHSaleOutput_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the scope combo without querying, so the grid stays empty until a filter event calls
    ''' ShowGrid.
    ''' </summary>
    Private Sub frmItemQuest_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim AS03(2) As String, BS03(2) As String
        Me.Icon = MBastIn.AppFromIcon
        SetFontSize(Me)

        ' The combo values are compared with column A03 in both queries: "" adds no filter, "A"
        ' keeps category-level rows and "B" keeps product-level rows.
        AS03(0) = "" : BS03(0) = "不區分"
        AS03(1) = "A" : BS03(1) = "商品類別"
        AS03(2) = "B" : BS03(2) = "商品"
        ComboListsNotDB(Me.ComboA03, AS03, BS03)
        Me.ComboA03.BackColor = UnLockColor
        Me.TxtKW.BackColor = UnLockColor

        lblcount.Text = ""

        ' When titletype is True, the form's name is shown in brackets before the caption.
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text

        ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtC01", ImeMode.Disable)
    End Sub

    ''' <summary>
    ''' Result columns are A03N, A02, A02Name, C03N, then one C&lt;A01&gt; column per TBA011PrTy row
    ''' in A01 order; the header code below relies on that positional order.
    ''' </summary>
    Private Sub ShowGrid()
        Dim mySQL As String
        Dim errstr As String
        Dim qq2 As StringBuilder
        Dim TBA011WH As DataTable
        Dim Where1 As String
        AA03.Visible = True
        Application.DoEvents()
        Try
            errstr = ""
            qq2 = New StringBuilder
            TBA011WH = New DataTable
            Where1 = ""

            ' Drops any leftover copy first so the SELECT ... INTO below can create the table
            ' again.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("TBA011Pr_200506"), 0, False, "")
            qq2.Clear() : qq2.AppendLine("select A01,C01 from TBA011PrTy") : qq2.AppendLine("order by A01")
            TBA011WH = AdoConn1.GetDataTable(AdoConn1, qq2.ToString, errstr)
            ' Err.Raise jumps to the Catch block, which shows this text as the message.
            If errstr <> "" Then Err.Description = "顧客身份類別查詢失敗" : Err.Raise(1)

            qq2.Clear()
            qq2.AppendLine("Select a.A02 as A02,b.C01 as A02Name,A03,'商品類別' as A03N,a.C03,")
            qq2.AppendLine(Ft_IIF("a.C03='A'", "'折數'", "'特價'") & " as C03N")
            ' Each category adds a column C<A01> built by Ft_IIF: it takes a.C01 when the row's
            ' A01 matches that category, otherwise 0. Example: with categories 1 and 2, a row with
            ' A01=2 and C01=85 yields C1=0 and C2=85.
            For ii As Integer = 0 To TBA011WH.Rows.Count - 1
                Where1 = String.Format("a.A01={0}", SqlInsert(TBA011WH(ii)("A01"), False))
                qq2.AppendLine("," & Ft_IIF(Where1, "a.C01", "0") & " as C" & Trim(TBA011WH(ii)("A01")))
            Next
            ' Creates the scratch table from category-level rows (A03='A'), whose names come from
            ' TBA013.
            qq2.AppendLine(String.Format(" into {0} from (TBA011Pr a ", Ft_Tb("TBA011Pr_200506")))
            qq2.AppendLine(" inner join TBA013 b on a.A02=b.A01)")
            qq2.AppendLine(" where a.A03='A' ")
            AdoConn1.objCmd.CommandText = qq2.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            ' Appends product-level rows (A03='B'), whose names come from TBA011; the column list
            ' is built by the same loop, so it lines up with the table created above.
            qq2.Clear()
            qq2.AppendLine(String.Format("insert into {0}", Ft_Tb("TBA011Pr_200506")))
            qq2.AppendLine("Select a.A02 as A02,b.C01 as A02Name,A03,'商品   ' as A03N,a.C03,")
            qq2.AppendLine(Ft_IIF("a.C03='A'", "'折數'", "'特價'") & " as C03N")
            For ii As Integer = 0 To TBA011WH.Rows.Count - 1
                Where1 = String.Format("a.A01={0}", SqlInsert(TBA011WH(ii)("A01"), False))
                qq2.AppendLine("," & Ft_IIF(Where1, "a.C01", "0") & " as C" & Trim(TBA011WH(ii)("A01")))
            Next
            qq2.AppendLine(" from (TBA011Pr a ")
            qq2.AppendLine(" inner join TBA011 b on a.A02=b.A01)")
            qq2.AppendLine(" where a.A03='B' ")
            AdoConn1.objCmd.CommandText = qq2.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            ' Turns the placeholder zeros into null, so categories with no setting show blank and
            ' are ignored by MAX; a stored value of 0 also becomes null.
            For ii As Integer = 0 To TBA011WH.Rows.Count - 1
                Dim F01 As String = "C" & Trim(TBA011WH(ii)("A01"))
                mySQL = " Update " & Ft_Tb("TBA011Pr_200506") & " set " & F01 & "= null where " & F01 & "=0"
                AdoConn1.objCmd.CommandText = mySQL
                AdoConn1.objCmd.ExecuteNonQuery()
            Next

            ' TBA011Pr holds one row per category per item, so grouping merges them into one row
            ' and MAX picks the single non-null value in each column. Example: rows (item X,
            ' C1=85) and (item X, C2=90) become one row with C1=85, C2=90. An item with both C03
            ' types stays as two rows.
            qq2.Clear()
            qq2.AppendLine("Select A03N,rtrim(A02) as A02,A02Name,C03N")
            For ii As Integer = 0 To TBA011WH.Rows.Count - 1
                Dim F01 As String = "C" & Trim(TBA011WH(ii)("A01"))
                qq2.AppendLine(String.Format(",max({0}) as {0}", F01))
            Next
            qq2.AppendLine(String.Format("from {0}", Ft_Tb("TBA011Pr_200506")))
            qq2.AppendLine("where 1=1")
            ' The scope filter and the keyword match on A02Name are the only user input in the
            ' query; TxtA01 itself is never read here.
            If Trim(ComboA03.SelectedValue) <> "" Then qq2.AppendLine(" and A03='" & Trim(ComboA03.SelectedValue) & "'")
            If Trim(Me.TxtKW.Text) <> "" Then qq2.AppendLine(Ft_Like("and", "A02Name", Me.TxtKW.Text))
            qq2.AppendLine("group by A02,A02Name,A03,A03N,C03,C03N")
            qq2.AppendLine("order by A03N,A02")

            mydt.Clear()
            AdoConn1.objCmd.CommandText = qq2.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            Me.myRS.DataSource = mydt
            myRS.ResetBindings(False)

            ' The bar is only sized and reset here; this method never advances it.
            ProgressBar1.Maximum = Me.DataGridView1.RowCount
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0

            ' The first count covers every distinct A02/A03/C03 combination in TBA011Pr, with no
            ' filters applied, while the second is the number of rows the filtered query returned.
            mySQL = " select count(*) from "
            mySQL += "(select A02,A03,C03 from TBA011Pr where A03 in('A','B') group by A02,A03,C03) as a1"
            lblcount.Text = fw("目前身份折扣總數共 ") & Fun_Days.Fun_GetData(AdoConn1, mySQL, False) & fw(" 筆；查詢資料共 ") & mydt.Rows.Count & fw(" 筆")

            '---顯示資料 設定Grid表頭 
            Me.DataGridView1.Width = Me.Width - 15
            Me.DataGridView1.Height = Me.Height - DataGridView1.Top - 35
            Me.DataGridView1.DataSource = Me.myRS.DataSource
            With DataGridView1
                .RowHeadersWidth = 25
                .Columns(0).HeaderText = "折扣範圍"
                .Columns(1).HeaderText = ""
                .Columns(2).HeaderText = "折扣項目名稱"
                .Columns(3).HeaderText = "折扣類型"

                ' Category headers start at column 4 and come from TBA011WH in the same order used
                ' to build the select list, so each name sits over its own values.
                For ii As Integer = 0 To TBA011WH.Rows.Count - 1
                    Where1 = String.Format("{0}", Trim(TBA011WH(ii)("C01")))
                    .Columns(ii + 4).HeaderText = Where1
                Next

                fw_gridhand(DataGridView1)

                .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                ' The code column is hidden and the four descriptive columns stay frozen while the
                ' category columns scroll.
                .Columns(1).Visible = False
                .Columns(2).Width = 200
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(0).Frozen = True
                .Columns(1).Frozen = True
                .Columns(2).Frozen = True
                .Columns(3).Frozen = True

                ' Only the category value columns get the numeric format and centring.
                For ii As Integer = 0 To .ColumnCount - 1
                    Select Case ii
                        Case 0, 1, 2, 3
                        Case Else
                            .Columns(ii).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                            .Columns(ii).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End Select
                Next

            End With
        Catch ex As Exception
            ' Shows Err.Description, which holds the custom text when Err.Raise was the cause.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            AA03.Visible = False
            ' Runs on success and on failure, so the scratch table is dropped either way and the
            ' busy indicator AA03 is hidden again.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("TBA011Pr_200506"), 0, False, "")
            Application.DoEvents()
        End Try
    End Sub


    ''' <summary>
    ''' Changing scope clears the other two filter boxes and then reloads the grid.
    ''' </summary>
    Private Sub ComboC04_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboA03.SelectionChangeCommitted
        TxtA01.Text = "" : Me.TxtKW.Text = ""
        ShowGrid()
    End Sub

    ''' <summary>
    ''' Any edit of TxtA01 resets the scope and keyword, then reloads the grid.
    ''' </summary>
    Private Sub TxtA01_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtA01.TextChanged
        ComboA03.SelectedValue = "" : Me.TxtKW.Text = ""
        ShowGrid()
    End Sub

    Private Sub TxtC02_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowGrid()
    End Sub

    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click
        Call sub1()
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        frmHelp.gHelp("B94", "", "")
    End Sub

    Private Sub ComboC35_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowGrid()
    End Sub

    ''' <summary>
    ''' Builds the workbook: two sample rows, a header row, then one row per item. It writes the
    ''' workbook to a timestamped .xls file under Apppath\TEMP, marks the file read-only and opens
    ''' it through Fun_Excel.
    ''' </summary>
    Private Sub sub1()
        Dim TBA011WH As New DataTable
        Dim qq2 As New StringBuilder
        Dim ErrStr As String = ""
        Dim A011 As New DataTable

        '先全部畫面置亮
        sub_FormLoadMose(True)

        Try
            ' exlcol ends up as the last column index, inclusive. Example: with three categories
            ' it becomes 5, covering code, name, method and three value columns, which matches
            ' columns 0 to 5 of the A011 query.
            Dim exlrow As Integer = 0, exlcol As Integer = 2
            Dim styleContent As HSSFCellStyle
            Dim book As NPOI.HSSF.UserModel.HSSFWorkbook
            Dim ms As MemoryStream
            Dim sheet As NPOI.HSSF.UserModel.HSSFSheet
            Dim dataFormat As NPOI.SS.UserModel.IDataFormat                '資料格式？必須用它才能對儲存格設定資料格式
            Dim Header As NPOI.SS.UserModel.IFont
            Dim Header2 As NPOI.SS.UserModel.IFont
            Dim Header3 As NPOI.SS.UserModel.IFont
            Dim styleHeader As HSSFCellStyle
            Dim styleHeader2_8 As HSSFCellStyle
            Dim styleHeader2_6 As HSSFCellStyle
            Dim stylec As HSSFCellStyle
            Dim styled As HSSFCellStyle

            book = New HSSFWorkbook : ms = New MemoryStream()
            sheet = book.CreateSheet() : dataFormat = book.CreateDataFormat()
            Header = book.CreateFont()
            fun_excel_font(Header, 12, True, 0)
            Header2 = book.CreateFont()
            fun_excel_font(Header2, 12, False, 0)
            Header3 = book.CreateFont()
            Header3.Color = NPOI.HSSF.Util.HSSFColor.RED.index
            fun_excel_font(Header3, 12, False, 0)

            ' Bordered cells with a red font, used for the two sample rows.
            styleHeader = book.CreateCellStyle()             '設定儲存格的樣式 - 實線框線【標題】   
            styleHeader.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN : styleHeader.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
            styleHeader.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN : styleHeader.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
            styleHeader.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            styleHeader.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
            styleHeader.DataFormat = dataFormat.GetFormat("@")
            styleHeader.SetFont(Header3)

            Dim styleTitle As HSSFCellStyle
            styleTitle = book.CreateCellStyle()             '設定儲存格的樣式 - 【標題】   
            styleTitle.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            styleTitle.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
            styleTitle.SetFont(Header)

            ' Used for the category name cells in the header row.
            styleHeader2_8 = book.CreateCellStyle()             '設定儲存格的樣式 - 實線框線【標題】   '折扣項目名稱
            styleHeader2_8.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN : styleHeader2_8.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
            styleHeader2_8.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN : styleHeader2_8.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
            styleHeader2_8.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            styleHeader2_8.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
            styleHeader2_8.SetFont(Header)

            styleHeader2_6 = book.CreateCellStyle()             '設定儲存格的樣式 - 實線框線【標題】   '折扣項目名稱
            styleHeader2_6.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN : styleHeader2_6.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
            styleHeader2_6.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN : styleHeader2_6.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
            styleHeader2_6.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            styleHeader2_6.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
            styleHeader2_6.SetFont(Header)

            styleContent = book.CreateCellStyle()             '設定儲存格的樣式 - 實線框線【內容】   
            styleContent.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN : styleContent.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
            styleContent.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN : styleContent.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
            styleContent.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            styleContent.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
            styleContent.SetFont(Header)

            Dim styleTitle2 As HSSFCellStyle
            styleTitle2 = book.CreateCellStyle()             '設定儲存格的樣式 - 實線框線【標題】   
            styleTitle2.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN : styleTitle2.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
            styleTitle2.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN : styleTitle2.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
            styleTitle2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            styleTitle2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
            styleTitle2.DataFormat = dataFormat.GetFormat("@")
            styleTitle2.SetFont(Header2)

            ' The "@" text format keeps codes such as 0001 as text, so their leading zeros
            ' survive.
            stylec = book.CreateCellStyle()             '設定儲存格的樣式 - 【內容】   
            stylec.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            stylec.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
            stylec.DataFormat = dataFormat.GetFormat("@") '文字格式
            stylec.SetFont(Header2)

            styled = book.CreateCellStyle()             '設定儲存格的樣式 - 【內容】   
            styled.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            styled.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
            styled.SetFont(Header2)

            ' The scratch table is rebuilt here in the reverse order from ShowGrid: product rows
            ' create it and category rows are appended. There are no A03N/C03N columns because the
            ' method label is written per cell below.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("TBA011Pr_200506"), 0, False, "")

            qq2.Clear() : qq2.AppendLine("select A01,C01 from TBA011PrTy") : qq2.AppendLine("order by A01")
            TBA011WH = AdoConn1.GetDataTable(AdoConn1, qq2.ToString, ErrStr)
            If ErrStr <> "" Then Err.Description = "顧客身份類別查詢失敗" : Err.Raise(1)
            exlcol += TBA011WH.Rows.Count

            Dim Where1 As String = ""
            qq2.Clear()
            qq2.AppendLine("Select a.A02 as A02,b.C01 as A02Name,a.A03,a.C03")
            For ii As Integer = 0 To TBA011WH.Rows.Count - 1
                Where1 = String.Format("a.A01={0}", SqlInsert(TBA011WH(ii)("A01"), False))
                qq2.AppendLine("," & Ft_IIF(Where1, "a.C01", "0") & " as C" & Trim(TBA011WH(ii)("A01")))
            Next
            qq2.AppendLine(String.Format(" into {0} from (TBA011Pr a ", Ft_Tb("TBA011Pr_200506")))
            qq2.AppendLine(" inner join TBA011 b on a.A02=b.A01)")
            qq2.AppendLine(" where a.A03='B' ")
            AdoConn1.objCmd.CommandText = qq2.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            qq2.Clear()
            qq2.AppendLine(String.Format("insert into {0}", Ft_Tb("TBA011Pr_200506")))
            qq2.AppendLine("Select a.A02 as A02,b.C01 as A02Name,a.A03,a.C03")
            For ii As Integer = 0 To TBA011WH.Rows.Count - 1
                Where1 = String.Format("a.A01={0}", SqlInsert(TBA011WH(ii)("A01"), False))
                qq2.AppendLine("," & Ft_IIF(Where1, "a.C01", "0") & " as C" & Trim(TBA011WH(ii)("A01")))
            Next
            qq2.AppendLine(" from (TBA011Pr a ")
            qq2.AppendLine(" inner join TBA013 b on a.A02=b.A01)")
            qq2.AppendLine(" where a.A03='A' ")
            AdoConn1.objCmd.CommandText = qq2.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            ' The column order A02, A02Name, C03, then the categories, must stay as it is, because
            ' the row loop reads the cells by index. Zeros are not turned into null here, so a
            ' category with no setting gives MAX = 0.
            qq2.Clear()
            qq2.AppendLine("Select A02,A02Name,C03")
            For ii As Integer = 0 To TBA011WH.Rows.Count - 1
                Dim F01 As String = "C" & Trim(TBA011WH(ii)("A01"))
                qq2.AppendLine(String.Format(",max({0}) as {0}", F01))
            Next
            qq2.AppendLine(String.Format("from {0}", Ft_Tb("TBA011Pr_200506")))
            qq2.AppendLine("where 1=1")
            ' Applies the same scope and keyword filters as the grid, so the export matches what
            ' is on screen.
            If Trim(ComboA03.SelectedValue) <> "" Then qq2.AppendLine(" and A03='" & Trim(ComboA03.SelectedValue) & "'")
            If Trim(Me.TxtKW.Text) <> "" Then qq2.AppendLine(Ft_Like("and", "A02Name", Me.TxtKW.Text))
            qq2.AppendLine("group by A02,A02Name,A03,C03")
            qq2.AppendLine("order by A03,A02")

            A011 = AdoConn1.GetDataTable(AdoConn1, qq2.ToString, ErrStr)
            If ErrStr.Trim <> "" Then Err.Description = "顧客身份類別查詢失敗" : Err.Raise(1)
            ProgressBar1.Maximum = A011.Rows.Count
            ProgressBar1.Value = 0

            ' Index of the first category header column, after code, name and method.
            Dim i As Integer = 3
            '拆解欄位
            Dim row As HSSFRow = sheet.CreateRow(exlrow)
            Dim cell As HSSFCell = row.CreateCell(0)
            cell.CellStyle = styleHeader
            cell.SetCellValue("0001")

            cell = row.CreateCell(1)
            cell.CellStyle = styleHeader
            cell.SetCellValue("素T-白-M")

            cell = row.CreateCell(2)
            cell.CellStyle = styleHeader
            cell.SetCellValue("折數")

            cell = row.CreateCell(3)
            cell.CellStyle = styleHeader
            cell.SetCellValue("85")

            exlrow += 1 '0001
            row = sheet.CreateRow(exlrow)

            cell = row.CreateCell(0)
            cell.CellStyle = styleHeader
            cell.SetCellValue("0002")

            cell = row.CreateCell(1)
            cell.CellStyle = styleHeader
            cell.SetCellValue("素T-白-L")

            cell = row.CreateCell(2)
            cell.CellStyle = styleHeader
            cell.SetCellValue("特價")

            cell = row.CreateCell(3)
            cell.CellStyle = styleHeader
            cell.SetCellValue("260")

            exlrow += 1
            row = sheet.CreateRow(exlrow)
            '請輸入折數或特價
            cell = row.CreateCell(0)
            cell.CellStyle = styleContent
            cell.SetCellValue("代碼/條碼")

            cell = row.CreateCell(1)
            cell.CellStyle = styleContent
            cell.SetCellValue("商品名稱")

            cell = row.CreateCell(2)
            cell.CellStyle = styleContent
            ' Cell styles are shared objects, so setting WrapText here affects every cell that
            ' uses styleContent, including columns 0 and 1 of this row.
            cell.CellStyle.WrapText = True
            cell.SetCellValue("優惠方式" & vbCrLf & "【請輸入折數或特價" & vbCrLf & "並於後方欄位輸入折數1~100或金額】")
            For Each aRow1 As DataRow In TBA011WH.Rows
                cell = row.CreateCell(i)
                cell.CellStyle = styleHeader2_8
                cell.SetCellValue(aRow1("C01") & "")
                i += 1
            Next

            ' One sheet row per item, starting below the header. Columns 0-1 are copied as text,
            ' column 2 turns C03 "A" into 折數 and any other value into 特價, and the later columns
            ' are formatted numbers. Example: (0003, name, "B", 0, 250) is written as 0003, name,
            ' 特價, then the two formatted values.
            For Each Taga011 As DataRow In A011.Rows
                exlrow += 1
                row = sheet.CreateRow(exlrow)
                For mmc As Integer = 0 To exlcol
                    cell = row.CreateCell(mmc)

                    If mmc < 2 Then
                        '第一行Data資料
                        cell.CellStyle = stylec '文字格式
                        cell.SetCellValue(Taga011(mmc) & "")
                    ElseIf mmc = 2 Then
                        If Trim(Taga011(mmc) & "") = "A" Then
                            cell.SetCellValue("折數")
                        Else
                            cell.SetCellValue("特價")
                        End If
                        cell.CellStyle = stylec '文字格式
                    ElseIf mmc > 2 Then
                        cell.CellStyle = styled '數字格式
                        cell.SetCellValue(Fun_Days.FormatRound(Taga011(mmc), False, True))
                    End If
                Next

                ' Advances once per item and yields to the UI every ten rows, so the window keeps
                ' repainting without the cost of a DoEvents call on each row.
                ProgressBar1.Value += 1
                If ProgressBar1.Value Mod 10 = 0 Then Application.DoEvents()
            Next

            ' Freezes the two sample rows and the header row so they stay visible while scrolling.
            sheet.CreateFreezePane(0, 3) '凍結窗格
            ' Widths are in 1/256 of a character, so these two columns are 20 characters wide.
            sheet.SetColumnWidth(0, 256 * 20)
            sheet.SetColumnWidth(1, 256 * 20)

            sheet.PrintSetup.PaperSize = 9
            sheet.PrintSetup.Landscape = False '橫式列印
            sheet.VerticallyCenter = False '垂直置中
            sheet.HorizontallyCenter = True '水平置中
            sheet.PrintSetup.FitWidth = 1 '縮放頁面寬度符合1頁
            sheet.PrintSetup.FitHeight = 1 '縮放頁面高度符合1頁
            sheet.FitToPage = False
            sheet.PrintSetup.Scale = 100 '列印百分比(10~100)
            sheet.DisplayGridlines = True '顯示格線 
            sheet.IsPrintGridlines = True '列印時包含格線

            ' The workbook is serialised to memory and then copied to the file in a single write.
            book.Write(ms) : ms.Flush() : ms.Position = 0 : Dim bin() As Byte = ms.ToArray()
            ' The millisecond timestamp gives each export its own file name, so repeated exports
            ' do not overwrite one another.
            Dim filename As String = Fun_Days.getDayyyyyMMddHHmmssfff()
            Dim FileName1 As String = Fun_Days.Apppath & String.Format("\TEMP\{0}.xls", filename)
            Dim fstream As New FileStream(FileName1, FileMode.Create)
            fstream.Write(bin, 0, bin.Length) : fstream.Flush() : fstream.Close()
            My.Computer.FileSystem.GetFileInfo(FileName1).IsReadOnly = True
            Dim msgstr As String = ""
            ' An open failure raises with Fun_Excel's message, which the Catch block then shows.
            If Fun_Excel.pub_open_prnExcel(Fun_Excel.X1, FileName1, msgstr) = False Then Err.Description = msgstr : Err.Raise(1)

            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("TBA011WH_200506"), 0, False, "")

        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            ' Fills the bar, restores the form and disposes both tables whether or not the export
            ' succeeded.
            ProgressBar1.Value = ProgressBar1.Maximum
            sub_FormLoadMose(False)
            Application.DoEvents()
            TBA011WH.Dispose()
            A011.Dispose()
        End Try
    End Sub

    Private Sub TxtKW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKW.KeyPress
        ' Enter clears the scope and TxtA01, then reloads the grid.
        If e.KeyChar = Chr(Keys.Enter) Then
            ComboA03.SelectedValue = "" : TxtA01.Text = ""
            ShowGrid()
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

End Class
