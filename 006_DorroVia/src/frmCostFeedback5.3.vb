' Shows one record from myRS in the header text boxes and check boxes, and loads five detail grids
' for it. Each grid is filled by its own query keyed on the trimmed TxtA01 text. subShowData fills
' the header fields first and then calls ShowGrid1 to ShowGrid5, so every query sees the current
' key. Locks and UnLocks switch the header controls and grids between read-only and editable. They
' index grid columns and select row 0, so they rely on the grids already being bound and, for four
' of them, on the placeholder row that ShowGrid1, 3, 4 and 5 add when their query returns nothing.
Imports System.Data.SqlClient
Partial Public Class frmCostFeedback5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the form into read-only display: header boxes get LockColor and ReadOnly, every check
    ''' box and Button8 is disabled, and each grid becomes read-only. It indexes grid columns by
    ''' number and by the Co constants, so it must run only after the ShowGrid methods have bound
    ''' the grids, or the column lookups fail.
    ''' </summary>
    Private Sub Locks()
        TxtA01.BackColor = LockColor
        TxtC01.BackColor = LockColor
        TxtC02.BackColor = LockColor
        TxtC03.BackColor = LockColor
        TxtCount.BackColor = LockColor

        TxtA01.ReadOnly = True
        TxtC01.ReadOnly = True
        TxtC02.ReadOnly = True
        TxtC03.ReadOnly = True
        TxtCount.ReadOnly = True

        CkC11.Enabled = False
        ckC04.Enabled = False
        ckC05.Enabled = False
        ckC06.Enabled = False
        ckC07.Enabled = False
        ckC08.Enabled = False
        ckC09.Enabled = False
        ckC10.Enabled = False

        Button8.Enabled = False

        ' A white selection colour on a read-only grid makes the selected cell look like every
        ' other cell, so nothing appears highlighted while browsing.
        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView1.ReadOnly = True
        DataGridView1.ClearSelection()
        ' Column 0 holds the 'DL' value that every grid query selects first; it is hidden while
        ' browsing and shown again by UnLocks.
        DataGridView1.Columns(0).Visible = False
        DataGridView3.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView3.ReadOnly = True
        DataGridView3.ClearSelection()
        DataGridView3.Columns(0).Visible = False
        DataGridView4.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView4.ReadOnly = True
        DataGridView4.ClearSelection()
        DataGridView4.Columns(0).Visible = False
        DataGridView5.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView5.ReadOnly = True
        DataGridView5.ClearSelection()
        DataGridView5.Columns(0).Visible = False

        DataGridView5.Columns(1).DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView4.Columns(2).DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView3.Columns(2).DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView1.Columns(Co1項目名稱).DefaultCellStyle.SelectionBackColor = Color.White

        ' DataGridView2 gets white for both normal and selection colours on columns 2, 3, 5 and
        ' Co2低價為贈品, which resets the UnLockColor that UnLocks paints onto some of them.
        DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView2.ReadOnly = True
        DataGridView2.ClearSelection()
        DataGridView2.Columns(0).Visible = False
        DataGridView2.Columns(3).DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView2.Columns(2).DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView2.Columns(3).DefaultCellStyle.BackColor = Color.White
        DataGridView2.Columns(2).DefaultCellStyle.BackColor = Color.White
        DataGridView2.Columns(Co2低價為贈品).DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView2.Columns(Co2低價為贈品).DefaultCellStyle.BackColor = Color.White
        DataGridView2.Columns(5).DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView2.Columns(5).DefaultCellStyle.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Opens the header fields, check boxes, Button8 and the grids for editing. TxtA01 is not
    ''' touched, so the key box keeps the read-only state and LockColor that Locks set. In each
    ''' grid, the name column that comes from a join stays read-only, while the other columns become
    ''' editable.
    ''' </summary>
    Private Sub UnLocks()
        TxtC01.BackColor = UnLockColor
        TxtC02.BackColor = SelectColor
        TxtC03.BackColor = SelectColor
        TxtCount.BackColor = UnLockColor

        TxtC01.ReadOnly = False
        TxtC02.ReadOnly = False
        TxtC03.ReadOnly = False
        TxtCount.ReadOnly = False

        CkC11.Enabled = True
        ckC04.Enabled = True
        ckC05.Enabled = True
        ckC06.Enabled = True
        ckC07.Enabled = True
        ckC08.Enabled = True
        ckC09.Enabled = True
        ckC10.Enabled = True

        Button8.Enabled = True

        ' Setting the whole grid editable first and then marking single columns read-only matters:
        ' the column settings would not hold if the grid-level ReadOnly were set after them.
        DataGridView1.ReadOnly = False
        DataGridView1.Columns(Co1類別名稱).ReadOnly = True
        DataGridView1.Columns(Co1項目名稱).ReadOnly = True
        DataGridView1.Columns(0).Visible = True
        ' Focus is called on each grid in turn, so only the last call, on DataGridView2, decides
        ' which control actually ends up focused.
        DataGridView1.Focus()
        DataGridView1.ClearSelection()
        ' Row 0 must exist here. When the query returned no rows, the placeholder row added by
        ' ShowGrid1 supplies it, and without it this Item call would throw.
        DataGridView1.Item(Co1項目名稱, 0).Selected = True
        DataGridView1.Columns(Co1類別名稱).DefaultCellStyle.BackColor = Color.White
        DataGridView1.Columns(Co1項目名稱).DefaultCellStyle.SelectionBackColor = SelectColor
        DataGridView1.Columns(Co1紅藍標).DefaultCellStyle.SelectionBackColor = UnLockColor
        DataGridView1.Columns(Co1紅藍標).DefaultCellStyle.BackColor = UnLockColor

        DataGridView3.ReadOnly = False
        DataGridView3.Columns(Co3據點名稱).ReadOnly = True
        DataGridView3.Columns(0).Visible = True
        DataGridView3.Focus()
        DataGridView3.ClearSelection()
        DataGridView3.Item(Co3據點名稱, 0).Selected = True
        DataGridView3.Columns(Co3據點名稱).DefaultCellStyle.SelectionBackColor = SelectColor

        DataGridView4.ReadOnly = False
        DataGridView4.Columns(Co4顧客身份名稱).ReadOnly = True
        DataGridView4.Columns(0).Visible = True
        DataGridView4.Focus()
        DataGridView4.ClearSelection()
        DataGridView4.Item(Co4顧客身份名稱, 0).Selected = True
        DataGridView4.Columns(Co4顧客身份名稱).DefaultCellStyle.SelectionBackColor = SelectColor

        DataGridView5.ReadOnly = False
        DataGridView5.Columns(Co5指定日期).ReadOnly = True
        DataGridView5.Columns(0).Visible = True
        DataGridView5.Focus()
        DataGridView5.ClearSelection()
        DataGridView5.Item(Co5指定日期, 0).Selected = True
        DataGridView5.Columns(Co5指定日期).DefaultCellStyle.SelectionBackColor = SelectColor

        ' DataGridView2 gets no row 0 selection, because ShowGrid2 adds no placeholder row and its
        ' table can be empty.
        DataGridView2.ReadOnly = False
        DataGridView2.Columns(0).Visible = True
        DataGridView2.Focus()
        DataGridView2.ClearSelection()
        ' Per ShowGrid2's select list, columns 6 and 9 are G2贈品一 and G2贈品二. Together with Co2贈品三,
        ' these are the names looked up through joins, so only the matching code columns stay
        ' editable.
        DataGridView2.Columns(6).ReadOnly = True '180103start
        DataGridView2.Columns(9).ReadOnly = True
        DataGridView2.Columns(Co2贈品三).ReadOnly = True '180103end
        DataGridView2.Columns(3).DefaultCellStyle.SelectionBackColor = UnLockColor
        DataGridView2.Columns(2).DefaultCellStyle.SelectionBackColor = UnLockColor
        DataGridView2.Columns(3).DefaultCellStyle.BackColor = UnLockColor
        DataGridView2.Columns(2).DefaultCellStyle.BackColor = UnLockColor
        DataGridView2.Columns(Co2低價為贈品).DefaultCellStyle.SelectionBackColor = UnLockColor
        DataGridView2.Columns(Co2低價為贈品).DefaultCellStyle.BackColor = UnLockColor
    End Sub

    ''' <summary>
    ''' Loads the items linked to the current key from TBA164 into mydt2. Rows with C01 'A' take
    ''' their name from TBA011, and rows with C01 'B' take it from TBA013. Both halves produce the
    ''' same six columns, so they can be stacked into one table.
    ''' </summary>
    Private Sub ShowGrid1()
        Dim strSql As New System.Text.StringBuilder
        ' Both branches of the UNION ALL must list columns in the same order and with the same
        ' aliases, because the grid binds to the aliases of the first select.
        strSql.AppendLine("select 'DL' as G1D,")
        strSql.AppendLine("a.C01 as G1類別代號,")
        strSql.AppendLine("'商品' as G1類別名稱,")
        strSql.AppendLine("a.C02 as G1項目代號,")
        strSql.AppendLine("b.C01 as G1項目名稱,")
        strSql.AppendLine(Ft_IIF_Isnull("a.C05", "''") & " as G1紅藍標")
        ' The inner join drops any TBA164 row whose C02 has no match in TBA011, so those rows
        ' never reach the grid.
        strSql.AppendLine("from (TBA164 as a inner join TBA011 as b on a.C02=b.A01)")
        strSql.AppendLine(String.Format("where a.A01={0}", SqlInsert(TxtA01.Text.Trim)))
        strSql.AppendLine("and a.C01='A'")
        strSql.AppendLine("Union ALL")
        strSql.AppendLine("select 'DL' as G1D,a.C01 as G1類別代號,")
        strSql.AppendLine("'商品分類' as G1類別名稱,a.C02 as G1項目代號,b.C01 as G1項目名稱,")
        strSql.AppendLine(Ft_IIF_Isnull("a.C05", "''") & " as G1紅藍標")
        strSql.AppendLine("from (TBA164 as a inner join TBA013 as b on a.C02=b.A01)")
        strSql.AppendLine(String.Format("where a.A01={0}", SqlInsert(TxtA01.Text.Trim)))
        strSql.AppendLine("and a.C01='B'")
        ' Ordering by select-list positions 2 and 4 means G1類別代號, then G1項目代號. All 'A' rows
        ' therefore come before 'B' rows, each group sorted by item code.
        strSql.AppendLine("order by 2,4")


        ' Fill adds rows to whatever the table already holds, so clearing first keeps the previous
        ' record's rows out of the grid.
        mydt2.Clear()
        AdoConn1.objCmd.CommandText = strSql.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)


        ' An empty result still gets one row, with 'DL' and empty strings. That row gives UnLocks
        ' a row 0 to select and gives the user a line to type into.
        If mydt2.Rows.Count <= 0 Then
            Dim tt As DataRow = mydt2.NewRow
            tt.Item("G1D") = "DL"
            tt.Item("G1類別代號") = ""
            tt.Item("G1類別名稱") = ""
            tt.Item("G1項目代號") = ""
            tt.Item("G1項目名稱") = ""
            tt.Item("G1紅藍標") = ""
            mydt2.Rows.Add(tt)
        End If
        DataGridView1.DataSource = mydt2
        With DataGridView1
            .Columns(Co1D).HeaderText = "刪"
            .Columns(Co1類別代號).HeaderText = "類別代號"
            .Columns(Co1類別名稱).HeaderText = "商品/類別"
            .Columns(Co1項目代號).HeaderText = "項目代號"
            .Columns(Co1項目名稱).HeaderText = "項目名稱"
            .Columns(Co1紅藍標).HeaderText = "紅藍標"
            fw_gridhand(DataGridView1)


            .RowHeadersWidth = 25
            Dim W6 As Short = RoundS(DataGridView1.Width / 6, 0)
            .Columns(Co1D).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co1類別代號).Visible = False
            .Columns(Co1項目代號).Visible = False
            .Columns(Co1項目名稱).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co1類別名稱).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co1紅藍標).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co1紅藍標).Visible = True

            Dim i As Integer
            ' Turning off sorting on every column keeps the rows in the order the query produced.
            For i = 0 To DataGridView1.Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With

    End Sub

    ''' <summary>
    ''' Loads the discount and gift rules for the current key from TBA165 into mydt6. Each of the
    ''' three gift code columns is resolved to a name through its own join to TBA011.
    ''' </summary>
    Private Sub ShowGrid2()
        Dim strSql As New System.Text.StringBuilder
        strSql.AppendLine("select 'DL' as G2D,a.C01 as G2數量,a.C03 as G2折扣依據,a.C02 as G2折扣類型,a.C04 as G2金額折數")
        strSql.AppendLine(",a.C05 as G2贈品一代號,b.C01 as G2贈品一,a.C06 as G2數量1")
        strSql.AppendLine(",a.C07 as G2贈品二代號,c.C01 as G2贈品二,a.C08 as G2數量2")
        strSql.AppendLine(",a.C09 as G2贈品三代號,d.C01 as G2贈品三,a.C10 as G2數量3") '180105 add d.C01 as G2贈品三,a.C10 as G2數量3
        strSql.AppendLine(",a.C17 as G2最低贈品,a.C18 as G2數量4")
        strSql.AppendLine(",a.C19 as G2紅標數,a.C20 as G2藍標數")
        ' Left joins keep a rule row even when a gift code is empty or unknown; the gift name is
        ' then just null.
        strSql.AppendLine("from (((TBA165 as a left join TBA011 as b on a.C05=b.A01)")
        strSql.AppendLine("left join TBA011 as c on a.C07=c.A01)")
        strSql.AppendLine("left join TBA011 as d on a.C09=d.A01)")
        strSql.AppendLine(String.Format("where a.A01={0}", SqlInsert(TxtA01.Text.Trim)))
        strSql.AppendLine("order by a.C01")

        ' Cleared before Fill so rows from the previously shown record do not pile up.
        mydt6.Clear()
        AdoConn1.objCmd.CommandText = strSql.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt6)

        ' Unlike the other four grids, no placeholder row is added here, so this grid can show
        ' zero rows.
        DataGridView2.DataSource = mydt6

        With DataGridView2
            .Columns(Co2D).HeaderText = "刪"
            .Columns(Co2數量).HeaderText = "銷售" & my_s數量_金額
            .Columns(Co2折扣依據).HeaderText = "折扣依據"
            .Columns(Co2折扣類型).HeaderText = "折扣類型"
            .Columns(Co2金額折數).HeaderText = "金額/折數"
            .Columns(Co2贈品一代號).HeaderText = "贈品一代號"
            .Columns(Co2贈品一).HeaderText = "贈品一"
            .Columns(Co2數量1).HeaderText = "贈品量"
            .Columns(Co2贈品二代號).HeaderText = "贈品二代號"
            .Columns(Co2贈品二).HeaderText = "贈品二"
            .Columns(Co2數量2).HeaderText = "贈品量"

            .Columns(Co2贈品三代號).HeaderText = "贈品三代號"
            .Columns(Co2贈品三).HeaderText = "贈品三"
            .Columns(Co2數量3).HeaderText = "贈品量"

            .Columns(Co2低價為贈品).HeaderText = "全單最低價為贈品"
            .Columns(Co2低價贈品數量).HeaderText = "贈品量"

            ' PuC957 "B" switches the last two headers to the 數 wording; any other value uses the
            ' 金額 wording.
            If PuC957 = "B" Then '201104 add
                ' Index 16 is the 17th field in the select list, G2紅標數, so this lines up only as
                ' long as the SQL column order stays as written above.
                .Columns(16).HeaderText = "紅標數"
                .Columns(Co2藍標數).HeaderText = "藍標數"
            Else
                .Columns(16).HeaderText = "紅標金額"
                .Columns(Co2藍標數).HeaderText = "藍標金額"
            End If
            fw_gridhand(DataGridView2)
            .RowHeadersWidth = 25
            Dim W6 As Short = RoundS(DataGridView1.Width / 6, 0)
            .Columns(Co2D).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2贈品一代號).Visible = False
            .Columns(Co2贈品二代號).Visible = False
            .Columns(Co2贈品三代號).Visible = False
            .Columns(Co2贈品一).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2贈品二).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2贈品三).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(Co2數量).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2數量1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2數量2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2數量3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2金額折數).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2折扣依據).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2折扣類型).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(Co2低價為贈品).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2低價贈品數量).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(16).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2藍標數).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            '16/12/6 --start.
            If my_le贈品3 = False Then
                ' Runs only when my_le贈品3 is False; the third gift's name and quantity are then
                ' hidden while its code column stays hidden as usual.
                .Columns(Co2贈品三).Visible = False
                .Columns(Co2數量3).Visible = False
            End If
            '16/12/6 --end.

            '先隱藏全單最低價為贈品,贈品量------------------------start.
            If PuC791 = "C" Then '190115 modi '110301 modi
                ' With PuC791 "C", both columns for the lowest-price gift are hidden but still
                ' loaded and bound.
                .Columns(Co2低價為贈品).Visible = False
                .Columns(Co2低價贈品數量).Visible = False
            End If
            '先隱藏全單最低價為贈品,贈品量------------------------end.

            Dim i As Integer
            ' SortMode is set before the Select Case, so every column becomes unsortable,
            ' including the ones the Case then skips.
            For i = 0 To DataGridView2.Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case i
                    ' Indexes 8, 9, 11, 12 and 14 are the second and third gift code/name columns
                    ' and the lowest-price gift column. They keep the default format, and so do 0,
                    ' 2, 3, 5 and 6, which match no Case.
                    Case 8, 9, 11, 12, 14
                        Continue For
                    ' Indexes 1, 4, 7, 10 and 13 are the sale quantity, amount/rate and the three
                    ' gift quantities. They share PubNumericGrid and are centred.
                    Case 1, 4, 7, 10, 13
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Indexes 15, 16 and 17 are the lowest-price gift quantity and the two label
                    ' columns. "##,##0" shows whole numbers with thousands separators: 12345 shows
                    ' as 12,345 and 0 shows as 0.
                    Case 15, 16, 17
                        .Columns(i).DefaultCellStyle.Format = "##,##0"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select
            Next

        End With

    End Sub
    ''' <summary>
    ''' Loads the locations linked to the current key from TBA162 and takes their names from TBA106.
    ''' The inner join leaves out codes that TBA106 does not have.
    ''' </summary>
    Private Sub ShowGrid3()
        Dim strSql As New System.Text.StringBuilder
        strSql.AppendLine("select 'DL' as G3D,a.C01 as G3據點代號,b.C01 as G3據點名稱")
        strSql.AppendLine("from (TBA162 as a inner join TBA106 as b on a.C01=b.A01)")
        strSql.AppendLine(String.Format("where a.A01={0}", SqlInsert(TxtA01.Text.Trim)))
        strSql.AppendLine("order by a.C01")


        mydt3.Clear()
        AdoConn1.objCmd.CommandText = strSql.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt3)


        ' The single placeholder row lets UnLocks select row 0 of DataGridView3 even when no
        ' locations exist.
        If mydt3.Rows.Count <= 0 Then
            Dim tt As DataRow = mydt3.NewRow
            tt.Item("G3D") = "DL"
            tt.Item("G3據點代號") = ""
            tt.Item("G3據點名稱") = ""
            mydt3.Rows.Add(tt)
        End If
        DataGridView3.DataSource = mydt3
        With DataGridView3
            .Columns(Co3D).HeaderText = "刪"
            .Columns(Co3據點代號).HeaderText = "據點代號"
            .Columns(Co3據點名稱).HeaderText = "據點名稱"

            fw_gridhand(DataGridView3)

            .RowHeadersWidth = 25
            ' W6 is one sixth of the grid width. For a 300-pixel grid, W6 is 50 and the name
            ' column is set to 50 × 1.8 = 90.
            Dim W6 As Short = RoundS(DataGridView3.Width / 6, 0)
            .Columns(Co3D).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co3據點代號).Visible = False
            .Columns(Co3據點名稱).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co3據點名稱).Width = W6 * 1.8

            Dim i As Integer
            For i = 0 To DataGridView3.Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        End With


    End Sub

    ''' <summary>
    ''' Loads the customer types linked to the current key from TBA163, joined to TBA011PrTy for
    ''' their names. An empty result gets the same placeholder row as the other detail grids.
    ''' </summary>
    Private Sub ShowGrid4()
        Dim strSql As New System.Text.StringBuilder
        strSql.AppendLine("select 'DL' as G4D,a.C01 as G4顧客身份代號,b.C01 as G4顧客身份名稱")
        ' The inner join means a TBA163 code that is missing from TBA011PrTy is not shown.
        strSql.AppendLine("from (TBA163 as a inner join TBA011PrTy as b on a.C01=b.A01)")
        strSql.AppendLine(String.Format("where a.A01={0}", SqlInsert(TxtA01.Text.Trim)))
        strSql.AppendLine("order by a.C01")


        mydt4.Clear()
        AdoConn1.objCmd.CommandText = strSql.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt4)


        If mydt4.Rows.Count <= 0 Then
            Dim tt As DataRow = mydt4.NewRow
            tt.Item("G4D") = "DL"
            tt.Item("G4顧客身份代號") = ""
            tt.Item("G4顧客身份名稱") = ""
            mydt4.Rows.Add(tt)
        End If
        DataGridView4.DataSource = mydt4
        With DataGridView4
            .Columns(Co4D).HeaderText = "刪"
            .Columns(Co4顧客身份代號).HeaderText = "顧客身份代號"
            .Columns(Co4顧客身份名稱).HeaderText = "顧客身份"
            fw_gridhand(DataGridView4)

            .RowHeadersWidth = 25
            Dim W6 As Short = RoundS(DataGridView4.Width / 6, 0)
            .Columns(Co4D).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co4顧客身份代號).Visible = False
            .Columns(Co4顧客身份名稱).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co4顧客身份名稱).Width = W6 * 1.8

            Dim i As Integer
            For i = 0 To DataGridView4.Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        End With


    End Sub

    ''' <summary>
    ''' Loads the specific dates for the current key straight from TBA161, with no join. It sorts by
    ''' C01 and adds a placeholder row when the result is empty.
    ''' </summary>
    Private Sub ShowGrid5()
        Dim strSql As New System.Text.StringBuilder
        strSql.AppendLine("select 'DL' as G5D,C01 as G5指定日期")
        strSql.AppendLine("from TBA161")
        strSql.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text.Trim)))
        strSql.AppendLine("order by C01")

        mydt5.Clear()
        AdoConn1.objCmd.CommandText = strSql.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt5)


        If mydt5.Rows.Count <= 0 Then
            Dim tt As DataRow = mydt5.NewRow
            tt.Item("G5D") = "DL"
            tt.Item("G5指定日期") = ""
            mydt5.Rows.Add(tt)
        End If
        DataGridView5.DataSource = mydt5
        With DataGridView5
            .Columns(Co5D).HeaderText = "刪"
            .Columns(Co5指定日期).HeaderText = "指定日期"
            fw_gridhand(DataGridView5)

            .RowHeadersWidth = 25
            Dim W6 As Short = RoundS(DataGridView5.Width / 6, 0)
            .Columns(Co5D).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co5指定日期).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co5指定日期).Width = W6 * 1.8

            Dim i As Integer
            For i = 0 To DataGridView5.Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        End With


    End Sub

    ''' <summary>
    ''' Copies myRS.Current into the header controls and then reloads all five grids. When myRS has
    ''' no rows, the header boxes are blanked and the check boxes cleared. TxtCount is not cleared
    ''' in that case.
    ''' </summary>
    Public Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True)
        ' In the empty case TxtA01 becomes empty, so the grid queries below run with an empty key.
        If myRS.Count <= 0 Then
            TxtA01.Text = ""
            TxtC01.Text = ""
            TxtC02.Text = ""
            TxtC03.Text = ""
            CkC11.Checked = False
            ckC04.Checked = False
            ckC05.Checked = False
            ckC06.Checked = False
            ckC07.Checked = False
            ckC08.Checked = False
            ckC09.Checked = False
            ckC10.Checked = False
        Else
            ' Appending "" turns a null field into an empty string before Fun_App10.Trim, so a
            ' null column shows as a blank box.
            TxtA01.Text = Fun_App10.Trim(myRS.Current("A01") & "")
            TxtC01.Text = Fun_App10.Trim(myRS.Current("C01") & "")
            TxtC02.Text = Fun_App10.Trim(myRS.Current("C02") & "")
            TxtC03.Text = Fun_App10.Trim(myRS.Current("C03") & "")
            ' Each check box is ticked only when its trimmed field is exactly "Y". Any other
            ' value, including "y", empty or null, leaves it unticked.
            If Fun_App10.Trim(myRS.Current("C11") & "") = "Y" Then
                CkC11.Checked = True
            Else
                CkC11.Checked = False
            End If
            If Fun_App10.Trim(myRS.Current("C04") & "") = "Y" Then
                ckC04.Checked = True
            Else
                ckC04.Checked = False
            End If
            If Fun_App10.Trim(myRS.Current("C05") & "") = "Y" Then
                ckC05.Checked = True
            Else
                ckC05.Checked = False
            End If
            If Fun_App10.Trim(myRS.Current("C06") & "") = "Y" Then
                ckC06.Checked = True
            Else
                ckC06.Checked = False
            End If
            If Fun_App10.Trim(myRS.Current("C07") & "") = "Y" Then
                ckC07.Checked = True
            Else
                ckC07.Checked = False
            End If
            If Fun_App10.Trim(myRS.Current("C08") & "") = "Y" Then
                ckC08.Checked = True
            Else
                ckC08.Checked = False
            End If
            If Fun_App10.Trim(myRS.Current("C09") & "") = "Y" Then
                ckC09.Checked = True
            Else
                ckC09.Checked = False
            End If
            If Fun_App10.Trim(myRS.Current("C10") & "") = "Y" Then
                ckC10.Checked = True
            Else
                ckC10.Checked = False
            End If
        End If
        ' The grids are loaded after TxtA01 is set, because every ShowGrid query reads its key
        ' from TxtA01.
        ShowGrid1()
        ShowGrid2()
        ShowGrid3()
        ShowGrid4()
        ShowGrid5()
    End Sub
    ''' <summary>
    ''' Switches the toolbar between browse mode (bVal True) and edit mode (bVal False). For
    ''' example, SetButtons2(False) disables navigation, hides
    ''' Add/Edit/Delete/Help/Close/Input/Output, and shows only Cancel and Update.
    ''' </summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, _
        Optional ByVal WithQuest As Boolean = False, _
        Optional ByVal WithSelect As Boolean = False, _
        Optional ByVal WithReport As Boolean = False)

        'Control Move buttons when change status
        cmdFirst.Enabled = bVal
        cmdPrevious.Enabled = bVal
        cmdNext.Enabled = bVal
        cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal
        cmdEdit.Visible = bVal
        cmdCancel.Visible = Not bVal
        cmdUpdate.Visible = Not bVal
        cmdDelete.Visible = bVal
        cmdHelp.Visible = bVal
        ' CSelect and Cquest appear only when their flag is passed and the form is in browse mode.
        ' Without the flag they stay hidden in both modes.
        If WithSelect Then
            CSelect.Visible = bVal
        Else
            CSelect.Visible = False
        End If
        If WithQuest Then
            Cquest.Visible = bVal
        Else
            Cquest.Visible = False
        End If
        cmdClose.Visible = bVal
        cmdInput.Visible = bVal
        cmdOutput.Visible = bVal
    End Sub


    ''' <summary>
    ''' Closing goes through the normal Form.Close path, so any FormClosing handlers on this form
    ''' still run.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
