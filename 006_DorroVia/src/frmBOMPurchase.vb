' Expands one item's bill of materials into a list of materials to buy, lets the user edit
' vendors, prices and quantities, and can turn the list into purchase orders. gHelp stores the
' item code, quantity, warehouse and stock option in the form's fields and opens the form modally.
' The Load handler calls ShowGrid, which fills a work table through the recursive pri_AddFiles. It
' then sums that table per material and joins item, unit, stock and vendor data into mydt, which
' DataGridView1 shows. Grid button clicks change mydt rows in place, and btnOut2 reads mydt back
' inside one transaction on AdoConn1 to create the orders.
Imports EZTSlogic
Public Class frmBOMPurchase

    ''' <summary>
    ''' Top-level item code, read by the Load caption and by ShowGrid as the root of the BOM walk.
    ''' </summary>
    Private my料號 As String = ""
    ''' <summary>
    ''' Top-level quantity, kept as text and multiplied by each child's standard usage in
    ''' pri_AddFiles.
    ''' </summary>
    Private my需求量 As String = "1"
    ''' <summary>
    ''' Warehouse used for stock lookups, and forced into ComboC09 when converting to purchase
    ''' orders.
    ''' </summary>
    Public myWH As String = ""
    ''' <summary>
    ''' When True, both the BOM walk and this-purchase quantity subtract existing stock and open
    ''' purchases; when False, the full requirement is bought.
    ''' </summary>
    Private myleInvPur As Boolean = True
    ''' <summary>
    ''' Rows shown in the grid; click handlers and the conversion index it by grid row position.
    ''' </summary>
    Private mydt As New DataTable

    ''' <summary>
    ''' Returns True once the modal form closes and False if an exception is raised before that. The
    ''' caller's values are copied into fields first, because the Load event that runs inside
    ''' ShowDialog reads them.
    ''' </summary>
    Public Function gHelp(ByVal by料號 As String, ByVal by需求量 As String,
                          ByVal byWHID As String, ByVal byleInvPur As Boolean) As Boolean
        Try
            my料號 = by料號
            my需求量 = by需求量
            myWH = byWHID
            myleInvPur = byleInvPur
            ' A quantity of zero or below falls back to 1, so "0" or "-3" still yields a preview
            ' for one unit.
            If CDBL_X(by需求量) <= 0 Then
                my需求量 = "1"
            End If
            Me.ShowDialog()
            gHelp = True
        Catch ex As Exception
            Return (False)
        End Try
    End Function

    Private Sub frmBOMPurchase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form name in brackets is put before the caption only when titletype is set.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & "整批需求採購"
        Me.Icon = AppFromIcon()

        Try
            Dim strSql As String = ""
            Dim myName As String = ""

            ' Reads the item's name column C01 from TBA011 for the caption line.
            strSql = " select C01 from TBA011 "
            strSql += String.Format(" where A01={0}", Fun_Days.SqlInsert(my料號))
            myName = AdoConn1.GetData(AdoConn1, strSql)
            ' The caption states the same formula that ShowGrid uses for 本次採購, so both must follow
            ' myleInvPur.
            If myleInvPur Then
                TxtC04L2.Text = "【" & myName.Trim & "】加工數量:" & my需求量 & "，材料採購如下:(本次採購 = 需求量 減 現有庫存 減 採購未到)"
            Else
                TxtC04L2.Text = "【" & myName.Trim & "】加工數量:" & my需求量 & "，材料採購如下:(本次採購 = 需求量)"
            End If

            ComboLists(ComboC09, fun_ComboWarehouseTSQL(""),
                       "")

            ' Defaults to PuWarehouse here; btnToPruchase later replaces it with myWH and locks
            ' it.
            ComboC09.SelectedValue = PuWarehouse

            TextBoxday.Text = Cdays()
            TextBoxday.Refresh()

            TextBoxday.BackColor = SelectColor
            TxtC08.BackColor = SelectColor

            ' Any error inside ShowGrid is shown by ShowGrid's own handler; Load's handler covers
            ' only the steps above.
            ShowGrid()

        Catch ex As Exception
            MsgBox_fw(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Builds AB_210417 (one row per material and BOM path), sums it into AB_210417_OK with
    ''' descriptive columns, loads the result into mydt, then formats the grid. Both work tables are
    ''' dropped in Finally, so they exist only during this call.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal load_db As Boolean = True)
        Dim strSql As String = ""

        Dim sb_SQL As New Text.StringBuilder()

        Try
            sb_SQL.Clear()
            ' Drops leftovers of both work tables first, so a run that stopped early does not make
            ' the create below fail.
            sb_SQL.AppendLine("drop table " & Ft_Tb("AB_210417"))
            sb_SQL.AppendLine("drop table " & Ft_Tb("AB_210417_OK"))
            Exec_Sql(AdoConn1, sb_SQL)

            sb_SQL.Clear()

            ' pri_createTemp hands back its error text through strSql; raising it sends that text
            ' to the catch block's message box.
            If pri_createTemp(strSql) Then
            Else
                Err.Description = strSql
                Err.Raise(1)
            End If

            '取得所有下階材料
            pri_AddFiles(myWH, my料號, "", my需求量, myleInvPur, sb_SQL, AdoConn1)

            ' An empty builder means the walk produced no insert, for example when the item has no
            ' child rows in TBA167, so there is nothing to preview.
            If sb_SQL.Length <= 0 Then
                Err.Description = "無設定相關子料設定,無法採購預覽."
                Err.Raise(1)
            Else
                ' All collected insert statements run together here, after the whole recursion has
                ' finished.
                Exec_SqlMSAC(AdoConn1, sb_SQL)
            End If

            sb_SQL.Clear()
            ' SELECT INTO creates AB_210417_OK. Demand is summed per code, so a material reached
            ' through two BOM paths needing 4 and 6 appears once with 10.
            sb_SQL.AppendLine("select")
            sb_SQL.AppendLine(Ft_ImageCol() & " as G2Image")
            sb_SQL.AppendLine(",a.代碼")
            sb_SQL.AppendLine(",b.C01 as 名稱")
            sb_SQL.AppendLine(",a.需求量")
            ' Missing stock or pending-purchase rows become 0, so the subtraction below never
            ' meets a null.
            sb_SQL.AppendLine("," & Ft_IIF_Isnull("d.C01", "0") & " as 現有庫存")
            sb_SQL.AppendLine("," & Ft_IIF_Isnull("d.C04", "0") & " as 採購未到")

            ' One vendor is picked per material. On Access it is the smallest vendor code in
            ' TBA006Item; otherwise it is the first row ordered by y.C01, which the vendor picker
            ' below reads as the purchase price.
            If AdoConn1.PubDBType = "ACCESS" Then

                sb_SQL.AppendLine(",(select min(y.A01) as A01 from TBA006Item y where y.A02 = a.代碼) " & _
                  "as 廠商代碼")
            Else
                sb_SQL.AppendLine(",(select top 1 y.A01 from TBA006Item y where y.A02 = a.代碼 " & _
                                  "order by y.C01 ) as 廠商代碼")
            End If

            sb_SQL.AppendLine(",b.C05 as 進貨價")
            sb_SQL.AppendLine(",c.C01 as 單位")
            ' The vendor count later decides whether the 廠商數量 cell becomes a button and opens the
            ' vendor list.
            sb_SQL.AppendLine(",(select count(*) from TBA006Item y where y.A02 = a.代碼) as 廠商數量")

            ' The nested parentheses follow Access join syntax. The inner join to TBA011 drops any
            ' code missing from the item master.
            sb_SQL.AppendLine(String.Format(" into {0} from ((( (select 代碼,sum(需求量) as 需求量 from {1} group by 代碼) a ", Ft_Tb("AB_210417_OK"), Ft_Tb("AB_210417")))
            sb_SQL.AppendLine("inner join TBA011 b on a.代碼=b.A01)")
            sb_SQL.AppendLine("left join TBA105 c on b.C07=c.A01)")
            sb_SQL.AppendLine("left join " & Ft_TBB5_A01C01(myWH) & " d on a.代碼=d.A01)")

            AdoConn1.objCmd.CommandText = sb_SQL.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            sb_SQL.Clear()
            ' Column order here must match the col* index fields: G2Image 0, 代碼 1, 名稱 2, 需求量 3,
            ' 現有庫存 4, 採購未到 5, 進貨廠商代碼 6, 進貨廠商 7, 進貨價 8, 本次採購 9, 單位 10, 廠商數量 11.
            sb_SQL.AppendLine("select G2Image,rtrim(代碼) as 代碼,名稱,需求量")
            sb_SQL.AppendLine(",現有庫存,採購未到,廠商代碼 as 進貨廠商代碼,b.C01 as 進貨廠商,進貨價")
            ' With stock counted, demand 10, stock 4 and pending 3 give 3; without it the result
            ' is 10.
            If myleInvPur Then
                sb_SQL.AppendLine(",a.需求量-a.現有庫存-a.採購未到 as 本次採購")
            Else
                sb_SQL.AppendLine(",a.需求量 as 本次採購")
            End If
            sb_SQL.AppendLine(",單位,廠商數量")
            sb_SQL.AppendLine(String.Format("from {0} a left join TBA006 b on a.廠商代碼 =b.A01", Ft_Tb("AB_210417_OK")))

            AdoConn1.objCmd.CommandText = sb_SQL.ToString

            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd

            AdoConn1.objAdapt.Fill(mydt)

            '處理負號 
            For li_i As Integer = 0 To mydt.Rows.Count - 1
                ' A negative result becomes 0. For example, demand 5 and stock 8 give -3, which is
                ' shown as 0 and skipped at conversion.
                If CDBL_X(mydt.Rows(li_i)("本次採購")) < 0 Then
                    mydt.Rows(li_i)("本次採購") = 0
                End If
            Next

            ' Rows can't be sorted (SortMode is set below), so grid row indexes stay equal to mydt
            ' row indexes, which the click handler relies on.
            DataGridView1.DataSource = mydt
            DataGridView1.Refresh()

            With DataGridView1
                .RowHeadersWidth = 25

                .Columns("G2Image").HeaderText = "圖片"

                .Columns("進貨廠商代碼").Visible = False
                '若有設圖片則才看圖片
                For I As Integer = 0 To .ColumnCount - 1
                    .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
                    Select Case I
                        Case col圖片
                            If PubItemImageShow Then
                                .Columns("G2Image").Visible = True
                                .Columns("G2Image").Width = 60
                            Else
                                .Columns("G2Image").Visible = False
                            End If

                        Case col進貨廠商, col代碼, col名稱, col單位
                            .Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                            .Columns(I).ReadOnly = True

                        ' Only price and this-purchase quantity are editable and shown in
                        ' UnLockColor. The price column is visible only when PuUC06 is "Y".
                        Case col進貨價, col本次採購
                            .Columns(I).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                            .Columns(I).DefaultCellStyle.BackColor = UnLockColor
                            .Columns(I).DefaultCellStyle.SelectionBackColor = UnLockColor
                            .Columns(I).ReadOnly = False

                            If PuUC06 = "Y" Then
                                .Columns(col進貨價).Visible = True
                            Else
                                .Columns(col進貨價).Visible = False
                            End If
                        Case col進貨廠商代碼

                            .Columns(I).Visible = False

                        ' Remaining columns (demand, stock, pending, vendor count) are
                        ' right-aligned numbers and read-only.
                        Case Else
                            .Columns(I).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                            .Columns(I).ReadOnly = True

                    End Select

                Next
                If PubItemImageShow Then
                    grid_load_pic(DataGridView1, mydt, col圖片, 30, "代碼")
                End If
            End With
        Catch ex As Exception
            MsgBox_fw(Err.Description)

        Finally
            ' Runs on success and on failure; by now the results have already been copied into
            ' mydt.
            sb_SQL.Clear()
            sb_SQL.AppendLine("drop table " & Ft_Tb("AB_210417"))
            sb_SQL.AppendLine("drop table " & Ft_Tb("AB_210417_OK"))
            Exec_Sql(AdoConn1, sb_SQL)
        End Try
    End Sub

    ''' <summary>
    ''' Grid column indexes that must track the select order in ShowGrid; the click handler and grid
    ''' formatting switch on them.
    ''' </summary>
    Private col圖片 As Int16 = 0
    Dim col代碼 = 1
    Dim col名稱 = 2
    Dim col需求量 = 3
    Dim col現有庫存 As Int16 = 4
    Dim col採購未到 = 5
    Dim col進貨廠商代碼 = 6
    Dim col進貨廠商 = 7
    Dim col進貨價 As Int16 = 8
    Dim col本次採購 = 9
    Dim col單位 = 10
    Dim col廠商數量 = 11

    ''' <summary>
    ''' Recursive BOM walk for sItem with quantity by數量. For each child: if it has no children of
    ''' its own, usage × quantity is inserted for it. If it has children and stock is counted, stock
    ''' covering the need inserts the child itself, and a shortfall recurses with only the
    ''' shortfall. Otherwise it recurses with the full need. Example: parent 2, child X usage 3
    ''' gives need 6; with X stock 4 the walk recurses into X with 2.
    ''' </summary>
    Private Sub pri_AddFiles(ByVal by材料據點 As String, ByVal sItem As String, ByVal oItem As String,
                             ByVal by數量 As String, ByVal le計算庫存 As Boolean,
                        ByRef sb_SQL As Text.StringBuilder, ByRef DB As ClassDB)
        ' dt holds sItem's child rows; dt2 is refilled for each child only to learn whether that
        ' child has children of its own.
        Dim dt As New DataTable
        Dim strSql As String = ""
        Dim dt2 As New DataTable
        Dim sb_SQL_sc As New Text.StringBuilder()
        sb_SQL_sc.Clear()

        'QTY 母加工量
        'QTY1 子加工量

        sb_SQL_sc.AppendLine("select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位,d.C01 as 庫存,d.C03 as 採購量")
        ' TBA167 supplies parent A01, child A02 and standard usage C01; d adds the child's stock
        ' for warehouse by材料據點.
        sb_SQL_sc.AppendLine(" from (((TBA167 a left join TBA011 b on a.A02=b.A01)")
        sb_SQL_sc.AppendLine(" left join TBA105 as c on b.C07=c.A01)")
        sb_SQL_sc.AppendLine(" left join " & Ft_TBB5_A01C01(by材料據點) & " d on a.A02=d.A01)")
        sb_SQL_sc.AppendLine(String.Format(" where a.A01={0}", Fun_Days.SqlInsert(sItem)))

        '改用DB操作,減少連結DB次數
        DB.objCmd.CommandText = sb_SQL_sc.ToString
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(dt)

        ' With no child rows, a parent code in oItem means the parent–child row is read again and
        ' the child is inserted as a leaf; at the top level oItem is empty, so nothing is added.
        If dt.Rows.Count = 0 Then
            If oItem <> "" Then
                'A01:代碼,A02:子代碼,C01:標準用量
                dt2.Reset()
                ' The builder is cleared before every query because it is reused across queries in
                ' the same call.
                sb_SQL_sc.Clear()
                sb_SQL_sc.AppendLine("select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位,d.C01 as 庫存,d.C03 as 採購量")
                sb_SQL_sc.AppendLine(" from (((TBA167 a left join TBA011 b on a.A02=b.A01)")
                sb_SQL_sc.AppendLine(" left join TBA105 as c on b.C07=c.A01)")
                sb_SQL_sc.AppendLine(" left join " & Ft_TBB5_A01C01(by材料據點) & " d on a.A02=d.A01)")
                sb_SQL_sc.AppendLine(String.Format("where a.A01={0}", Fun_Days.SqlInsert(oItem)))
                sb_SQL_sc.AppendLine(String.Format("and a.A02={0}", Fun_Days.SqlInsert(sItem)))

                DB.objCmd.CommandText = sb_SQL_sc.ToString
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(dt2)

                ' Inserts are only appended to the caller's builder; ShowGrid runs them after the
                ' recursion ends.
                strSql = " insert into " &
                        Ft_Tb("AB_210417") &
                        " (代碼,需求量) values("
                strSql += String.Format("{0},", Fun_Days.SqlInsert(dt2.Rows(0)("A02")))
                strSql += String.Format("{0})", Fun_Days.SqlInsert(CDBL_X(dt2.Rows(0)("C01")) * CDBL_X(by數量), True))
                sb_SQL.AppendLine(strSql)
            End If
        Else
            For Each dataR As DataRow In dt.Rows
                ' A02:子代碼
                ' C01:標準用量

                dt2.Reset()
                ' Reset on dt2 just above clears both rows and columns, so each Fill starts from
                ' an empty table.
                sb_SQL_sc.Clear()

                sb_SQL_sc.AppendLine("select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位,d.C01 as 庫存,d.C03 as 採購量")
                sb_SQL_sc.AppendLine(" from (((TBA167 a left join TBA011 b on a.A02=b.A01)")
                sb_SQL_sc.AppendLine(" left join TBA105 as c on b.C07=c.A01)")
                sb_SQL_sc.AppendLine(" left join " & Ft_TBB5_A01C01(by材料據點) & " d on a.A02=d.A01)")
                sb_SQL_sc.AppendLine(String.Format("where a.A01={0}", Fun_Days.SqlInsert(dataR("A02"))))

                DB.objCmd.CommandText = sb_SQL_sc.ToString
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(dt2)

                ' A child with no children of its own is a purchasable leaf. For example, usage 5
                ' × quantity 2 inserts 10.
                If dt2.Rows.Count = 0 Then
                    strSql = " insert into " &
                            Ft_Tb("AB_210417") &
                            " (代碼,需求量) values("
                    strSql += String.Format("{0},", Fun_Days.SqlInsert(dataR("A02")))
                    strSql += String.Format("{0})", Fun_Days.SqlInsert(CDBL_X(dataR("C01")) * CDBL_X(by數量), True))
                    sb_SQL.AppendLine(strSql)
                Else
                    ' With stock counting off, the walk always descends past intermediate items to
                    ' their leaves.
                    If le計算庫存 Then
                        If (CDBL_X(dataR("庫存")) > 0) Then   ' 有庫存

                            ' Stock 7 against a need of 6 covers it, so the intermediate item is
                            ' listed for 6 instead of being expanded.
                            If CDBL_X(dataR("庫存")) >= CDBL_X(dataR("C01")) * CDBL_X(by數量) Then   ' 庫存>= 所需
                                strSql = " insert into " &
                                        Ft_Tb("AB_210417") &
                                        " (代碼,需求量) values("
                                strSql += String.Format("{0},", Fun_Days.SqlInsert(dataR("A02")))
                                strSql += String.Format("{0})", Fun_Days.SqlInsert(CDBL_X(dataR("C01")) * CDBL_X(by數量), True))

                                sb_SQL.AppendLine(strSql)
                            Else
                                ' 庫存 < 所需 則要找下一階
                                Dim myou As String = (CDBL_X(dataR("C01")) * CDBL_X(by數量)) - CDBL_X(dataR("庫存"))

                                ' The shortfall is passed down. For example, a need of 6 with
                                ' stock 4 recurses with "2", and the current parent is passed as
                                ' oItem.
                                pri_AddFiles(by材料據點, dataR("A02"), dataR("A01"),
                                             myou, le計算庫存, sb_SQL, DB)
                            End If
                        Else
                            ' Zero or negative stock counts as none, so the full need is expanded.
                            pri_AddFiles(by材料據點, dataR("A02"), dataR("A01"),
                                         (CDBL_X(dataR("C01")) * CDBL_X(by數量)).ToString, le計算庫存, sb_SQL, DB)
                        End If
                    Else
                        pri_AddFiles(by材料據點, dataR("A02"), dataR("A01"),
                                         (CDBL_X(dataR("C01")) * CDBL_X(by數量)).ToString, le計算庫存, sb_SQL, DB)
                    End If

                End If
            Next
        End If

        ' Both tables are local to this call level and are released before returning to the
        ' caller's loop.
        dt.Clone()
        dt.Dispose()

        dt2.Dispose()

    End Sub

    ''' <summary>
    ''' Creates AB_210417 with code and demand columns and returns False, with the database error in
    ''' referrMessage, if the create fails. AB_210417_OK is not created here because ShowGrid's
    ''' SELECT INTO makes it.
    ''' </summary>
    Private Function pri_createTemp(ByRef referrMessage As String) As Boolean
        Dim sb_MSSQL As New Text.StringBuilder()
        Dim myStr1 As String = ""

        referrMessage = ""

        Try
            sb_MSSQL.Clear()
            ' Demand is decimal(10,4) on MSSQL and double on the other engine; the two CREATE
            ' statements differ only in that column.
            Select Case PubDBType
                Case "MSSQL"
                    myStr1 = "  Create Table " & Ft_Tb("AB_210417")
                    myStr1 += " (代碼 char (26) Null, "
                    myStr1 += " 需求量 decimal (10,4) Null, "
                    myStr1 += " )"
                    sb_MSSQL.AppendLine(myStr1)
                Case Else
                    'MDBS
                    myStr1 = "  Create Table " & Ft_Tb("AB_210417")
                    myStr1 += " (代碼 char (26) Null, "
                    myStr1 += " 需求量 double Null "
                    myStr1 += " )"
                    sb_MSSQL.AppendLine(myStr1)
            End Select

            ' Only myStr1 is executed here, through AdoConn1's command.
            AdoConn1.objCmd.CommandText = myStr1
            AdoConn1.objCmd.ExecuteNonQuery()

            pri_createTemp = True

        Catch ex As Exception
            referrMessage = Err.Description
            pri_createTemp = False
        End Try
    End Function

    ''' <summary>
    ''' Buttons are applied after every rebind, because binding recreates the grid's cells.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        pri_dg_type_btn(DataGridView1)
    End Sub

    ''' <summary>
    ''' Having a handler stops DataGridView from showing its default dialog for cell value errors.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    ''' <summary>
    ''' Turns cells into button cells: 進貨廠商 on every row, and 廠商數量 or 採購未到 only where the value is
    ''' above 0. An exception ends the changes for that row, and the loop moves on to the next row.
    ''' </summary>
    Private Sub pri_dg_type_btn(ByRef dg As DataGridView, Optional ByVal bolbtn As Boolean = True)
        Dim objRow As DataGridViewRow
        Dim li_i = 0

        '將設定為鈕的儲存格，把他改成按鈕
        While (li_i < dg.Rows.Count)
            objRow = dg.Rows(li_i)
            If bolbtn = True Then
                Try
                    If dg.Columns("進貨廠商").CellType.Name <> "DataGridViewButtonCell" Then
                        dg.Item("進貨廠商", li_i) = New DataGridViewButtonCell
                    End If
                    ' An empty or zero vendor count stays a plain cell, so clicking it opens
                    ' nothing.
                    If Trim(dg.Rows(li_i).Cells("廠商數量").Value.ToString) <> "" _
                        AndAlso CDBL_X(dg.Rows(li_i).Cells("廠商數量").Value.ToString) > 0 Then
                        If dg.Columns("廠商數量").CellType.Name <> "DataGridViewButtonCell" Then
                            dg.Item("廠商數量", li_i) = New DataGridViewButtonCell
                        End If
                    End If
                    If Trim(dg.Rows(li_i).Cells("採購未到").Value.ToString) <> "" _
                        AndAlso CDBL_X(dg.Rows(li_i).Cells("採購未到").Value.ToString) > 0 Then
                        If dg.Columns("採購未到").CellType.Name <> "DataGridViewButtonCell" Then
                            dg.Item("採購未到", li_i) = New DataGridViewButtonCell
                        End If
                    End If

                Catch ex As Exception

                End Try
            End If

            li_i += 1
        End While

    End Sub

    ''' <summary>
    ''' Opens the conversion panel; with no rows in mydt there is nothing to convert.
    ''' </summary>
    Private Sub btnToPruchase_Click(sender As Object, e As EventArgs) Handles btnToPruchase.Click
        If mydt.Rows.Count() <= 0 Then
            Exit Sub
        End If

        TxtC08.Text = Pub鎖定員工碼.Trim
        LabC08.Text = Pub鎖定員工姓名.Trim

        ' When Pub不鎖定員工 is False, the buyer is fixed to the locked employee and the box is
        ' disabled.
        If Pub不鎖定員工 = False Then
            TxtC08.Enabled = Pub不鎖定員工
            TxtC08.BackColor = LockColor
        End If

        ' Orders always go to the warehouse the preview was computed for.
        ComboC09.SelectedValue = myWH
        ComboC09.Enabled = False

        pan轉採購單.Left = Me.Width / 3
        pan轉採購單.Top = DataGridView1.Top
        pan轉採購單.Visible = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Closes the conversion panel without creating anything.
        pan轉採購單.Visible = False
    End Sub

    ''' <summary>
    ''' Handles clicks on the button cells by column index. The clicked row is taken from CurrentRow
    ''' and used as a mydt row index.
    ''' </summary>
    Private Sub DataGridView4_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If DataGridView1.RowCount > 0 Then
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                ' Commits any cell still being edited, so edits to price or quantity reach mydt
                ' before the row is read.
                DataGridView1.EndEdit()

                Select Case e.ColumnIndex
                    Case col廠商數量
                        ' The vendor list opens only for more than one vendor, and only when
                        ' PuUC06 is "Y".
                        Dim my製令單號 = mydt.Rows(DataGridView1.CurrentRow.Index).Item(col廠商數量)
                        If CDBL_X(my製令單號.ToString.Trim) > 1 AndAlso PuUC06 = "Y" Then
                            Dim myFrm As New prnItemList
                            myFrm.Owner = Me
                            Dim my代碼 = mydt.Rows(DataGridView1.CurrentRow.Index).Item(col代碼)
                            myFrm.gHelp(my代碼.ToString.Trim, "", "3")
                        End If

                    Case col採購未到
                        Dim my製令單號 = mydt.Rows(DataGridView1.CurrentRow.Index).Item(col採購未到)
                        ' Open purchases above 0 open prnPurDiff modally; no row data is passed to
                        ' it.
                        If CDbl(my製令單號.ToString.Trim) > 0 Then
                            Dim myFrm As New prnPurDiff
                            myFrm.Owner = Me
                            myFrm.ShowDialog()
                        End If
                    Case col進貨廠商
                        Dim strSql As String = ""
                        Dim mySelect() As String = Nothing
                        Dim myucds() As Double = Nothing
                        Dim myHideColumn() As String = Nothing
                        Dim myHideColumnWidth() As String = Nothing

                        Dim strTitle As String = ""

                        Dim mySaveCode As String

                        strTitle = LanguageText("1298", "")

                        ' The arrays are sized 0 to 3 and use indexes 1 to 3 for code, short name
                        ' and name.
                        ReDim mySelect(3)
                        ReDim myucds(3)
                        ReDim myHideColumn(3)
                        ReDim myHideColumnWidth(3)
                        mySelect(1) = Fun_frmAuto.fw("代碼")
                        myucds(1) = "1"
                        mySelect(2) = Fun_frmAuto.fw("簡稱")
                        myucds(2) = "1"
                        mySelect(3) = Fun_frmAuto.fw("名稱")
                        myucds(3) = "1"

                        ' Only vendors with C19 = 'A' are offered, ordered by code.
                        strSql = " Select " & " a.A01,a.C01,a.C02 "
                        strSql += " From TBA006 a Where 1=1 " & _
                                  " and a.C19='A' "

                        strSql += " order by a.A01  "

                        Dim myfrm1 As New frmSupplierQuest
                        Dim myleHidePrice As Boolean = False

                        ' On a confirmed pick, myHideColumn index 1 is stored as the vendor code
                        ' and index 2 as the vendor name.
                        If myfrm1.gHelp(strTitle, strSql,
                                        mySelect,
                                        myucds,
                                        myHideColumn,
                                        myHideColumnWidth,
                                        "A",
                                        myleHidePrice) Then
                            mydt.Rows(DataGridView1.CurrentRow.Index).Item(col進貨廠商) = Trim(myHideColumn(2))
                            mydt.Rows(DataGridView1.CurrentRow.Index).Item(col進貨廠商代碼) = Trim(myHideColumn(1))

                            ' When myleHidePrice stays False, the price is read from TBA006Item
                            ' for this vendor and item.
                            If myleHidePrice = False Then
                                strSql = "select " & Ft_IIF_Isnull("a.C01", "0") & " as 進價"
                                strSql += String.Format(" from TBA006Item a where a.A01={0}", Fun_Days.SqlInsert(myHideColumn(1)))
                                strSql += String.Format(" and a.A02={0}", Fun_Days.SqlInsert(Trim(mydt.Rows(DataGridView1.CurrentRow.Index).Item(col代碼))))
                                mySaveCode = ""
                                mySaveCode = Fun_GetData(AdoConn1, strSql)
                                ' An empty or zero price leaves the row's current price unchanged.
                                If Trim(mySaveCode) <> "" _
                                    AndAlso CDBL_X(mySaveCode) <> 0 Then
                                    mydt.Rows(DataGridView1.CurrentRow.Index).Item(col進貨價) = FormatRound(mySaveCode, False)
                                End If
                            End If

                            mydt.Rows(DataGridView1.CurrentRow.Index).Item(0) = 1
                        End If

                        ' The picker is closed and disposed whether or not a vendor was chosen.
                        myfrm1.Close()
                        myfrm1.Dispose()
                End Select

            End If
        End If

    End Sub

    Private Sub TextBoxday_DoubleClick(sender As Object, e As EventArgs) Handles TextBoxday.DoubleClick
        ' Opens the date picker starting from the current text and keeps the returned value.
        Me.TextBoxday.Text = ShowHelp.SelectDate(Me.TextBoxday.Text)
    End Sub


    ''' <summary>
    ''' Buyer lookup; the help result is split on "|_|" into code and name.
    ''' </summary>
    Private Sub TxtC08_DoubleClick(sender As Object, e As EventArgs) Handles TxtC08.DoubleClick
        Dim myStr As String = ""
        Dim myArr() As String
        ' Checks ReadOnly only; btnToPruchase locks the box through Enabled instead.
        If TxtC08.ReadOnly = True Then
            Exit Sub
        End If

        myStr = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC09)
        If myStr.Trim <> "" Then
            myArr = Split(myStr, "|_|")
            TxtC08.Text = myArr(0)
            LabC08.Text = myArr(1)
        End If
    End Sub

    ''' <summary>
    ''' Any typing clears the shown name, so a name never stays beside a code that was changed by
    ''' hand.
    ''' </summary>
    Private Sub TxtC08_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtC08.KeyUp
        '設定代碼為空
        LabC08.Text = ""
    End Sub

    ''' <summary>
    ''' Converts mydt to purchase orders. A buyer is required, every row needs a vendor, and only
    ''' rows with a quantity above 0 are passed on.
    ''' </summary>
    Private Sub btnOut2_Click(sender As Object, e As EventArgs) Handles btnOut2.Click
        If TxtC08.Text.Trim() = "" Then
            MsgBox_fw("請使用滑鼠左鍵點二下" & vbCrLf2 & "選取相關採購人員。")
            Exit Sub
        End If

        ' The panel is disabled during the run, and DoEvents repaints it before the database work
        ' starts.
        pan轉採購單.Enabled = False
        Application.DoEvents()

        Dim strMsg As String = ""

        Try

            ' The transaction is attached to AdoConn1.objCmd and committed only after
            ' fun_AD_PurMinSupp succeeds.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

            '1.取得各材料採購數量 
            Dim dtM461 As New DataTable
            dtM461.Columns.Add("A01", GetType(String))
            dtM461.Columns.Add("C01", GetType(Double))
            dtM461.Columns.Add("C02", GetType(String))
            dtM461.Columns.Add("C03", GetType(Double))

            ' A missing vendor on any row aborts the whole conversion, even on a row whose
            ' quantity is 0.
            For li_i As Integer = 0 To mydt.Rows.Count() - 1
                If (mydt.Rows(li_i)("進貨廠商代碼") & "") = "" Then
                    Err.Description = "商品:" & mydt.Rows(li_i)("代碼") & vbCrLf2 & " 未輸入進貨廠商，無法轉採購單。"
                    Err.Raise(1)
                ElseIf CDBL_X(mydt.Rows(li_i)("本次採購")) > 0 Then
                    Dim dr As DataRow = dtM461.NewRow
                    dr("A01") = mydt.Rows(li_i)("代碼") & ""
                    dr("C01") = CDBL_X(mydt.Rows(li_i)("本次採購"))
                    dr("C02") = mydt.Rows(li_i)("進貨廠商代碼") & ""
                    dr("C03") = CDBL_X(mydt.Rows(li_i)("進貨價"))
                    dtM461.Rows.Add(dr)
                End If
            Next

            ' If every row was skipped, no order is created.
            If dtM461.Rows.Count = 0 Then
                Err.Description = fw("本次採購量加總數量為零" & vbCrLf2 & "無法產生採購單。")
                Err.Raise(1)
            End If

            Dim str採購單 As String = ""

            ' The function returns the new order numbers in str採購單 and its error text in strMsg.
            If Not fun_AD_PurMinSupp(AdoConn1, TxtC08.Text.Trim, TextBoxday.Text, ComboC09.SelectedValue.ToString.Trim, dtM461, "【加工採購需求單】", str採購單, strMsg) Then
                Err.Description = strMsg
                Err.Raise(1)
            End If

            AdoConn1.objCmd.Transaction.Commit()

            ' The returned list is stripped of "N" and quote characters and split on commas to
            ' count orders. For example, N'P001',N'P002' becomes P001,P002, which counts as 2.
            str採購單 = str採購單.Replace("N", "").Replace("'", "")
            Dim arrSheetNo() As String = str採購單.Split(",")

            MsgBox_fw("執行成功，已產生 " & (UBound(arrSheetNo) + 1).ToString & " 張採購單:" & vbCrLf2 & str採購單.Replace(",", strNewLine))

            Me.Close()

            Exit Sub

        Catch ex As Exception
            ' Any raised error undoes all inserts made in this transaction.
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(Err.Description)

        Finally
            ' Runs after success too, because Finally executes even after Me.Close and Exit Sub.
            pan轉採購單.Enabled = True
            pan轉採購單.Visible = False
            Application.DoEvents()
        End Try

    End Sub

End Class
