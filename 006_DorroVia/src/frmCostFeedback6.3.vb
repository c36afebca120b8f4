' Loads and edits one record keyed by TxtA01: text boxes and Y/N check boxes filled from myRS,
' plus five grids of child rows read from TBA164, TBA165, TBA162, TBA163 and TBA161. Both
' subShowData and cmdAdd_Click fill the header controls first and then call ShowGrid1 through
' ShowGrid5. Each ShowGrid clears its own DataTable (mydt2, mydt6, mydt3, mydt4, mydt5), refills
' it through the shared AdoConn1 command and adapter, and binds it to a grid. When a query returns
' nothing, each ShowGrid adds one placeholder row, and UnLocks relies on that because it selects a
' cell in row 0 of four grids. cmdAdd_Click then switches the form to editing with UnLocks and
' SetButtons2(False, ...).
Partial Public Class frmCostFeedback6
    Inherits System.Windows.Forms.Form

    Private Sub UnLocks()
        ''***************************************
        TxtC01.BackColor = UnLockColor
        TxtC02.BackColor = SelectColor
        TxtC03.BackColor = SelectColor

        TxtC01.ReadOnly = False
        TxtC02.ReadOnly = False
        TxtC03.ReadOnly = False

        CkC11.Enabled = True
        ckC04.Enabled = True
        ckC05.Enabled = True
        ckC06.Enabled = True
        ckC07.Enabled = True
        ckC08.Enabled = True
        ckC09.Enabled = True
        ckC10.Enabled = True

        ''設定Focus
        DataGridView1.ReadOnly = False
        ' Column 2 is the fixed category label written by the SQL literal and column 4 is the name
        ' joined in from TBA011 or TBA013, so neither is a field of TBA164 itself.
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(4).ReadOnly = True


        ' Column 0 carries the 'DL' value every query selects under the header 刪.
        DataGridView1.Columns(0).Visible = True
        ' Focus is called on each grid in turn, so after the last call in this method the keyboard
        ' focus ends on DataGridView2.
        DataGridView1.Focus()
        DataGridView1.ClearSelection()
        ' Cell (4,0) is the item name in the first row; on an empty record it is the placeholder
        ' row added by ShowGrid1, so row 0 exists whenever ShowGrid1 ran first.
        DataGridView1(4, 0).Selected = True
        DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.White
        DataGridView1.Columns(4).DefaultCellStyle.SelectionBackColor = SelectColor


        DataGridView3.ReadOnly = False
        ' Column 2 here is the outlet name from TBA106; the code in column 1 is hidden by
        ' ShowGrid3.
        DataGridView3.Columns(2).ReadOnly = True

        DataGridView3.Columns(0).Visible = True
        DataGridView3.Focus()
        DataGridView3.ClearSelection()
        DataGridView3(2, 0).Selected = True
        DataGridView3.Columns(2).DefaultCellStyle.SelectionBackColor = SelectColor

        DataGridView4.ReadOnly = False
        DataGridView4.Columns(2).ReadOnly = True

        DataGridView4.Columns(0).Visible = True
        DataGridView4.Focus()
        DataGridView4.ClearSelection()
        DataGridView4(2, 0).Selected = True
        DataGridView4.Columns(2).DefaultCellStyle.SelectionBackColor = SelectColor


        DataGridView5.ReadOnly = False
        ' In DataGridView5 column 1 is the date itself, so after this only column 0 of that grid
        ' accepts input.
        DataGridView5.Columns(1).ReadOnly = True

        DataGridView5.Columns(0).Visible = True
        DataGridView5.Focus()
        DataGridView5.ClearSelection()
        DataGridView5(1, 0).Selected = True
        DataGridView5.Columns(1).DefaultCellStyle.SelectionBackColor = SelectColor

        DataGridView2.ReadOnly = False
        DataGridView2.Focus()
        DataGridView2.ClearSelection()

        ' Columns 6, 9 and Co2贈品三 hold the gift names supplied by the TBA011 left joins in
        ' ShowGrid2, not fields of TBA165.
        DataGridView2.Columns(6).ReadOnly = True
        DataGridView2.Columns(9).ReadOnly = True
        DataGridView2.Columns(Co2贈品三).ReadOnly = True


    End Sub


    ''' <summary>
    ''' Lists the record's TBA164 rows with one UNION ALL query: rows with C01 'A' take their name
    ''' from TBA011 and the label 商品, rows with C01 'B' take it from TBA013 and the label 商品分類. Both
    ''' halves use inner joins, so a row with any other C01, or whose C02 has no match in its lookup
    ''' table, does not appear.
    ''' </summary>
    Private Sub ShowGrid1()
        Dim myWidth As Short
        Dim vaData As New System.Text.StringBuilder
        '******************************************
        'TBA164 商品
        vaData.AppendLine("select 'DL' as G1D,")
        vaData.AppendLine("a.C01 as G1類別代號,")
        vaData.AppendLine("'商品' as G1類別名稱,")
        vaData.AppendLine("a.C02 as G1項目代號,")
        vaData.AppendLine("b.C01 as G1項目名稱,")
        vaData.AppendLine("a.C03 as G1組合數量,")
        vaData.AppendLine(Ft_IIF_Isnull("a.C05", "''") & " as G1紅藍標")
        vaData.AppendLine("from (TBA164 as a inner join TBA011 as b on a.C02=b.A01)")
        ' The key is taken from the trimmed TxtA01 through SqlInsert and spliced into the text, so
        ' TxtA01 must already hold the record's key when this runs.
        vaData.AppendLine(String.Format("where a.A01={0}", SqlInsert(TxtA01.Text.Trim, False)))
        vaData.AppendLine("and a.C01='A'")

        vaData.AppendLine("Union ALL")

        'TBA164 商品分類
        vaData.AppendLine("select 'DL' as G1D,")
        vaData.AppendLine("a.C01 as G1類別代號,")
        vaData.AppendLine("'商品分類' as G1類別名稱,")
        vaData.AppendLine("a.C02 as G1項目代號,")
        vaData.AppendLine("b.C01 as G1項目名稱,")
        vaData.AppendLine("a.C03 as G1組合數量,")
        vaData.AppendLine(Ft_IIF_Isnull("a.C05", "''") & " as G1紅藍標")
        vaData.AppendLine("from (TBA164 as a inner join TBA013 as b on a.C02=b.A01)")
        vaData.AppendLine(String.Format("where a.A01={0}", SqlInsert(TxtA01.Text.Trim, False)))
        vaData.AppendLine("and a.C01='B'")

        ' These are ordinal positions: rows sort by G1類別代號 and then by G1項目代號, so all 'A' rows
        ' come before 'B' rows, each group ordered by item code.
        vaData.AppendLine("order by 2,4")


        '******************************************
        mydt2.Clear()
        ' AdoConn1's single command and adapter are shared by all five ShowGrid methods, each
        ' overwriting CommandText, so the loads must run one after another.
        AdoConn1.objCmd.CommandText = vaData.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)
        ' With no rows, one blank row with zero quantity is added so the grid always has a row 0
        ' for UnLocks to select and for the user to type into.
        If mydt2.Rows.Count <= 0 Then
            Dim mR As DataRow
            mR = mydt2.NewRow
            mR("G1D") = "DL"
            mR("G1類別代號") = ""
            mR("G1類別名稱") = ""
            mR("G1項目代號") = ""
            mR("G1項目名稱") = ""
            mR("G1組合數量") = 0
            mR("G1紅藍標") = ""
            mydt2.Rows.Add(mR)
        End If
        DataGridView1.DataSource = mydt2
        With DataGridView1
            .Columns(0).HeaderText = "刪"
            .Columns(1).HeaderText = "類別代號"
            .Columns(2).HeaderText = "類別名稱"

            Select Case my商品_分類
                Case "B"
                    .Columns(3).HeaderText = "商品代號"
                    .Columns(4).HeaderText = "商品名稱"
                Case "D"
                    .Columns(3).HeaderText = "商品代號"
                    .Columns(4).HeaderText = "商品名稱"
                Case "C"
                    .Columns(3).HeaderText = "商品分類代號"
                    .Columns(4).HeaderText = "商品分類名稱"
                Case "E"
                    .Columns(3).HeaderText = "商品分類代號"
                    .Columns(4).HeaderText = "商品分類名稱"
            End Select
            .Columns(5).HeaderText = "組合數量"
            .Columns(6).HeaderText = "紅藍標"

            ' B and C hide the 紅藍標 column and keep the quantity; D and E hide the quantity and
            ' keep 紅藍標.
            Select Case my商品_分類
                Case "B", "C"
                    .Columns(6).Visible = False
                    .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(5).Width = myWidth * 1.8
                Case "D", "E"
                    .Columns(5).Visible = False
            End Select
            Call fw_gridhand(DataGridView1)

            .RowHeadersWidth = 25
            myWidth = RoundS(DataGridView1.Width / 6, 0)
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            ' The category code, label and item code are hidden, leaving the 刪 column, the item
            ' name and whichever of quantity or 紅藍標 the switch above kept.
            .Columns(1).Visible = False
            .Columns(3).Visible = False
            .Columns(2).Visible = False

            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).Width = myWidth * 1.8

            ' Sorting is turned off on every column, so the grid keeps the SQL order; only column
            ' 5, the combined quantity, gets PubNumericGrid and centered text.
            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case i
                    Case 5
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select
            Next
        End With
    End Sub


    ''' <summary>
    ''' Loads the record's TBA165 tiers ordered by quantity C01, each with a discount basis, type
    ''' and amount, up to three gifts with quantities, the lowest-price flag and the red and blue
    ''' label counts. The three left joins to TBA011 only supply gift names, so a tier with an empty
    ''' or unmatched gift code still appears, with a null name.
    ''' </summary>
    Private Sub ShowGrid2()
        Dim myWidth As Short
        Dim vaData As New System.Text.StringBuilder
        '******************************************
        vaData.AppendLine("select 'DL' as G2D,a.C01 as G2數量,a.C03 as G2折扣依據,a.C02 as G2折扣類型,a.C04 as G2金額折數,")
        vaData.AppendLine("a.C05 as G2贈品一代號,b.C01 as G2贈品一,a.C06 as G2數量1,")
        vaData.AppendLine("a.C07 as G2贈品二代號,c.C01 as G2贈品二,a.C08 as G2數量2,")
        vaData.AppendLine("a.C09 as G2贈品三代號,d.C01 as G2贈品三,a.C10 as G2數量3")
        vaData.AppendLine(",a.C17 as G2最低贈品")
        vaData.AppendLine(",a.C19 as G2紅標數,a.C20 as G2藍標數")
        vaData.AppendLine("from (((TBA165 as a left join TBA011 as b on a.C05=b.A01)")
        vaData.AppendLine("left join TBA011 as c on a.C07=c.A01)")
        vaData.AppendLine("left join TBA011 as d on a.C09=d.A01)")
        vaData.AppendLine(String.Format("where a.A01={0}", SqlInsert(TxtA01.Text.Trim, False)))
        vaData.AppendLine("order by a.C01")
        '******************************************
        mydt6.Clear()
        AdoConn1.objCmd.CommandText = vaData.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt6)
        ' The placeholder tier has zero quantities and amount, empty gift codes and names, and
        ' G2最低贈品 set to 'N'.
        If mydt6.Rows.Count <= 0 Then
            Dim mR As DataRow
            mR = mydt6.NewRow
            mR("G2D") = "DL"
            mR("G2數量") = 0
            mR("G2折扣類型") = ""
            mR("G2折扣依據") = ""
            mR("G2金額折數") = 0

            mR("G2贈品一代號") = ""
            mR("G2贈品一") = ""
            mR("G2數量1") = 0

            mR("G2贈品二代號") = ""
            mR("G2贈品二") = ""
            mR("G2數量2") = 0

            mR("G2贈品三代號") = ""
            mR("G2贈品三") = ""
            mR("G2數量3") = 0
            mR("G2最低贈品") = "N"
            mR("G2紅標數") = 0
            mR("G2藍標數") = 0
            mydt6.Rows.Add(mR)
        End If
        DataGridView2.DataSource = mydt6
        With DataGridView2
            .Columns(0).HeaderText = "刪"
            .Columns(1).HeaderText = "銷售數量"
            .Columns(2).HeaderText = "折扣依據"
            .Columns(3).HeaderText = "折扣類型"
            .Columns(4).HeaderText = "金額/折數"
            .Columns(5).HeaderText = "贈品一代號"
            .Columns(6).HeaderText = "贈品一"
            .Columns(7).HeaderText = "數量一"
            .Columns(8).HeaderText = "贈品二代號"
            .Columns(9).HeaderText = "贈品二"
            .Columns(Co2數量2).HeaderText = "數量二"
            .Columns(Co2贈品三代號).HeaderText = "贈品三代號"
            .Columns(Co2贈品三).HeaderText = "贈品三"
            .Columns(Co2數量3).HeaderText = "數量三"
            .Columns(Co2低價為贈品).HeaderText = "最低價為贈品"
            .Columns(Co2紅標數).HeaderText = "紅標數"
            .Columns(16).HeaderText = "藍標數"

            Call fw_gridhand(DataGridView2)

            .RowHeadersWidth = 25
            myWidth = RoundS(DataGridView1.Width / 6, 0)
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(5).Visible = False
            .Columns(8).Visible = False
            .Columns(Co2贈品三代號).Visible = False
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2贈品三).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2數量2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(Co2數量3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            ' When my_le贈品3 is False, the third gift's name and quantity are hidden as well; its
            ' code column is hidden in every case.
            If Not my_le贈品3 Then
                .Columns(Co2贈品三).Visible = False
                .Columns(Co2數量3).Visible = False
            End If
            If PuC791 = "C" Then  ''3/27改為最低價的不出來，都是銷售金額大於多少可以送什麼
                .Columns(Co2低價為贈品).Visible = False
            End If
            .Columns(Co2低價為贈品).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            ' B and C hide both label count columns; D and E leave them visible, which matches the
            ' 紅藍標 handling in ShowGrid1.
            Select Case my商品_分類
                Case "B", "C"
                    .Columns(Co2紅標數).Visible = False
                    .Columns(16).Visible = False
                Case "D", "E"
            End Select


            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case i
                    ' The indices follow the SELECT order: 1 is the sales quantity, 4 the amount
                    ' or discount, and 7, 10 and 13 the three gift quantities; 15 and 16 are the
                    ' red and blue counts, shown as whole numbers with separators, e.g. 12345 as
                    ' 12,345.
                    Case 1, 4, 7, 10, 13
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 15, 16
                        .Columns(i).DefaultCellStyle.Format = "##,##0"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select

            Next
        End With
    End Sub


    ''' <summary>
    ''' Loads the outlets linked to the record from TBA162, with names from TBA106, hides the code
    ''' column and adds one blank row when none exist.
    ''' </summary>
    Private Sub ShowGrid3()
        Dim myWidth As Short
        Dim vaData As New System.Text.StringBuilder
        '******************************************
        vaData.AppendLine("select 'DL' as G3D,a.C01 as G3據點代號,b.C01 as G3據點名稱")
        vaData.AppendLine("from (TBA162 as a inner join TBA106 as b on a.C01=b.A01)")
        vaData.AppendLine(String.Format("where a.A01={0}", SqlInsert(TxtA01.Text.Trim, False)))
        vaData.AppendLine("order by a.C01")
        '******************************************
        mydt3.Clear()
        AdoConn1.objCmd.CommandText = vaData.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt3)
        If mydt3.Rows.Count <= 0 Then
            Dim mR As DataRow
            mR = mydt3.NewRow
            mR("G3D") = "DL"
            mR("G3據點代號") = ""
            mR("G3據點名稱") = ""
            mydt3.Rows.Add(mR)
        End If
        DataGridView3.DataSource = mydt3
        With DataGridView3
            .Columns(0).HeaderText = "刪"
            .Columns(1).HeaderText = "據點代號"
            .Columns(2).HeaderText = "據點名稱"

            Call fw_gridhand(DataGridView3)

            .RowHeadersWidth = 25
            myWidth = RoundS(DataGridView3.Width / 6, 0)
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).Visible = False

            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).Width = myWidth * 1.8


            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub

    ''' <summary>
    ''' Loads the customer identity codes linked to the record from TBA163, named through
    ''' TBA011PrTy, hides the code and adds one blank row when none exist.
    ''' </summary>
    Private Sub ShowGrid4()
        Dim myWidth As Short
        Dim vaData As New System.Text.StringBuilder
        '******************************************
        vaData.AppendLine("select 'DL' as G4D,a.C01 as G4顧客身份代號,b.C01 as G4顧客身份名稱")
        vaData.AppendLine("from (TBA163 as a inner join TBA011PrTy as b on a.C01=b.A01)")
        vaData.AppendLine(String.Format("where a.A01={0}", SqlInsert(TxtA01.Text.Trim, False)))
        vaData.AppendLine("order by a.C01")
        '******************************************
        mydt4.Clear()
        AdoConn1.objCmd.CommandText = vaData.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt4)
        If mydt4.Rows.Count <= 0 Then
            Dim mR As DataRow
            mR = mydt4.NewRow
            mR("G4D") = "DL"
            mR("G4顧客身份代號") = ""
            mR("G4顧客身份名稱") = ""
            mydt4.Rows.Add(mR)
        End If
        DataGridView4.DataSource = mydt4
        With DataGridView4
            .Columns(0).HeaderText = "刪"
            .Columns(1).HeaderText = "顧客身份代號"
            .Columns(2).HeaderText = "顧客身份"

            Call fw_gridhand(DataGridView4)

            .RowHeadersWidth = 25
            myWidth = RoundS(DataGridView4.Width / 6, 0)
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).Visible = False

            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).Width = myWidth * 1.8


            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub


    ''' <summary>
    ''' Loads the record's dates straight from TBA161 with no join, sorted by C01, and adds a row
    ''' with an empty date when none exist.
    ''' </summary>
    Private Sub ShowGrid5()
        Dim myWidth As Short
        Dim vaData As New System.Text.StringBuilder
        '******************************************
        vaData.AppendLine("select 'DL' as G5D,C01 as G5指定日期")
        vaData.AppendLine("from TBA161")
        vaData.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text.Trim, False)))
        vaData.AppendLine("order by C01")
        '******************************************
        mydt5.Clear()
        AdoConn1.objCmd.CommandText = vaData.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt5)
        If mydt5.Rows.Count <= 0 Then
            Dim mR As DataRow
            mR = mydt5.NewRow
            mR("G5D") = "DL"
            mR("G5指定日期") = ""
            mydt5.Rows.Add(mR)
        End If
        DataGridView5.DataSource = mydt5
        With DataGridView5
            .Columns(0).HeaderText = "刪"
            .Columns(1).HeaderText = "指定日期"

            Call fw_gridhand(DataGridView5)

            .RowHeadersWidth = 25
            myWidth = RoundS(DataGridView5.Width / 6, 0)
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).Width = myWidth * 1.8


            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub


    ''' <summary>
    ''' Copies the current myRS row into the header controls, or blanks them all when myRS has no
    ''' rows. It then always reloads the five grids for whatever TxtA01 now holds, including a blank
    ''' key.
    ''' </summary>
    Public Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True)
        ''Cursor位置於空的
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
            ' Concatenating with "" turns a null field into an empty string before Trim, so null
            ' values show as blank text.
            TxtA01.Text = Trim(myRS.Current("A01") & "")
            TxtC01.Text = Trim(myRS.Current("C01") & "")
            TxtC02.Text = Trim(myRS.Current("C02") & "")
            TxtC03.Text = Trim(myRS.Current("C03") & "")
            ' Each check box is ticked only when its trimmed field equals "Y"; any other value,
            ' including null or "N", leaves it unticked.
            If Trim(myRS.Current("C11") & "") = "Y" Then
                CkC11.Checked = True
            Else
                CkC11.Checked = False
            End If
            If Trim(myRS.Current("C04") & "") = "Y" Then
                ckC04.Checked = True
            Else
                ckC04.Checked = False
            End If
            If Trim(myRS.Current("C05") & "") = "Y" Then
                ckC05.Checked = True
            Else
                ckC05.Checked = False
            End If
            If Trim(myRS.Current("C06") & "") = "Y" Then
                ckC06.Checked = True
            Else
                ckC06.Checked = False
            End If
            If Trim(myRS.Current("C07") & "") = "Y" Then
                ckC07.Checked = True
            Else
                ckC07.Checked = False
            End If
            If Trim(myRS.Current("C08") & "") = "Y" Then
                ckC08.Checked = True
            Else
                ckC08.Checked = False
            End If
            If Trim(myRS.Current("C09") & "") = "Y" Then
                ckC09.Checked = True
            Else
                ckC09.Checked = False
            End If
            If Trim(myRS.Current("C10") & "") = "Y" Then
                ckC10.Checked = True
            Else
                ckC10.Checked = False
            End If

        End If

        ' The grids load after TxtA01 is set because every grid query filters on its text.
        Call ShowGrid1()
        Call ShowGrid2()
        Call ShowGrid3()
        Call ShowGrid4()
        Call ShowGrid5()


    End Sub

    ''' <summary>
    ''' With bVal True the form is in browse mode: navigation is enabled, the Add, Edit, Delete,
    ''' Help, Close, Input and Output buttons show, and Cancel and Update are hidden; False reverses
    ''' each of these. CSelect and Cquest show only when both their own flag and bVal are True.
    ''' </summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        'Recordset 指標
        cmdFirst.Enabled = bVal
        cmdPrevious.Enabled = bVal
        cmdNext.Enabled = bVal
        cmdLast.Enabled = bVal
        '資料的動作 : 新增 / 修改 / 取消 / 更新 / 刪除 / Requery
        cmdAdd.Visible = bVal
        cmdEdit.Visible = bVal
        cmdCancel.Visible = Not bVal
        cmdUpdate.Visible = Not bVal
        cmdDelete.Visible = bVal
        cmdHelp.Visible = bVal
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


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try

            ' The new key from fw("自動編號") must be in TxtA01 before the ShowGrid calls, since each
            ' grid queries by it; where no child rows exist under that key, each grid gets its
            ' placeholder row.
            TxtA01.Text = fw("自動編號")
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

            ' myDataFlag is 1 while the add is in progress; the Catch sets it back to 0 if any
            ' step fails.
            myDataFlag = 1
            Call ShowGrid1()
            Call ShowGrid2()
            Call ShowGrid3()
            Call ShowGrid4()
            Call ShowGrid5()

            ' UnLocks follows the grid loads because it selects cells in row 0 of the tables those
            ' loads fill.
            Call UnLocks()

            leC01Auto = True

            ' Navigation is disabled and Cancel and Update are shown; Cquest.Visible takes bVal,
            ' so Cquest is hidden here like CSelect.
            SetButtons2(False, True, False, False)
        Catch ex As Exception
            myDataFlag = 0
            Call ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

End Class
