' Builds a purchase-order proposal for materials short for the TBB163/TBB164 orders of one
' warehouse and date range, and turns it into purchase orders. ShowGrid sums each product's open
' order quantity, then pri_AddFiles walks TBA167 to expand each product into components. The
' components go into the temp table AB_210417, which is then grouped into AB_210417_OK with stock,
' pending purchases, a default supplier and a price. Only rows with a shortfall are bound to the
' grid, where the user can change supplier, price and quantity. btnOut2_Click then sends the rows
' to fun_AD_PurMinSupp inside one transaction.
Imports EZInvoice
Imports EZTSlogic
Imports EzTooL.MLogin
Imports EzTooL.Fun_Days
Imports EzTooL.Fun_App
Imports EzTooL.Fun_frmAuto
Imports EzTooL.Funtion_Menu

Public Class frmBOMPurchase1
    Dim my料號 As String = ""
    Dim my需求量 As String = "1"

    ''' <summary>
    ''' Warehouse used both for the stock lookup and for the BOM expansion; gHelp sets it, Load
    ''' overwrites it from ComboC09, and a committed combo selection updates it again.
    ''' </summary>
    Public myWH As String = ""
    ''' <summary>
    ''' True makes 本次採購 subtract current stock and pending purchases from demand; False proposes the
    ''' full demand.
    ''' </summary>
    Dim myleInvPur As Boolean = True

    ''' <summary>
    ''' Rows shown in DataGridView1; the click handlers and the conversion read this table by row
    ''' index, not the grid cells.
    ''' </summary>
    Dim mydt As New DataTable
    ''' <summary>
    ''' These indices must match the column order of the final SELECT in ShowGrid (G2Image, 代碼, 名稱,
    ''' 需求量, 現有庫存, 採購未到, 進貨廠商代碼, 進貨廠商, 進貨價, 本次採購, 單位, 廠商數量); reordering that query silently
    ''' misroutes formatting and clicks.
    ''' </summary>
    Dim col圖片 As Short = 0
    Dim col代碼 As Object = 1
    Dim col名稱 As Object = 2
    Dim col需求量 As Object = 3
    Dim col現有庫存 As Short = 4
    Dim col採購未到 As Object = 5
    Dim col進貨廠商代碼 As Object = 6
    Dim col進貨廠商 As Object = 7
    Dim col進貨價 As Short = 8
    Dim col本次採購 As Object = 9
    Dim col單位 As Object = 10
    Dim col廠商數量 As Object = 11

    ''' <summary>
    ''' Stores the caller's settings and shows the form modally; returns True once the dialog
    ''' closes, or False if anything throws before then.
    ''' </summary>
    Public Function gHelp(ByVal by料號 As String, ByVal by需求量 As String _
                          , ByVal byWHID As String, ByVal byleInvPur As Boolean) As Boolean
        Try
            my料號 = by料號
            my需求量 = by需求量
            myWH = byWHID
            myleInvPur = byleInvPur
            ' A zero, negative or non-numeric demand is replaced by 1.
            If CDBL_X(by需求量) <= 0 Then
                my需求量 = "1"
            End If
            ShowDialog()
            Return True
        Catch ex As Exception
            Return False
        Finally

        End Try
    End Function

    Private Sub frmBOMPurchase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Text = IIf(titletype, "[" & Name & "]", "") & "批次組裝缺料轉採購單"
        Try
            TxtC04L2.Visible = False
            ComboLists(ComboC09, fun_ComboWarehouseTSQL(""), "")
            ' The default warehouse PuWarehouse replaces any myWH passed to gHelp.
            ComboC09.SelectedValue = PuWarehouse
            myWH = ComboC09.SelectedValue
            ' Takes the first seven characters of Cdays and appends /01, so the date range starts
            ' on the first day of that month and ends on Cdays.
            TxtDateL.Text = Strings.Left(Cdays, 7) + "/01"
            TxtDateR.Text = Cdays
            TextBoxday.Text = Cdays
            TextBoxday.Refresh()

            txtKW.BackColor = UnLockColor
            ComboC09.BackColor = UnLockColor

            TextBoxday.BackColor = SelectColor
            TxtC08.BackColor = SelectColor
            TxtDateL.BackColor = SelectColor
            TxtDateR.BackColor = SelectColor

        Catch ex As Exception
            MsgBox_fw(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds both temp tables from scratch on every query, fills mydt with the shortfall rows
    ''' and formats the grid; any failure is shown as a message and the temp tables are still
    ''' dropped.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal load_db As Boolean = True)
        Dim SQL As String = ""
        Dim referrMessage As String = ""
        Dim sb_sql As New Text.StringBuilder
        Dim myBy数量, myBy單價 As Double
        Dim dt_賣方 As New DataTable
        Dim sb_sqlL As New Text.StringBuilder

        Try
            Dim childno As Integer = 0 '0:明細;>0:少階分段
            Dim dr As DataRow
            Dim myitems, myitemsx As New DataTable
            Dim myitem, myitemG7 As String
            Dim iRow, myint, myintChk As Integer
            Dim myTable數量 As Double

            sb_sql.Clear()
            ' Drops leftovers from an earlier run so the CREATE in pri_createTemp and the SELECT
            ' INTO below do not collide with existing tables.
            sb_sql.AppendLine("drop table " & Ft_Tb("AB_210417"))
            sb_sql.AppendLine("drop table " & Ft_Tb("AB_210417_OK"))
            Exec_Sql(AdoConn1, sb_sql, 0)
            sb_sql.Clear()

            If pri_createTemp(referrMessage) = False Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If

            '撈取符合備註關鍵字的lot
            myitem = ""
            ' With a keyword, only orders whose number, order reference, remarks, packing text or
            ' processed item code/name contains it are kept; they are collected as a
            ' comma-separated list of quoted A01 values.
            If txtKW.Text.Trim <> "" Then
                myitems = New DataTable
                SQL = " select a.A01 "
                SQL = SQL & " from (((((TBB163 a "
                SQL = SQL & " left join TBA006 b on a.C02=b.a01) "
                SQL = SQL & " left join TBB164 c on a.A01=c.A01) "
                SQL = SQL & " left join TBA011 d on c.C01=d.A01) "
                SQL = SQL & " left join TBA106 e on a.C09=e.A01)"    '入庫據點
                SQL = SQL & " left join TBA106 f on a.C32=f.A01)"    '完工入庫據點
                txtKW.Text = txtKW.Text.Trim
                If txtKW.Text.Trim <> "" Then
                    SQL = SQL & Ft_Like("where (", "a.A01", txtKW.Text)    '工單號碼
                    SQL = SQL & Ft_Like("or", "a.C05", txtKW.Text)         '訂單號
                    SQL = SQL & Ft_Like("or", "a.C30", txtKW.Text)         '備註
                    SQL = SQL & Ft_Like("or", "a.C31", txtKW.Text)     '出貨包裝
                    SQL = SQL & Ft_Like("or", "d.A01", txtKW.Text)  '加工品代碼
                    SQL = SQL & Ft_Like("or", "d.C01", txtKW.Text)   '加工品名稱
                    SQL = SQL & ")"
                End If
                SQL = SQL & " group by a.A01"
                myitems = AdoConn1.GetDataTable(AdoConn1, SQL, referrMessage)
                If referrMessage.Trim <> "" Then
                    Err.Description = referrMessage
                    Err.Raise(1)
                End If
                For myint = 0 To myitems.Rows.Count - 1
                    If myitem.Trim = "" Then
                        myitem = myitem & (String.Format("{0}", SqlInsert(myitems.Rows(myint).Item("A01"))))
                    Else
                        myitem = myitem & (String.Format(",{0}", SqlInsert(myitems.Rows(myint).Item("A01"))))
                    End If
                Next
                ' When the keyword matches nothing, myitem is still non-empty, so the IN filter
                ' below is applied rather than dropped, and the result is not widened to every
                ' order.
                If myitem.Trim = "" Then
                    myitem = "X"
                End If
                myitems.Clear()
            End If

            '撈取要組裝成品
            sb_sqlL.Clear()
            ' Totals b.C03 per b.C01 across the matching order lines; each total is then expanded
            ' separately through the BOM.
            sb_sqlL.AppendLine("select b.C01 as 產品代號,sum(b.C03) as 數量")
            sb_sqlL.AppendLine("from TBB163 as a")
            sb_sqlL.AppendLine("inner join TBB164 as b")
            sb_sqlL.AppendLine("on a.A01=b.A01 and a.A02=b.A02")
            sb_sqlL.AppendLine("where 1=1")
            sb_sqlL.AppendLine(String.Format("and a.C09={0}", SqlInsert(ComboC09.SelectedValue)))
            ' The date filter is applied only when both ends are filled; a single blank end
            ' removes the date restriction entirely.
            If TxtDateL.Text.Trim <> "" And TxtDateR.Text.Trim <> "" Then
                sb_sqlL.AppendLine(String.Format("and a.C01 between {0} and {1}", SqlInsert(TxtDateL.Text.Trim), SqlInsert(TxtDateR.Text.Trim)))
            End If
            sb_sqlL.AppendLine("and a.C06=''")
            If myitem.Trim <> "" Then
                sb_sqlL.AppendLine("and a.A01 in (" & myitem & ")")
            End If
            sb_sqlL.AppendLine("group by b.C01")
            dt_賣方 = AdoConn1.GetDataTable(AdoConn1, sb_sqlL.ToString, referrMessage)
            If referrMessage <> "" Then
                Err.Description = referrMessage
                Err.Raise(1)
            End If
            ' Each product appends INSERT statements for AB_210417 to sb_sql through pri_AddFiles;
            ' an empty builder after the call stops the whole query with the "no sub-material
            ' settings" message.
            For Each dr In dt_賣方.Rows
                pri_AddFiles(myWH, dr("產品代號").ToString, "", dr("數量").ToString, sb_sql, AdoConn1)
                If sb_sql.Length <= 0 Then
                    Err.Description = "無設定相關子料設定,無法採購預覽."
                    Err.Raise(1)
                Else
                    Exec_SqlMSAC(AdoConn1, sb_sql, False)
                End If
            Next

            ' SELECT INTO creates AB_210417_OK by summing duplicate component codes from AB_210417
            ' and attaching name, price, unit, stock (d.C01), pending purchase (d.C04), default
            ' supplier and supplier count.
            sb_sql.Clear()
            sb_sql.AppendLine("select")
            sb_sql.AppendLine(Ft_ImageCol() & " as G2Image")
            sb_sql.AppendLine(",a.代碼")
            sb_sql.AppendLine(",b.C01 as 名稱")
            sb_sql.AppendLine(",a.需求量")
            sb_sql.AppendLine("," & Ft_IIF_Isnull("d.C01", "0") & " as 現有庫存")
            sb_sql.AppendLine("," & Ft_IIF_Isnull("d.C04", "0") & " as 採購未到")
            ' Both branches pick one supplier per item from TBA006Item: Access takes the smallest
            ' supplier code, other databases take the first by y.C01.
            If (AdoConn1.PubDBType = "ACCESS") Then
                sb_sql.AppendLine(",(select min(y.A01) as A01 from TBA006Item y where y.A02 = a.代碼) as 廠商代碼")
            Else
                sb_sql.AppendLine(",(select top 1 y.A01 from TBA006Item y where y.A02 = a.代碼 order by y.C01 ) as 廠商代碼")
            End If
            sb_sql.AppendLine(",b.C05 as 進貨價")
            sb_sql.AppendLine(",c.C01 as 單位")
            sb_sql.AppendLine(",(select count(*) from TBA006Item y where y.A02 = a.代碼) as 廠商數量")
            sb_sql.AppendLine(String.Format(" into {0} from ((( (select 代碼,sum(需求量) as 需求量 from {1} group by 代碼) a ", Ft_Tb("AB_210417_OK"), Ft_Tb("AB_210417")))
            ' The inner join drops any component code that has no TBA011 row, so it never reaches
            ' the grid.
            sb_sql.AppendLine("inner join TBA011 b on a.代碼=b.A01)")
            sb_sql.AppendLine("left join TBA105 c on b.C07=c.A01)")
            sb_sql.AppendLine("left join " & Ft_TBB5_A01C01(myWH) & " d on a.代碼=d.A01)")
            AdoConn1.objCmd.CommandText = sb_sql.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            sb_sql.Clear()
            sb_sql.AppendLine("select G2Image,rtrim(代碼) as 代碼,名稱,需求量")
            sb_sql.AppendLine(",現有庫存,採購未到,廠商代碼 as 進貨廠商代碼,b.C01 as 進貨廠商,進貨價")
            ' Example: 需求量 100, 現有庫存 30, 採購未到 20 gives 本次採購 50 with myleInvPur True, or 100 with
            ' it False.
            If myleInvPur = True Then
                sb_sql.AppendLine(",a.需求量-a.現有庫存-a.採購未到 as 本次採購")
            Else
                sb_sql.AppendLine(",a.需求量 as 本次採購")
            End If
            sb_sql.AppendLine(",單位,廠商數量")
            sb_sql.AppendLine(String.Format("from {0} a left join TBA006 b on a.廠商代碼 =b.A01", Ft_Tb("AB_210417_OK")))
            ' The filter always uses the net shortfall, so an item fully covered by stock plus
            ' pending purchases is hidden even when myleInvPur is False.
            sb_sql.AppendLine("where a.需求量-a.現有庫存-a.採購未到>0")
            mydt.Clear()
            AdoConn1.objCmd.CommandText = sb_sql.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ' Clamps any negative 本次採購 to zero before binding, so the grid never proposes a
            ' negative quantity.
            For iRow = 0 To mydt.Rows.Count - 1
                If CDBL_X(mydt.Rows(iRow).Item("本次採購")) < 0 Then
                    mydt.Rows(iRow).Item("本次採購") = 0
                End If
            Next
            '---------------------------------------------------------------------------
            DataGridView1.DataSource = mydt
            DataGridView1.Refresh()
            With DataGridView1
                .RowHeadersWidth = 25
                .Columns("G2Image").HeaderText = "圖片"
                .Columns("進貨廠商代碼").Visible = False
                ' Sorting is disabled so that grid row i stays mydt row i, which the click
                ' handlers and the conversion rely on.
                For i As Integer = 0 To .ColumnCount - 1
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    Select Case i
                        Case col圖片
                            If PubItemImageShow Then
                                .Columns("G2Image").Visible = True
                                .Columns("G2Image").Width = 60
                            Else
                                .Columns("G2Image").Visible = False
                            End If
                        Case col進貨廠商, col代碼, col名稱, col單位
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                            .Columns(i).ReadOnly = True
                        ' Price and quantity are the only editable columns; price visibility
                        ' follows PuUC06, and it is re-set on both passes through this case.
                        Case col進貨價, col本次採購
                            .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                            .Columns(i).DefaultCellStyle.BackColor = UnLockColor
                            .Columns(i).DefaultCellStyle.SelectionBackColor = UnLockColor
                            .Columns(i).ReadOnly = False
                            If PuUC06 = "Y" Then
                                .Columns(col進貨價).Visible = True
                            Else
                                .Columns(col進貨價).Visible = False
                            End If
                        Case col進貨廠商代碼
                            .Columns(i).Visible = False
                        Case Else
                            '-------------------------------
                            .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                            .Columns(i).ReadOnly = True
                    End Select
                Next
            End With

            ' Images are loaded only after the columns are configured, into column col圖片 keyed by
            ' 代碼.
            If PubItemImageShow Then
                grid_load_pic(DataGridView1, mydt, col圖片, 30, "代碼")
            End If

        Catch ex As Exception
            MsgBox_fw(Err.Description)
        Finally
            ' Runs on success and failure alike, so the temp tables never outlive a query.
            sb_sql.Clear()
            sb_sql.AppendLine("drop table " & Ft_Tb("AB_210417"))
            sb_sql.AppendLine("drop table " & Ft_Tb("AB_210417_OK"))
            Exec_Sql(AdoConn1, sb_sql, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Recursively expands sItem through TBA167 (A01 parent, A02 child, C01 quantity per parent)
    ''' and appends one INSERT into AB_210417 per component it decides to buy; oItem is the parent
    ''' sItem came from, and it is empty on the top-level call.
    ''' </summary>
    Private Sub pri_AddFiles(ByVal by材料據點 As String, ByVal sItem As String,
                             ByVal oItem As String, ByVal by數量 As String,
                             ByRef sb_SQL As Text.StringBuilder,
                             ByRef DB As ClassDB)
        Dim dt_賣方 As New DataTable
        Dim sSQL As String
        Dim dt子料 As New DataTable
        Dim sb_sel As New Text.StringBuilder
        sb_sel.Clear()
        sb_sel.AppendLine("select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位,d.C01 as 庫存,d.C03 as 採購量")
        sb_sel.AppendLine(" from (((TBA167 a left join TBA011 b on a.A02=b.A01)")
        sb_sel.AppendLine(" left join TBA105 as c on b.C07=c.A01)")
        sb_sel.AppendLine(" left join " & Ft_TBB5_A01C01(by材料據點) & " d on a.A02=d.A01)")
        sb_sel.AppendLine(String.Format(" where a.A01={0}", SqlInsert(sItem)))
        DB.objCmd.CommandText = sb_sel.ToString
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(dt_賣方)
        ' No children means sItem is a leaf; a top-level leaf (oItem empty) appends nothing.
        If dt_賣方.Rows.Count = 0 Then '直接寫入採購資料
            '-----20090609 新增判斷若*oItem=""則略過產生insert不合法sql語法的問題.
            If oItem <> "" Then
                dt子料.Reset()
                sb_sel.Clear()
                sb_sel.AppendLine("select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位,d.C01 as 庫存,d.C03 as 採購量")
                sb_sel.AppendLine(" from (((TBA167 a left join TBA011 b on a.A02=b.A01)")
                sb_sel.AppendLine(" left join TBA105 as c on b.C07=c.A01)")
                sb_sel.AppendLine(" left join " & Ft_TBB5_A01C01(by材料據點) & " d on a.A02=d.A01)")
                sb_sel.AppendLine(String.Format("where a.A01={0}", SqlInsert(oItem)))
                sb_sel.AppendLine(String.Format("and a.A02={0}", SqlInsert(sItem)))
                DB.objCmd.CommandText = sb_sel.ToString
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(dt子料)
                sSQL = " insert into " & Ft_Tb("AB_210417") & " (代碼,需求量) values("
                sSQL = sSQL + String.Format("{0},", SqlInsert(dt子料.Rows(0).Item("A02")))
                sSQL = sSQL + String.Format("{0})", SqlInsert(CDBL_X(dt子料.Rows(0).Item("C01")) * CDBL_X(by數量), True))
                sb_SQL.AppendLine(sSQL)
            End If
        Else
            ' For each child, a second lookup decides whether the child is itself a sub-assembly
            ' (it has its own TBA167 rows) or a plain material.
            For Each dr As DataRow In dt_賣方.Rows
                dt子料.Reset()
                sb_sel.Clear()
                sb_sel.AppendLine("select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位,d.C01 as 庫存,d.C03 as 採購量")
                sb_sel.AppendLine(" from (((TBA167 a left join TBA011 b on a.A02=b.A01)")
                sb_sel.AppendLine(" left join TBA105 as c on b.C07=c.A01)")
                sb_sel.AppendLine(" left join " & Ft_TBB5_A01C01(by材料據點) & " d on a.A02=d.A01)")
                sb_sel.AppendLine(String.Format("where a.A01={0}", SqlInsert(dr("A02"))))
                DB.objCmd.CommandText = sb_sel.ToString
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(dt子料)
                '-------------------
                If dt子料.Rows.Count = 0 Then
                    sSQL = " insert into " & Ft_Tb("AB_210417") & " (代碼,需求量) values("
                    sSQL = sSQL + String.Format("{0},", SqlInsert(dr("A02")))
                    sSQL = sSQL + String.Format("{0})", SqlInsert(CDBL_X(dr("C01")) * CDBL_X(by數量), True))
                    sb_SQL.AppendLine(sSQL)
                Else
                    ' Sub-assembly in stock: if the stock covers the need, the sub-assembly itself
                    ' is bought; otherwise only the uncovered part is expanded further, for
                    ' example a need of 2 × 10 = 20 with stock 5 recurses with 15.
                    If CDBL_X(dr("庫存")) > 0 Then  '20090616 *判斷若庫存>0時計算剩餘需求量
                        If CDBL_X(dr("庫存")) >= CDBL_X(dr("C01")) * CDBL_X(by數量) Then
                            sSQL = " insert into " & Ft_Tb("AB_210417") & " (代碼,需求量) values("
                            sSQL = sSQL + String.Format("{0},", SqlInsert(dr("A02")))
                            sSQL = sSQL + String.Format("{0})", SqlInsert(CDBL_X(dr("C01")) * CDBL_X(by數量), True))
                            sb_SQL.AppendLine(sSQL)
                        Else
                            Dim str數量 As String = (CDBL_X(dr("C01")) * CDBL_X(by數量)) - CDBL_X(dr("庫存"))
                            pri_AddFiles(by材料據點, dr("A02"), dr("A01"), str數量, sb_SQL, DB)
                        End If
                    Else
                        ' A sub-assembly with no stock is expanded for its full requirement.
                        pri_AddFiles(by材料據點, dr("A02"), dr("A01"), (CDBL_X(dr("C01")) * CDBL_X(by數量)).ToString, sb_SQL, DB)
                    End If
                End If
            Next
        End If
        dt_賣方.Clone()
        dt_賣方.Dispose()
        dt子料.Dispose()
    End Sub

    ''' <summary>
    ''' Creates AB_210417 with 代碼 and 需求量 columns; the numeric type depends on PubDBType. Returns
    ''' False with the error text instead of throwing.
    ''' </summary>
    Private Function pri_createTemp(ByRef referrMessage As String) As Boolean
        Dim myTSQL As New Text.StringBuilder
        Dim mySQL As String = ""
        referrMessage = ""
        Try
            myTSQL.Clear()
            '建立暫存檔-
            Select Case PubDBType
                Case "MSSQL"
                    mySQL = "  Create Table " & Ft_Tb("AB_210417")
                    mySQL = mySQL & " (代碼 char (26) Null, "
                    mySQL = mySQL & " 需求量 decimal (10,4) Null, "
                    mySQL = mySQL & " )"
                    myTSQL.AppendLine(mySQL)
                Case Else
                    mySQL = "  Create Table " & Ft_Tb("AB_210417")
                    mySQL = mySQL & " (代碼 char (26) Null, "
                    mySQL = mySQL & " 需求量 double Null "
                    mySQL = mySQL & " )"
                    myTSQL.AppendLine(mySQL)
            End Select

            ' Executes the last statement built in mySQL.
            AdoConn1.objCmd.CommandText = mySQL
            AdoConn1.objCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            referrMessage = Err.Description
            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Runs after every rebind, so the button cells are re-applied whenever mydt is rebound.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        pri_dg_type_btn(DataGridView1)
    End Sub
    ''' <summary>
    ''' An empty handler suppresses the grid's default error dialog, for example when an edited
    ''' price or quantity cannot be converted.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
    End Sub

    ''' <summary>
    ''' Turns 進貨廠商 cells on every row into buttons, and 廠商數量 and 採購未到 cells into buttons only when
    ''' their value is positive, so CellContentClick fires on them.
    ''' </summary>
    Private Sub pri_dg_type_btn(ByRef dg As DataGridView, Optional ByVal bolbtn As Boolean = True)
        '以按鈕樣式呈現
        Dim i, myRow As Integer
        Dim myTmp As String = ""
        Dim dr As DataGridViewRow

        For i = 0 To dg.Rows.Count - 1
            dr = dg.Rows(i)
            If bolbtn Then
                ' A failure on one row, such as a null cell, is ignored and the loop continues
                ' with the next row.
                Try
                    If dg.Columns("進貨廠商").CellType.Name <> "DataGridViewButtonCell" Then
                        dg.Item("進貨廠商", i) = New DataGridViewButtonCell
                    End If

                    If Trim(dg.Rows(i).Cells("廠商數量").Value.ToString) <> "" Then
                        If CDBL_X(dg.Rows(i).Cells("廠商數量").Value.ToString) > 0 Then
                            If dg.Columns("廠商數量").CellType.Name <> "DataGridViewButtonCell" Then
                                dg.Item("廠商數量", i) = New DataGridViewButtonCell
                            End If
                        End If
                    End If

                    If Trim(dg.Rows(i).Cells("採購未到").Value.ToString) <> "" Then
                        If CDBL_X(dg.Rows(i).Cells("採購未到").Value.ToString) > 0 Then
                            If dg.Columns("採購未到").CellType.Name <> "DataGridViewButtonCell" Then
                                dg.Item("採購未到", i) = New DataGridViewButtonCell
                            End If
                        End If
                    End If

                Catch ex As Exception

                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the conversion panel only when there are proposal rows; the buyer defaults to the
    ''' locked employee and is fixed unless Pub不鎖定員工 allows a change.
    ''' </summary>
    Private Sub btnToPruchase_Click(sender As Object, e As EventArgs) Handles btnToPruchase.Click
        If mydt.Rows.Count > 0 Then
            TxtC08.Text = Fun_Days.Pub鎖定員工碼.Trim
            LabC08.Text = Fun_Days.Pub鎖定員工姓名.Trim
            If Pub不鎖定員工 = False Then
                TxtC08.Enabled = Pub不鎖定員工
                TxtC08.BackColor = LockColor
            End If

            ' The warehouse combo is reset to myWH and locked, so the orders use the warehouse the
            ' proposal was computed for.
            ComboC09.SelectedValue = myWH
            ComboC09.Enabled = False

            pan轉採購單.Left = Me.Width / 3
            pan轉採購單.Top = DataGridView1.Top
            pan轉採購單.Visible = True
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        pan轉採購單.Visible = False
    End Sub

    ''' <summary>
    ''' EndEdit commits any pending cell edit before mydt is read by the row index of the current
    ''' row.
    ''' </summary>
    Private Sub DataGridView4_CellContentClick(sender As Object, e As Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If DataGridView1.RowCount > 0 Then
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                DataGridView1.EndEdit()
                Select Case e.ColumnIndex
                    Case col廠商數量
                        ' The item list opens only when more than one supplier exists for the item
                        ' and PuUC06 is "Y".
                        If CDBL_X(mydt.Rows(DataGridView1.CurrentRow.Index).Item(col廠商數量).ToString.Trim) > 1 Then
                            If PuUC06 = "Y" Then
                                Dim [myClass] As New prnItemList
                                [myClass].Owner = Me
                                [myClass].gHelp(mydt.Rows(DataGridView1.CurrentRow.Index).Item(col代碼).ToString.Trim, "", "3")
                            End If
                        End If
                    Case col採購未到
                        ' Uses CDbl rather than CDBL_X, so a non-numeric value here throws.
                        If CDbl(mydt.Rows(DataGridView1.CurrentRow.Index).Item(col採購未到).ToString.Trim) > 0 Then
                            Dim [myClass] As New prnPurDiff
                            [myClass].Owner = Me
                            [myClass].ShowDialog()
                        End If
                    ' Lets the user pick an active supplier (C19='A'); on confirmation the
                    ' supplier name and code are written into mydt.
                    Case col進貨廠商
                        Dim SQL As String
                        Dim S() As String = Nothing
                        Dim D() As Double = Nothing
                        Dim RS() As String = Nothing
                        Dim RU() As String = Nothing
                        Dim mysetText, mywho As String
                        mysetText = ""
                        mywho = ""

                        mysetText = MBastIn.LanguageText("1298")
                        ReDim S(3)
                        ReDim D(3)
                        ReDim RS(3)
                        ReDim RU(3)
                        S(1) = fw("代碼") : D(1) = "1"
                        S(2) = fw("簡稱") : D(2) = "1"
                        S(3) = fw("名稱") : D(3) = "1"

                        mywho = " Select  a.A01,a.C01,a.C02 "
                        mywho = mywho & " From TBA006 a Where 1=1  and a.C19='A' "
                        mywho = mywho & " order by a.A01  "
                        Dim myleDataEdit As Boolean
                        Dim [myClass] As New frmSupplierQuest
                        myleDataEdit = False
                        If [myClass].gHelp(mysetText, mywho, S, D, RS, RU, "A", myleDataEdit) Then
                            mydt.Rows(DataGridView1.CurrentRow.Index).Item(col進貨廠商) = Trim(RS(2))
                            mydt.Rows(DataGridView1.CurrentRow.Index).Item(col進貨廠商代碼) = Trim(RS(1))
                            '以設定的廠商資料取其預設進貨價
                            If myleDataEdit = False Then
                                SQL = "select " & Ft_IIF_Isnull("a.C01", "0") & " as 進價"
                                SQL = SQL & String.Format(" from TBA006Item a where a.A01={0}", SqlInsert(RS(1)))
                                SQL = SQL & String.Format(" and a.A02={0}", SqlInsert(Trim(mydt.Rows(DataGridView1.CurrentRow.Index).Item(col代碼))))
                                Dim myStr As String = ""
                                myStr = Fun_GetData(AdoConn1, SQL)
                                If Trim(myStr) <> "" Then
                                    If CDBL_X(myStr) <> 0 Then
                                        mydt.Rows(DataGridView1.CurrentRow.Index).Item(col進貨價) = FormatRound(myStr)
                                    End If
                                End If
                            End If
                            mydt.Rows(DataGridView1.CurrentRow.Index).Item(0) = 1
                        End If
                        [myClass].Close()
                        [myClass].Dispose()
                End Select
            End If
        End If
    End Sub

    Private Sub TextBoxday_DoubleClick(sender As Object, e As EventArgs) Handles TextBoxday.DoubleClick
        TextBoxday.Text = ShowHelp.SelectDate(TextBoxday.Text)
    End Sub

    Private Sub TxtC08_DoubleClick(sender As Object, e As EventArgs) Handles TxtC08.DoubleClick
        If TxtC08.ReadOnly = False Then
            Dim myStr As String
            Dim mybytestr() As String
            myStr = ShowHelp.GetHelp("1", "COL2", , , , , True, ComboC09)
            If myStr.Trim <> "" Then
                ' The help result is "code|_|name"; the first part goes into TxtC08 and the second
                ' into LabC08.
                mybytestr = Split(myStr, "|_|")
                TxtC08.Text = mybytestr(0)
                LabC08.Text = mybytestr(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the displayed name on any key press so a typed code never shows a stale name.
    ''' </summary>
    Private Sub TxtC08_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtC08.KeyUp
        LabC08.Text = ""
    End Sub

    ''' <summary>
    ''' Collects rows with a positive 本次採購 into mySTable (A01 item, C01 quantity, C02 supplier, C03
    ''' price) and creates the purchase orders in one transaction; any error rolls everything back.
    ''' </summary>
    Private Sub btnOut2_Click(sender As Object, e As EventArgs) Handles btnOut2.Click
        Dim sSQL As String = ""
        Dim rs As Boolean
        If TxtC08.Text.Trim = "" Then
            MsgBox_fw("請使用滑鼠左鍵點二下" & vbCrLf2 & "選取相關採購人員。")
            Exit Sub
        End If
        pan轉採購單.Enabled = False
        Application.DoEvents()
        Try
            ' The transaction is opened before validation, so the Catch rollback always has a
            ' transaction to undo.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Dim mySTable As New DataTable
            Dim dr As DataRow
            Dim i As Integer
            mySTable.Columns.Add("A01", GetType(String))
            mySTable.Columns.Add("C01", GetType(Double))
            mySTable.Columns.Add("C02", GetType(String))
            mySTable.Columns.Add("C03", GetType(Double))
            For i = 0 To mydt.Rows.Count - 1
                ' The supplier check runs before the quantity check, so any row without a supplier
                ' blocks the whole conversion, even a row whose 本次採購 is zero.
                If (mydt.Rows(i).Item("進貨廠商代碼") & "") = "" Then
                    Err.Description = "商品:" & mydt.Rows(i).Item("代碼") & vbCrLf2 & " 未輸入進貨廠商，無法轉採購單。"
                    Err.Raise(1)
                ElseIf CDBL_X(mydt.Rows(i).Item("本次採購")) > 0 Then
                    dr = mySTable.NewRow
                    dr("A01") = mydt.Rows(i).Item("代碼") & ""
                    dr("C01") = CDBL_X(mydt.Rows(i).Item("本次採購"))
                    dr("C02") = mydt.Rows(i).Item("進貨廠商代碼") & ""
                    dr("C03") = CDBL_X(mydt.Rows(i).Item("進貨價"))
                    mySTable.Rows.Add(dr)
                End If
            Next
            If mySTable.Rows.Count = 0 Then
                Err.Description = fw("本次採購量加總數量為零" & vbCrLf2 & "無法產生採購單。")
                Err.Raise(1)
            End If
            Dim mySID As String = ""
            ' fun_AD_PurMinSupp returns the created order numbers in mySID; on failure it returns
            ' the error text in sSQL.
            rs = fun_AD_PurMinSupp(AdoConn1, TxtC08.Text.Trim, TextBoxday.Text, ComboC09.SelectedValue.ToString.Trim, mySTable, "【加工採購需求單】", mySID, sSQL)
            If rs = False Then
                Err.Description = sSQL
                Err.Raise(1)
            Else
                AdoConn1.objCmd.Transaction.Commit()
                ' Strips N and quote characters and counts the comma-separated numbers, for
                ' example N'P1',N'P2' becomes P1,P2 and reports two orders.
                mySID = mySID.Replace("N", "").Replace("'", "")
                Dim myS As String() = mySID.Split(",")
                MsgBox_fw("執行成功，已產生 " & (UBound(myS) + 1).ToString & " 張採購單:" & vbCrLf2 & mySID.Replace(",", strNewLine))
                Me.Close()
            End If
        Catch ex As Exception
            ' Undoes everything written since BeginTransaction, including any orders already
            ' created.
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(Err.Description)
        Finally
            pan轉採購單.Enabled = True
            pan轉採購單.Visible = False
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Toggles between querying and resetting; a query that returns rows locks the dates and
    ''' warehouse, and the next click only unlocks them without querying again.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Button2.Tag <> "1" Then
            ShowGrid()
            If mydt.Rows.Count > 0 Then
                Button2.Text = "重新查詢"
                Button2.Tag = "1"
                TxtDateL.BackColor = LockColor
                TxtDateR.BackColor = LockColor
                ComboC09.Enabled = False
                TxtDateL.ReadOnly = True
                TxtDateR.ReadOnly = True
            End If
        Else
            Button2.Text = "查詢"
            Button2.Tag = ""
            TxtDateL.BackColor = SelectColor
            TxtDateR.BackColor = SelectColor
            ComboC09.Enabled = True
            TxtDateL.ReadOnly = False
            TxtDateR.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps myWH in step with the combo, so the next query uses the new warehouse.
    ''' </summary>
    Private Sub ComboC09_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC09.SelectionChangeCommitted
        myWH = ComboC09.SelectedValue
    End Sub

    ''' <summary>
    ''' The date picker works only while the field is not locked by a completed query.
    ''' </summary>
    Private Sub TxtDateL_DoubleClick(sender As Object, e As EventArgs) Handles TxtDateL.DoubleClick
        If TxtDateL.ReadOnly = False Then
            TxtDateL.Text = ShowHelp.SelectDate(TxtDateL.Text)
        End If
    End Sub

    Private Sub TxtDateR_DoubleClick(sender As Object, e As EventArgs) Handles TxtDateR.DoubleClick
        If TxtDateR.ReadOnly = False Then
            TxtDateR.Text = ShowHelp.SelectDate(TxtDateR.Text)
        End If
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
