' Runs a modal product lookup over TBA011. gHelp first runs a query that returns no rows, which
' gives the grid its columns. It then shows the dialog and, after the dialog closes, hands back
' the chosen row, the search inputs, the last SQL and a copy of the result table. While the dialog
' is open, edits to the search boxes, combos and check boxes call ShowGrid, which builds one
' SELECT from every current filter, refills the shared mydt, rebinds it through myRS and refreshes
' counts, labels and side windows. A row is returned only when a double-click sets lReturn before
' the form closes. ShowC51 is set at the start of gHelp and splits every query between C51='Y'
' rows and rows with a blank C51, so it is in place before Load runs.
Imports DorroVia.Fun_frmAuto
Imports DorroVia.Fun_Days
Public Class frmItemQuest
    ''' <summary>
    ''' Becomes True only in the double-click handler; gHelp copies results back to its caller only
    ''' when this is set.
    ''' </summary>
    Dim lReturn As Boolean = False
    ''' <summary>
    ''' Search inputs captured after each query: keyword text, category, C30 text, "1" or "0" for
    ''' the C35 choice, and the SQL itself; gHelp copies all five into aSelFlag.
    ''' </summary>
    Dim aReturn(4) As String
    Dim lRetFlag As String
    ''' <summary>
    ''' Shared result table. gHelp and every ShowGrid call fill it, myRS binds it to the grid, and
    ''' the picture, barcode, label and count helpers read it. gHelp disposes it when the dialog
    ''' ends.
    ''' </summary>
    Dim mydt As New DataTable
    ''' <summary>
    ''' Grid column indexes are counted with one grid column ahead of the query's A01. With that
    ''' column in place, A01 sits at 1, C01 at 2, C09 at 3, Qty at 5, OdQty at 12 and PurQty at 13,
    ''' which matches the header texts set in gHelp.
    ''' </summary>
    Const ColImage = 0
    Const Col採購量 = 13
    Const Col訂單量 = 12
    ''' <summary>
    ''' Set in Load from PuC715 and PuC52; CheckBoxP is shown only when this is True and the grid
    ''' has rows.
    ''' </summary>
    Dim P_V As Boolean = False   '採購售價顯示與否
    Dim show_bool As Boolean = False
    ''' <summary>
    ''' Copy of mydt taken after each query and handed back through tb_r, so the caller keeps the
    ''' rows after mydt is disposed.
    ''' </summary>
    Dim tb_o As DataTable

    '單據筆數顯示
    Dim P單據起日 As String = ""
    ''' <summary>
    ''' These dates and the count go to Read_DataCount together with mydt, both in Load and after
    ''' each query.
    ''' </summary>
    Dim P單據迄日 As String = ""
    Dim P單據筆數 As Integer = 0
    ''' <summary>
    ''' Copied from gHelp's optional argument. When True, every query here keeps C51='Y' rows and
    ''' the order and purchase backlog columns are hidden; when False, only rows with a blank C51
    ''' are kept.
    ''' </summary>
    Dim ShowC51 As Boolean


    ''' <summary>
    ''' Entry point. It lays out the grid, shows the form modally and, when a row was
    ''' double-clicked, fills aRet(1..3) with the current row's A01, C01 and C09 (the price passed
    ''' through CDBL_X). It also fills aSelFlag(0..4) from aReturn, tx1 and tx2 from the range
    ''' boxes, and tb_r with a copy of the last result. On cancel or error none of the ByRef
    ''' arguments is touched and False is returned. The form and mydt are disposed in Finally, so
    ''' each instance serves one call.
    ''' </summary>
    Public Function gHelp(ByRef aRet() As String, ByRef aSelFlag() As String, _
                         ByRef tb_r As DataTable, ByRef tx1 As String, _
                         ByRef tx2 As String, _
                         Optional cshowC51 As Boolean = False) As Boolean
        ShowC51 = cshowC51
        Dim mySql As String = "" : Dim i As Integer
        ' The column list is the same as ShowGrid's. The header, width and visibility settings
        ' below are applied only here, so later queries must keep this column order.
        mySql = "select rtrim(a.A01) as A01,a.C01,a.C09,rtrim(a.C04)+' '+b.C01 as C04," & _
                "c.C01 as Qty,k.C01 as C30," '-------20070109重新整理索引碼
        mySql = mySql & "0.0 as num1,a.C43 as s1,a.C46 as s2,'' as o1,'' as o2,"
        mySql = mySql & "c.C03 as OdQty,c.C04 as PurQty"
        mySql = mySql & " from (((TBA011 a inner join TBA013 b on a.C04=b.A01)"
        ' The Ft_TBB5Sum source is left-joined, so items with no summary row still appear, with
        ' null Qty, OdQty and PurQty.
        mySql = mySql & " left join " & Ft_TBB5Sum(cshowC51) & " c on a.A01=c.A01)) "  '-------20070509
        mySql = mySql & " left join TBA105 k on a.C07=k.A01"    '------20070110 '條碼
        ' 1=0 makes this query return no rows. It only gives the grid its columns; the real search
        ' runs later in ShowGrid.
        mySql = mySql & " where 1=0 "
        If cshowC51 Then
            mySql = mySql & " and a.C51='Y'"
        Else
            mySql = mySql & " and a.C51=''"
        End If

        '------20070328增加模擬狀況檢查 
        If puStoreSaleType = "A" Then
            If Pub_itemcount > 500 Then
                mySql = mySql & " and 1=0"
            End If
        Else
            mySql = mySql & " and 1=0"
        End If

        ' Same ordering rule as ShowGrid. PuC137 also preselects ComboC137 in Load.
        Select Case PuC137
            Case "B"    '依完整
                ' Order B takes the last PuC730 characters of A01, prefixes the SpaceFlag string
                ' and keeps the rightmost PuC730 characters, so codes of different lengths are
                ' compared right-aligned.
                mySql = mySql & " order by " & _
                    "right('" & SpaceFlag(PuC730, 0, "0") & "'+" & _
                    "rtrim(right(a.A01," & CInt(PuC730) & "))," & CInt(PuC730) & ") "  '右靠左補 "001"-->"0001
            Case "C"
                mySql = mySql & " order by a.A01"           '依完整
            Case Else
                mySql = mySql & " order by a.C01"
        End Select

        ' When titletype is set, the form name in brackets goes before the caption.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & "產品查詢"    '----20080118
        lRetFlag = "0" : lReturn = False
        Try
            ' Cleared first because Fill appends to rows already in the table.
            mydt.Clear()

            AdoConn1.objCmd.CommandText = mySql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ' When the owner is frmItem, it receives the SQL through qry_sql.
            If Me.Owner IsNot Nothing Then
                If Me.Owner.Name = "frmItem" Then
                    CType(Me.Owner, frmItem).qry_sql = mySql
                End If
            End If

            aReturn(0) = TxtC01.Text.Trim          '回傳 
            aReturn(1) = CType(ComboC04.SelectedValue, String)
            aReturn(2) = TxtC30.Text.Trim
            ' The C35 value Y, which selects invalid items, is reported as "1" and anything else
            ' as "0".
            If ComboC35.SelectedValue = "Y" Then
                aReturn(3) = "1"        '------20080118**轉換為有效
            Else
                aReturn(3) = "0"
            End If
            aReturn(4) = mySql          '回傳查詢的sql  '------20070126
            If PuC708 = "A" Then
                Call pro_data_shot(mydt, DataGridView1)
            End If

            'xl28------------------
            Me.myRS.DataSource = mydt
            myRS.ResetBindings(False)

            tb_o = mydt.Copy()
            '快速排序--------------

            Me.DataGridView1.Width = Me.Width - 15
            Me.DataGridView1.Height = Me.Height - DataGridView1.Top - 35 '--------20080425
            Me.DataGridView1.DataSource = Me.myRS.DataSource
            Me.DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor '-----20160218
            With Me.DataGridView1
                .RowHeadersWidth = 25
                .Columns(ColImage).HeaderText = ""
                .Columns(1).HeaderText = "代碼"
                .Columns(2).HeaderText = "產品名稱"
                .Columns(3).HeaderText = "售價"
                .Columns(4).HeaderText = "歸屬類別"
                ' When PuC109 is A, the stock header names pub_全據點 and CheckBoxSHO_H is offered;
                ' otherwise the box is unchecked and hidden.
                If PuC109 = "A" Then     '--------20070209
                    .Columns(5).HeaderText = "庫存" & "(" & pub_全據點 & ")"    '20150209
                    CheckBoxSHO_H.Visible = True
                Else
                    .Columns(5).HeaderText = "目前庫存"  '20150209
                    CheckBoxSHO_H.Checked = False       '-----20170208
                    CheckBoxSHO_H.Visible = False
                End If

                ' ShowGrid and Load repeat this row-count check so CheckBoxP follows each result.
                If DataGridView1.RowCount = 0 Then
                    CheckBoxP.Visible = False   '-----20180716
                Else
                    CheckBoxP.Visible = P_V
                End If

                .Columns(6).HeaderText = "單位"
                If PuC101 = "A" Then   '20080409
                    .Columns(6).Visible = True
                Else
                    .Columns(6).Visible = False
                End If
                .Columns(Col採購量).HeaderText = "採購未到"
                .Columns(Col訂單量).HeaderText = "訂單未出"   '訂單未出
                '----------20101130
                Call fw_gridhand(DataGridView1)

                ' The picture column is shown 60 wide only when PubItemImageShow is set.
                If PubItemImageShow Then
                    .Columns(ColImage).Visible = True   '圖片
                    DataGridView1.Columns(ColImage).Width = 60     '圖片欄寬
                Else
                    .Columns(ColImage).Visible = False
                End If
                ' The purchase backlog column shows only when PuC704 is A and the form is not in
                ' C51 mode; the order backlog column below follows PuC26 the same way.
                If PuC704 = "A" Then
                    If cshowC51 Then
                        .Columns(Col採購量).Visible = False     '20170326
                    Else
                        .Columns(Col採購量).Visible = True     '20150209
                    End If

                Else
                    .Columns(Col採購量).Visible = False     '20150209
                End If
                If PuC26 = "A" Then
                    If cshowC51 Then
                        .Columns(Col訂單量).Visible = False     '20170326
                    Else
                        .Columns(Col訂單量).Visible = True     '20150209
                    End If

                Else
                    .Columns(Col訂單量).Visible = False     '20150209
                End If
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells   '----20080426
                .Columns(2).Width = 300
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells   '----20080426
                .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells   '----20080409
                .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(Col採購量).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells  '20170326
                .Columns(Col訂單量).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells  '20170326

                ' Every column is made unsortable. Only price, stock, order and purchase columns
                ' get the PubNumericGrid format and right alignment.
                For i = 0 To .ColumnCount - 1
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable '不可按'----20080303
                    Select Case i
                        Case 3, 5, Col訂單量, Col採購量   '----20080409  '20170326
                            .Columns(i).DefaultCellStyle.Format = PubNumericGrid    '-------20060726
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '----20060726
                    End Select
                Next
                '------------------

                .Columns("num1").Visible = False           '-------20070609
                .Columns("s1").Visible = False           '-------20070609
                .Columns("s2").Visible = False           '-------20070609
                .Columns("o1").Visible = False           '-------20070609
                .Columns("o2").Visible = False           '-------20070609
            End With

            '依值作Grid 'xl30------------------

            If PubItemImageShow Then
                ' Rows are made taller to fit thumbnails, and CheckBox1 starts in step with
                ' PubItemImageShow.
                DataGridView1.RowTemplate.Height = PuImageHight    '----20110629
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False   '圖片
            End If
            ' Blocks until the form closes. Load and every search handler run inside this call,
            ' and myRS's current row is read only after it returns.
            Me.ShowDialog()

            If lReturn Then    '有select才回傳
                ' Fields 0 to 2 of the current row are A01, C01 and C09 in query order; the
                ' double-click handler set the position.
                aRet(1) = myRS.Current(0)       '傳回顯示 '-----20070102
                aRet(2) = myRS.Current(1)       '傳回顯示 '-----20070102
                ' Appending "" turns a DBNull price into an empty string before CDBL_X converts
                ' it.
                aRet(3) = CDBL_X(myRS.Current(2) & "")      '傳回顯示 '-----200704
                aSelFlag(0) = aReturn(0)
                aSelFlag(1) = aReturn(1)
                aSelFlag(2) = aReturn(2)
                aSelFlag(3) = aReturn(3)
                aSelFlag(4) = aReturn(4)
                tx1 = TextBox1X.Text
                tx2 = TextBox2X.Text
                tb_r = tb_o.Copy
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        Finally
            mydt.Dispose()
            Me.Dispose()            '----20090107
        End Try
        Return lReturn      '這行要補,否則按取消的話會當掉
    End Function

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
    End Sub

    ''' <summary>
    ''' A selection needs a data row (RowIndex &gt;= 0). Above 500 rows a notice says thumbnails are
    ''' limited to 500, but the row is still selected. The form closes on every double-click, so a
    ''' header double-click or an empty grid closes it with lReturn still False.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If DataGridView1.RowCount > 0 And DataGridView1.RowCount <= 500 Then
            If e.RowIndex >= 0 Then        '選取 
                myRS.Position = e.RowIndex  '--------20070209
                lReturn = True
            End If
        ElseIf DataGridView1.RowCount > 500 Then
            If e.RowIndex >= 0 Then        '選取 
                MsgBox_fw("【注意!!!】" & strNewLine & _
                     "商品縮圖最大顯示範圍為500筆，" & strNewLine & _
                    "請縮小查詢條件以顯示商品縮圖。")
                myRS.Position = e.RowIndex
                lReturn = True
            End If
        End If
        Me.Close()
    End Sub


    ''' <summary>
    ''' Runs inside gHelp's ShowDialog, after the grid columns are set. It fills the filter combos,
    ''' applies permission and option switches, and shows counts for the still-empty result.
    ''' </summary>
    Private Sub frmItemQuest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Call SetFontSize(Me)
        Dim mySql As String = ""            ' 組SQL 指令字串
        Dim owDBReturnStr(0) As String      ' RS 回傳的資料陣列
        Dim owErrorFieldName As String      ' 事件後回傳的錯誤欄位名稱
        Dim i As Integer                    ' 迴圈計數值
        mySql = "select A01 as cNo,rtrim(A01)+' '+C01 as cText from TBA013 " & _
                " order by C02,A01"
        ComboLists(ComboC04, mySql, "AddSpace")  ' codeAddSpace 上下行有空白，codeSpace代表中間有空白
        ' The category is set to the first entry unless puStoreSaleType is A; in that case it is
        ' left as ComboLists set it.
        If puStoreSaleType <> "A" Then    '20170317
            If ComboC04.Items.Count > 0 Then ComboC04.SelectedIndex = 0       '第一行,類別指定0 '----20080126
        End If


        Dim lAfter As Boolean = True        '設定影響相關欄位
        Dim lJoin As Boolean = True     '設定可否連結
        Dim lReadonly As Boolean = True  '設定可否為唯讀
        Dim lItem As Boolean = True     '設定可否設計檢查碼
        ' EXEC1 is read right after EZ_POWER to choose between LinkLabel_OD and Label7.
        Call EZ_POWER(FrmOption.myFromID, lAfter, lJoin, lReadonly, lItem, , , , , EXEC1)
        If EXEC1 Then
            LinkLabel_OD.Visible = True
            Label7.Visible = False
        Else
            LinkLabel_OD.Visible = False
            Label7.Visible = True
        End If

        '下拉組合
        Dim aval(4), adisp(4) As String
        ' ShowGrid checks these values. A01B and Qty are filtered in SQL; A01, C01 and C09 are
        ' filtered through pro_find_data after the fill.
        aval(0) = "C01" : adisp(0) = "商品名稱"
        aval(1) = "A01B" : adisp(1) = "商品代碼"
        aval(2) = "A01" : adisp(2) = "代碼關鍵字"
        aval(3) = "C09" : adisp(3) = "售價"
        aval(4) = "Qty" : adisp(4) = "庫存"
        ComboListsNotDB(ComboBox1X, aval, adisp)

        '-------20170208
        ReDim aval(2), adisp(2)
        ' Sort values B, C and A keep their meaning; only the captions change with PuC708. In
        ' ShowGrid, B is the padded-code order, C is A01 order, and any other value is name order.
        If PuC708 = "B" Then
            aval(0) = "B" : adisp(0) = "商品代碼"
            aval(1) = "C" : adisp(1) = "代碼(依數字)"
            '----------20170125
            aval(2) = "A" : adisp(2) = "商品名稱"
        Else
            aval(0) = "B" : adisp(0) = "規格+代碼"
            aval(1) = "C" : adisp(1) = "規格+代碼(依數字)"
            '----------20170125
            aval(2) = "A" : adisp(2) = "規格+名稱"
        End If
        ComboListsNotDB(ComboC137, aval, adisp)
        ComboC137.SelectedValue = PuC137
        '----------2008113
        ReDim aval(2), adisp(2)
        aval(0) = "A" : adisp(0) = "限含有庫存"       '-----20170203
        aval(1) = "B" : adisp(1) = "限訂單未出"     '-----20080507
        aval(2) = "C" : adisp(2) = "限採購未到"   '-----20141231
        ComboListsNotDB(ComboBox_ckStore, aval, adisp)
        '----------

        ReDim aval(1), adisp(1)
        ' N lists items whose C27 is not Y; Y lists those with C27 = Y.
        aval(0) = "N" : adisp(0) = "有效"
        aval(1) = "Y" : adisp(1) = "失效"
        ComboListsNotDB(ComboC35, aval, adisp)

        ComboC137.BackColor = UnLockColor
        ComboBox_ckStore.BackColor = UnLockColor
        ComboC04.BackColor = UnLockColor
        ComboC35.BackColor = UnLockColor
        TxtC30.BackColor = UnLockColor
        TxtC01.BackColor = UnLockColor
        TxtC02.BackColor = SelectColor
        TxtC30.Text = ""
        TxtC30.Refresh()
        TxtC30.Focus()
        ' mydt is still empty from gHelp's query, so the query total shows 0 here.
        Call subShowCount()

        ComboBox1X.BackColor = UnLockColor
        TextBox1X.BackColor = UnLockColor
        TextBox2X.BackColor = UnLockColor
        Labelshow1.Visible = False

        '*****----20100103單據筆數
        '*****-----20100226修改保留單據
        Read_DataCount("TBA011", P單據起日, P單據迄日, P單據筆數, Me, mydt)
        '*****-----
        If PuC109 = "A" Then     '--------20070209
            If DataGridView1.RowCount = 0 Then
                CheckBoxSHO_H.Visible = False
            Else
                CheckBoxSHO_H.Visible = True
            End If
        End If

        ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtC30", ImeMode.Disable)
        '----------20180628
        If PuC715 = "A" Or PuC52 = "B" Then     '單位售價是否統一  '-----20180628
            P_V = True     '20140220
        Else
            P_V = False
        End If

        If DataGridView1.RowCount = 0 Then
            CheckBoxP.Visible = False   '-----20180716
        Else
            CheckBoxP.Visible = P_V
        End If

        '-----20190107
        If PuC837 = "A" Then     
            ' CheckBox2 is offered only when PuC837 is A; otherwise it is forced off, so ShowGrid
            ' never adds the TBA167 join.
            CheckBox2.Visible = True
        Else
            CheckBox2.Visible = False
            CheckBox2.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Builds and runs the whole search from the current controls. TOP30 is passed only by
    ''' TxtC01_TextChanged, where textlen caps the rows while typing; otherwise CheckBoxTOP500 can
    ''' cap at 500. It refreshes mydt, myRS, tb_o, aReturn, the counts and the empty-result messages
    ''' in one step.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal TOP30 As Boolean = False, Optional ByVal textlen As Integer = 1)
        ' The price window is unchecked and hidden on each query, and load_pic_x is reset so the
        ' next scroll loads pictures for the new rows.
        CheckBoxP.Checked = False
        frmSaleOff2_a.Hide()

        load_pic_x = 0

        lblimg.Visible = True : lblimg.Text = fw("資料讀取中....") : lblimg.Refresh()

        Dim mySql As String = "" : Dim i As Integer
        Dim myTOP_str As String = ""
        ' Example: one or two typed characters give top 30; three or more give top 50.
        If TOP30 Then
            '-------------20160216 '------20160801
            If textlen = 1 Then
                myTOP_str = "30"
            ElseIf textlen = 2 Then
                myTOP_str = "30"
            Else
                myTOP_str = "50"
            End If
            mySql = "select top " & myTOP_str & " rtrim(a.A01) as A01,a.C01,a.C09,rtrim(a.C04)+' '+b.C01 as C04," '-------20070529
        ElseIf CheckBoxTOP500.Checked Then
            mySql = "select top 500 rtrim(a.A01) as A01,a.C01,a.C09,rtrim(a.C04)+' '+b.C01 as C04," '-------20070529
        Else

            mySql = "select rtrim(a.A01) as A01,a.C01,a.C09,rtrim(a.C04)+' '+b.C01 as C04," '-------20070109重新整理索引碼
        End If
        mySql = mySql & "c.C01 as Qty,k.C01 as C30,"
        mySql = mySql & "0 as num1,a.C43 as s1,a.C46 as s2,'' as o1,'' as o2,"
        mySql = mySql & "c.C03 as OdQty,c.C04 as PurQty"
        ' Four opening parentheses close after TBA013, after the stock summary and after TBA105,
        ' so the optional TBA167 join attaches to the whole group.
        mySql = mySql & " from ((((TBA011 a inner join TBA013 b on a.C04=b.A01)"
        mySql = mySql & " left join " & Ft_TBB5Sum(ShowC51) & " c on a.A01=c.A01)) "  '-------20070509
        mySql = mySql & " left join TBA105 k on a.C07=k.A01)"    '------20070110 '條碼
        If CheckBox2.Checked Then
            ' Grouped by A01 so each item matches at most one row and is not repeated; the "is not
            ' null" test further down keeps only items present in TBA167.
            mySql = mySql & " left join(select A01 from TBA167 group by A01) m on a.A01=m.A01"
        End If

        ' 1=1 lets every condition below start with "and".
        mySql = mySql & " where 1=1 "                  '-------- 20071005
        '用Like 搜尋關鍵字
        If TxtC30.Text.Trim <> "" Then
            mySql = mySql & Ft_Like("and", "a.C30", TxtC30.Text)
        End If
        If Trim(ComboC04.SelectedValue) <> "" Then mySql = mySql & " and a.C04='" & ComboC04.SelectedValue & "'"
        If Trim(TxtC01.Text) <> "" Then
            ' The keyword matches name, A01, C38 or C39. The group is parenthesised so its ORs
            ' stay inside the surrounding ANDs.
            mySql = mySql & " and (" & Ft_Like("", "a.C01", TxtC01.Text) & _
                            Ft_Like("or", "a.A01", TxtC01.Text) & _
                            Ft_Like("or", "a.C38", TxtC01.Text) & _
                            Ft_Like("or", "a.C39", TxtC01.Text) & ")"    '-----20091201
        End If


        ' Supplier filter. In C51 mode the supplier's A02 values are mapped to A01 through
        ' TBA011GRIT.C01; otherwise A02 is compared to A01 directly.
        If Trim(TxtC02.Text) <> "" Then
            If ShowC51 Then
                mySql = mySql & " and a.A01 in (Select y.A01 as A01 from TBA006Item x "
                mySql = mySql & " inner join TBA011GRIT y on x.A02=y.C01 "
                mySql = mySql & " where x.A01=" & SqlInsert(TxtC02.Text) & " group by y.A01)"
            Else
                mySql = mySql & " and a.A01 in (select x.A02 from TBA006Item x "
                mySql = mySql & " where x.A01=" & SqlInsert(TxtC02.Text) & ")"
            End If
        End If


        ' Because c is left-joined, items with no summary row have null C01, C03 and C04, fail
        ' these <> 0 tests and drop out.
        If ckStore.Checked Then
            Select Case ComboBox_ckStore.SelectedValue
                Case "A" '庫存
                    mySql = mySql & " and c.C01<>0 "
                Case "B" '訂單未出
                    mySql = mySql & " and c.C03<>0 "
                Case "C" '採購未到
                    mySql = mySql & " and c.C04<>0 "
            End Select
        End If
        If ComboC35.SelectedValue = "Y" Then            '----------20080126
            mySql = mySql & " and a.C27='Y' "
        Else
            mySql = mySql & " and a.C27<>'Y'"
        End If
        mySql = mySql & " and a.C17=''"     '-----20080602
        '---------20170126
        If ShowC51 Then
            mySql = mySql & " and a.C51='Y'"
        Else
            mySql = mySql & " and a.C51=''"
        End If

        If CheckBox2.Checked Then
            mySql = mySql & " and m.A01 is not null"
        End If

        ' Appending "" turns a Nothing selection into an empty string, so no case matches.
        Select Case ComboBox1X.SelectedValue & ""
            Case "A01B"
                If TextBox1X.Text <> "" And TextBox2X.Text <> "" Then
                    Dim ilen As Integer = 0
                    ' The code range compares strings, so an equal-length test is added. Between
                    ' '10' and '20' alone would admit '100' or '1999'; requiring the longer
                    ' trimmed bound's length, here 2, keeps only two-character codes.
                    mySql = mySql & String.Format(" and a.A01 between {0} and {1} ", SqlInsert(TextBox1X.Text), SqlInsert(TextBox2X.Text))
                    ilen = DirectCast(TextBox1X.Text.Trim, String).Length
                    If TextBox2X.Text.Trim.Length > ilen Then
                        ilen = TextBox2X.Text.Trim.Length
                    End If
                    mySql = mySql & String.Format(" and len(rtrim(a.A01))={0}", SqlInsert(ilen, True))
                End If
            Case "Qty"      '20070109
                If TextBox1X.Text <> "" And TextBox2X.Text <> "" Then
                    ' The stock range treats a missing summary row as 0.
                    mySql = mySql & String.Format(" and " & Ft_IIF_Isnull("c.C01", "0") & " between {0} and {1} ", SqlInsert(TextBox1X.Text, True), SqlInsert(TextBox2X.Text, True))
                End If
        End Select


        If ComboC35.SelectedValue = "Y" Then          '----------20080118
            lRetFlag = "1"
        Else
            lRetFlag = "0"
        End If

        Select Case PuC137  '----20080126
            Case "B"    '依完整
                mySql = mySql & " order by " & _
                    "right('" & SpaceFlag(PuC730, 0, "0") & "'+" & _
                    "rtrim(right(a.A01," & CInt(PuC730) & "))," & CInt(PuC730) & ") "  '右靠左補 "001"-->"0001
            Case "C"
                mySql = mySql & " order by a.A01"           '依完整
            Case Else
                mySql = mySql & " order by a.C01"
        End Select

        mydt.Clear()

        AdoConn1.objCmd.CommandText = mySql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmItem" Then
                CType(Me.Owner, frmItem).qry_sql = mySql
            End If
        End If
        aReturn(0) = TxtC01.Text.Trim          '回傳 
        aReturn(1) = CType(ComboC04.SelectedValue, String)
        aReturn(2) = TxtC30.Text.Trim
        If ComboC35.SelectedValue = "Y" Then
            aReturn(3) = "1"        '------20080118**轉換為有效
        Else
            aReturn(3) = "0"
        End If
        '----20070126
        aReturn(4) = mySql          '回傳查詢的sql


        If PuC708 = "A" Then
            Call pro_data_shot(mydt, DataGridView1)
        End If

        ' Fields not filtered in SQL are narrowed after the fill by pro_find_data, and only when
        ' both bounds are filled.
        Select Case ComboBox1X.SelectedValue & "" '----20070516
            Case "A01B", "Qty"
                '不作資料改變
            Case Else
                If TextBox1X.Text <> "" And TextBox2X.Text <> "" Then
                    Call pro_find_data(mydt, ComboBox1X.SelectedValue, TextBox1X.Text, TextBox2X.Text, DataGridView1)       '-------20070509
                End If
        End Select

        ' Rebound after every change to mydt. subShowCount reads mydt's row count, so it follows
        ' the fill.
        myRS.DataSource = mydt
        myRS.ResetBindings(False)
        subShowCount() '----20100314移到此
        If CheckBox1.Checked Then
            ' Called directly because the box is already checked and no CheckedChanged event would
            ' fire to reload pictures.
            CheckBox1_CheckedChanged(CheckBox1, System.EventArgs.Empty)
        End If
        ' This snapshot is what gHelp hands back through tb_r.
        tb_o = mydt.Copy

        ' With no rows, the hint is hidden when browsing invalid items. Otherwise it says nothing
        ' valid matched, and adds that the item may be invalid when a keyword was typed. The
        ' export, barcode and label links show only when rows exist.
        If mydt.Rows.Count = 0 Then
            '*****-----20100314
            If ComboC35.SelectedValue.ToString.Trim = "Y" Then
                Labelshow1.Visible = False
            Else
                Labelshow1.Visible = True
                Labelshow1.Text = fw("查無有效商品")
                If TxtC01.Text.Trim <> "" And
                   ComboC35.SelectedValue <> "Y" And
                   DataGridView1.RowCount = 0 Then
                    Labelshow1.Text = fw("查無有效商品，可能商品狀態已【失效】")
                End If
            End If

            '*****-----

            linkToExcel.Visible = False
            linkToBarcode.Visible = False
            linkToLab.Visible = False
        Else
            Labelshow1.Visible = True
            Labelshow1.Text = fw("任意列快擊2下，回主畫面")
            linkToExcel.Visible = True
            linkToBarcode.Visible = True
            linkToLab.Visible = True
        End If

        '*****----20100103單據筆數
        '*****-----20100226修改保留單據
        Read_DataCount("TBA011", P單據起日, P單據迄日, P單據筆數, Me, mydt, True)
        '*****-----

        If TOP30 Then    '-----20070608
            ' Appends the top-N hint once; the InStr check stops it repeating on every keystroke.
            If InStr_fw(Me.Text, "關鍵字查詢") = 0 Then
                Me.Text = Me.Text & fw("(關鍵字查詢，為加快速度；僅列出前" & myTOP_str & "筆，如需看全部資料請按Enter)")
            End If
        Else
            Me.Text = Me.Text.Replace(fw("(關鍵字查詢，為加快速度；僅列出前" & myTOP_str & "筆，如需看全部資料請按Enter)"), "")
        End If
        lblimg.Visible = False : lblimg.Refresh()


        If PuC109 = "A" Then     '--------20070209
            ' Same visibility rule as in Load, re-evaluated for the new result.
            If DataGridView1.RowCount = 0 Then
                CheckBoxSHO_H.Visible = False
            Else
                CheckBoxSHO_H.Visible = True
            End If
        End If

        If DataGridView1.RowCount = 0 Then
            CheckBoxP.Visible = False   '-----20180716
        Else
            CheckBoxP.Visible = P_V
        End If


    End Sub
    ''' <summary>
    ''' Choosing a category clears the C30 filter and runs an uncapped query.
    ''' </summary>
    Private Sub ComboC04_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC04.SelectionChangeCommitted
        TxtC30.Text = ""
        Call ShowGrid(False, 1)
        DataGridView1.Focus()   '------20090731
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Errors while loading pictures are swallowed, leaving the grid without them.
        Try
            If CheckBox1.Checked Then
                DataGridView1.Columns(ColImage).Width = 60     '圖片欄寬
                Call grid_load_pic(DataGridView1, mydt, 0, 14, "A01")
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Every change reruns the search, including changes made by the supplier picker.
    ''' </summary>
    Private Sub TxtC02_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC02.TextChanged
        Call ShowGrid()
    End Sub

    ''' <summary>
    ''' Opens frmSupplierQuest on TBA006 rows with C19 = A. The chosen code, aAllFlag(1), goes to
    ''' TxtC02, and its TextChanged reruns the search when the code changes; aAllFlag(3) goes to
    ''' Label3. Cancel clears both.
    ''' </summary>
    Private Sub TxtC02_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly = True Then
            Exit Sub
        End If
        Dim aHead() As String = Nothing
        Dim aWidth() As Double = Nothing
        Dim aSelFlag() As String = Nothing
        Dim aAllFlag() As String = Nothing
        Dim strMsgText As String = ""
        Dim strSQL As String = ""
        strMsgText = LanguageText("1298")
        ReDim aHead(3), aWidth(3), aSelFlag(3), aAllFlag(3)
        aHead(1) = Fun_frmAuto.fw("代碼") : aWidth(1) = "1"
        aHead(2) = Fun_frmAuto.fw("名稱") : aWidth(2) = "1"
        aHead(3) = Fun_frmAuto.fw("簡稱") : aWidth(3) = "1"
        strSQL = " Select  a.A01,a.C01,a.C02 "
        strSQL &= " From TBA006 a Where 1=1  and a.C19='A' "     '-----20080609只顯示有效廠商
        strSQL &= " order by a.A01  "
        If frmSupplierQuest.gHelp(strMsgText, strSQL, aHead, aWidth, aAllFlag, aSelFlag, "A") Then    '選項設定
            TxtC02.Text = aAllFlag(1)
            Label3.Text = aAllFlag(3)      '-----20070405組合
        Else
            TxtC02.Text = ""    '------20070405
            Label3.Text = ""    '----20070504
        End If
        ' mydt already holds the supplier's result here because the TextChanged search ran
        ' synchronously. The InStr check keeps the note from being added twice.
        If mydt.Rows.Count = 0 _
            AndAlso InStr_fw(Label3.Text, "該廠商") = 0 Then
            Label3.Text &= "  ( 該廠商無所屬商品，請至【廠商】新增所屬商品 )"
        End If

    End Sub
    ''' <summary>
    ''' Saves the screen positions of side windows that are still visible under FORMPOS. It then
    ''' writes CheckBox1's state to TBA001WH.C105 for PuWarehouse (A when checked, B when not), only
    ''' when it differs from PuC105, and keeps PuC105 in step.
    ''' </summary>
    Private Sub frmItemQuest_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim stdata As String
        Dim lsw As Boolean
        If prnItemList2_a.Visible Then
            Call ini_rw("FORMPOS", "frmItemQuest_2_X", prnItemList2_a.Location.X.ToString)
            Call ini_rw("FORMPOS", "frmItemQuest_2_Y", prnItemList2_a.Location.Y.ToString)
        End If

        If frmSaleOff2_a.Visible Then
            Call ini_rw("FORMPOS", "frmItemQuest_1_X", frmSaleOff2_a.Location.X.ToString)
            Call ini_rw("FORMPOS", "frmItemQuest_1_Y", frmSaleOff2_a.Location.Y.ToString)
        End If

        If PuC105 = "A" Then lsw = True Else lsw = False
        If lsw <> CheckBox1.Checked Then
            stdata = " Update TBA001WH Set "
            stdata &= String.Format("C105={0}", SqlInsert(IIf(CheckBox1.Checked, "A", "B"), False))
            stdata &= " where A01='" & PuWarehouse & "'"
            PuC105 = IIf(CheckBox1.Checked, "A", "B")  '-----20140227**
            AdoConn1.objCmd.CommandText = stdata
            AdoConn1.objCmd.ExecuteNonQuery()
        End If

    End Sub

    Private Sub TxtC01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC01.KeyPress
        ' Enter clears the category and C30 filters and runs an uncapped query. It then moves to
        ' the row whose A01 equals the typed text and selects that row's column 2 cell. Any
        ' failure while locating is swallowed, leaving the refreshed grid as it is.
        If e.KeyChar = Chr(Keys.Enter) Then
            If TxtC01.Text.Trim <> "" Then
                ComboC04.SelectedValue = ""        '-71頁****
                TxtC30.Text = ""        '----129頁********-------
                Call ShowGrid()

                Dim mIndex As Integer


                Try
                    mIndex = myRS.Find("A01", TxtC01.Text)
                    myRS.Position = mIndex      '設定指標位置
                    DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
                    DataGridView1.Item(2, myRS.Position).Selected = True        '選取
                    DataGridView1.Refresh()

                    TxtC01.SelectionStart = 0
                    TxtC01.SelectionLength = TxtC01.Text.Length

                Catch ex As Exception

                End Try


            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter searches by C30. With pub_size_color, the first C01 name for that C30 is cut down to a
    ''' base name and the search runs on that name instead, so the item's variants are listed with
    ''' the scanned one selected.
    ''' </summary>
    Private Sub TxtC30_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC30.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If TxtC30.Text.Trim <> "" Then
                Try
                    ComboC04.SelectedValue = ""        '-71頁****
                    TxtC01.Text = ""        '----129頁********-------
                    If pub_size_color Then      '有色碼才做
                        '大小顏色搜尋
                        Dim stdata As String = ""
                        Dim c2 As String = ""
                        Dim c3 As String = ""
                        Dim mdt As New DataTable
                        stdata = "select top 1 C01 from TBA011 where C30=" & SqlInsert(TxtC30.Text.Trim)
                        If ShowC51 Then
                            stdata = stdata & " and C51='Y'"
                        Else
                            stdata = stdata & " and C51=''"
                        End If


                        c2 = Fun_Days.Fun_GetData(AdoConn1, stdata)
                        c2 = c2.Trim
                        c3 = c2
                        If c2.Trim <> "" Then
                            Dim issetok As Boolean = False
                            ' Base-name rules, tried in order: cut at the first '-', else at the
                            ' first '_', else, when the first ')' is the last character, at the
                            ' last '('. Example: 'Tee-Red-L' gives 'Tee' and 'Tee(Blue)' gives
                            ' 'Tee', while 'Tee(a)(b)' stays whole because its first ')' is not
                            ' last.
                            If InStr_fw(c2, "-") <> 0 Then
                                c3 = c2.Remove(c2.IndexOf("-"))
                                issetok = True
                            End If

                            If Not issetok Then
                                If InStr_fw(c2, "_") <> 0 Then
                                    c3 = c2.Remove(c2.IndexOf("_"))
                                    issetok = True
                                End If
                            End If
                            If Not issetok Then
                                If InStr_fw(c2, ")") <> 0 And c2.IndexOf(")") = c2.Length - 1 Then
                                    c3 = c2.Remove(c2.LastIndexOf("("))
                                    issetok = True
                                End If
                            End If
                            ' The name search runs only when a rule shortened the name; any '['
                            ' suffix is then removed as well.
                            If c2 <> c3 Then
                                If InStr_fw(c3, "[") <> 0 Then
                                    c3 = c3.Remove(c3.IndexOf("["))
                                End If
                                ' Setting TxtC01 fires its TextChanged, which runs a capped search
                                ' before the uncapped one below.
                                TxtC01.Text = c3
                                TxtC30.Text = ""        '----129頁********-------
                                Call ShowGrid()

                                Dim mIndex As Integer
                                ' Finds the scanned item by its full name c2 among the refreshed
                                ' rows.
                                mIndex = myRS.Find("C01", c2)
                                DataGridView1.ClearSelection()
                                DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
                                myRS.Position = mIndex      '設定指標位置
                                DataGridView1.Item(2, myRS.Position).Selected = True        '選取
                                DataGridView1.Refresh()
                                ' Clearing TxtC01 fires TextChanged on empty text, which does
                                ' nothing, so the grid keeps this result.
                                TxtC01.Text = ""        '----129頁********-------
                                Exit Sub
                            End If
                        End If
                    End If

                    ' When no shorter name was derived, the search uses the C30 text itself, and
                    ' the box is then cleared for the next entry.
                    Call ShowGrid()

                    TxtC30.Text = ""        '----129頁********-------
                Catch ex As Exception
                    MsgBox(Err.Description())
                End Try

            End If
        End If

    End Sub



    Private Sub TxtC01_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01.TextChanged
        ' Typing runs a capped search on each change. A single character that CLEN counts as 1 is
        ' skipped; wider single characters and longer text are searched.
        If TxtC01.Text.Trim <> "" Then   '--不是大小顏色才做
            If CLEN(TxtC01.Text.Trim.Substring(0, 1)) = 1 And TxtC01.Text.Trim.Length = 1 Then
                Exit Sub
            End If

            ComboC04.SelectedValue = ""        '-71頁****
            TxtC30.Text = ""        '----129頁********-------
            Call ShowGrid(True, TxtC01.Text.Length)
        End If

    End Sub

    ''' <summary>
    ''' Pictures load only on the first scroll after each query, tracked by load_pic_x, which
    ''' ShowGrid resets to 0; pub_sco_times counts every scroll.
    ''' </summary>
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        '----大量
        If CheckBox1.Checked Then
            DataGridView1.Columns(ColImage).Width = 60     '圖片欄寬
            pub_sco_times += 1
            If load_pic_x = 0 Then
                lblimg.Visible = True : lblimg.Text = fw("圖片讀取中....") : lblimg.Refresh()
                Call grid_load_pic(DataGridView1, mydt, 0, ColImage, "A01")
                lblimg.Visible = False : lblimg.Refresh()
                load_pic_x += 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' 0 means pictures have not yet been loaded by scrolling for the current result.
    ''' </summary>
    Dim load_pic_x As Integer = 0



    Private Sub TextBox2X_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2X.KeyPress
        ' Enter in the upper bound runs the search only when both bounds are numeric, whatever
        ' field is chosen.
        If e.KeyChar = Chr(Keys.Enter) Then
            If TextBox2X.Text.Trim <> "" Then
                If IsNumeric(TextBox1X.Text.Trim) And IsNumeric(TextBox2X.Text.Trim) Then
                    Call ShowGrid()
                Else
                    MsgBox_fw("此處僅能輸入數字區間，如需輸入非數字" & strNewLine2 & _
                          "請使用關鍵字。")
                End If
            End If
        End If
    End Sub

    Private Sub ComboBox1X_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1X.SelectionChangeCommitted
        ' Only the caption next to the range boxes changes; no search runs.
        Select Case ComboBox1X.SelectedValue
            Case "A01"      '20070502
                Label6.Text = fw("號碼")     '-----20081016
            Case "A01B"
                Label6.Text = fw("區間")    '-----20081016
            Case "C01"
                Label6.Text = fw("規格")     '-----20081016
            Case "C09"
                Label6.Text = fw("價格")     '-----20081016
            Case "Qty"                                          '庫存 
                Label6.Text = fw("數量")     '-----20081016
        End Select
        Label6.Refresh()
    End Sub


    Private Sub TextBox1X_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1X.KeyPress
        ' Enter in the lower bound accepts non-numeric bounds only for A01B, the string code
        ' range; other fields need two numbers.
        If e.KeyChar = Chr(Keys.Enter) Then
            If TextBox1X.Text.Trim <> "" Then
                If Not (IsNumeric(TextBox1X.Text.Trim) And IsNumeric(TextBox2X.Text.Trim)) _
                   AndAlso ComboBox1X.SelectedValue & "" <> "A01B" Then
                    MsgBox_fw("此處僅能輸入數字區間，如需輸入非數字" & strNewLine2 & _
                         "請使用關鍵字。")
                Else
                    Call ShowGrid()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A changed sort choice is stored in TBA001WH.C137 for PuWarehouse and in PuC137 before
    ''' searching, because ShowGrid orders by PuC137, not by the combo.
    ''' </summary>
    Private Sub ComboC137_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC137.SelectionChangeCommitted
        Dim mstr As String, mstr2 As String = ""    '-----20080126

        If ComboC137.SelectedValue = Nothing Then
            mstr2 = ""
        Else
            mstr2 = ComboC137.SelectedValue.ToString.Trim
        End If
        If mstr2 <> "" Then
            If PuC137 <> mstr2 Then
                '寫到資料庫
                mstr = " Update TBA001WH Set "
                mstr &= String.Format("C137={0}", SqlInsert(mstr2))
                mstr &= " where A01='" & PuWarehouse & "'"
                AdoConn1.objCmd.CommandText = mstr
                AdoConn1.objCmd.ExecuteNonQuery()
                PuC137 = mstr2  '-----20170131
            End If
        End If

        Call ShowGrid()
        DataGridView1.Focus()   '------20090731
    End Sub

    Private Sub ComboC35_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC35.SelectionChangeCommitted
        Call ShowGrid()
    End Sub

    Private Sub linkToExcel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkToExcel.LinkClicked
        ' Nothing is exported from an empty grid; the image flag passed follows PubItemImageShow.
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        lblOut.Visible = True
        If PubItemImageShow Then
            SubGridToExlcel2(Apppath & "\Excel\book2.xlsx", DataGridView1, True, 0)
        Else
            SubGridToExlcel2(Apppath & "\Excel\book2.xlsx", DataGridView1, False, 0)
        End If
        lblOut.Visible = False
    End Sub

    Private Sub ckStore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckStore.CheckedChanged
        Call ShowGrid()
    End Sub
    ''' <summary>
    ''' Row 0 of the union counts valid items (C27 not Y) and row 1 counts invalid ones with a blank
    ''' C17, both in the current C51 mode. Union all keeps two rows even when the counts are equal;
    ''' a plain union would merge them and Rows(1) would fail. The query total comes from mydt, so
    ''' call this after the fill.
    ''' </summary>
    Private Sub subShowCount()
        '-----20100314
        Dim mySql As String, mysql2 As String
        If ShowC51 Then
            mysql2 = " and C51='Y'"
        Else
            mysql2 = " and C51=''"
        End If
        mySql = "select count(*) from TBA011 where C27<>'Y' " & mysql2 & " union all " & _
                "select count(*) from TBA011 where C27='Y' and rtrim(C17)='' " & mysql2


        Dim dt As New DataTable
        If Fun_GetData(Fun_Days.AdoConn1, mySql, dt) Then
            lblcount.Text = fw("有效商品 " + dt.Rows(0)(0).ToString + " 筆,失效 " + dt.Rows(1)(0).ToString + " 筆；查詢資料共 " & mydt.Rows.Count & " 筆")
        Else
            lblcount.Text = ""
        End If
    End Sub

    Private Sub CheckBoxSHO_H_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSHO_H.CheckedChanged
        ' Shows the shared prnItemList2 window for the current row's A01, or hides it when
        ' unchecked.
        If CheckBoxSHO_H.Checked Then
            prnItemList2_a.Owner = Me
            prnItemList2_a.gHelp(DataGridView1.Item("A01", DataGridView1.CurrentCell.RowIndex).Value.ToString.Trim, "0", ShowC51)
            prnItemList2_a.Show()
        Else
            prnItemList2_a.Hide()
        End If
        Me.Focus()  '------20100810
    End Sub
    ''' <summary>
    ''' One instance of each side window lives as long as the form; handlers show, hide and retarget
    ''' them rather than creating new ones.
    ''' </summary>
    Dim prnItemList2_a As New prnItemList2
    Dim frmSaleOff2_a As New frmSaleOff2

    ''' <summary>
    ''' Keeps visible side windows on the current row: the stock list is reloaded, and the price
    ''' window gets the new A01 and title.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellChanged
        If prnItemList2_a.Visible Then
            prnItemList2_a.Owner = Me
            prnItemList2_a.gHelp(DataGridView1.Item("A01", DataGridView1.CurrentCell.RowIndex).Value.ToString.Trim, "0", False)      '切換到其他項狀況
        End If
        If frmSaleOff2_a.Visible Then
            frmSaleOff2_a.Owner = Me
            frmSaleOff2_a.Text = DataGridView1.Item("A01", DataGridView1.CurrentCell.RowIndex).Value.ToString.Trim & "-" & "售價查看"
            frmSaleOff2_a.proid = DataGridView1.Item("A01", DataGridView1.CurrentCell.RowIndex).Value.ToString.Trim
            frmSaleOff2_a.setPrice(Nothing, 0)
        End If
    End Sub

    Private Sub ComboBox_ckStore_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_ckStore.SelectionChangeCommitted
        Call ShowGrid()
    End Sub

    Private Sub linkToBarcode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkToBarcode.LinkClicked

        'Barcode
        Dim mfrmBarcode2 As New frmBarcode2()
        mfrmBarcode2.Owner = Me
        ' Hands the current result and the chosen sort value to frmBarcode2.
        Call mfrmBarcode2.gHelp(mydt, ComboC137.SelectedValue)
    End Sub

    Private Sub CheckBoxP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxP.CheckedChanged
        ' Checking loads the price window for the current row's A01; unchecking hides it. ShowGrid
        ' unchecks it on each query.
        If CheckBoxP.Checked Then
            frmSaleOff2_a.Owner = Me
            frmSaleOff2_a.Text = DataGridView1.Item("A01", DataGridView1.CurrentCell.RowIndex).Value.ToString.Trim & "-" & "售價查看"
            frmSaleOff2_a.proid = DataGridView1.Item("A01", DataGridView1.CurrentCell.RowIndex).Value.ToString.Trim
            If frmSaleOff2_a.setPrice(Nothing, 0) Then
            End If

        Else
            frmSaleOff2_a.Hide()
        End If
        Me.Focus()  '------20100810
    End Sub
    ''' <summary>
    ''' Set by the EZ_POWER call in Load and read there to choose which label or link is shown.
    ''' </summary>
    Dim EXEC1 As Boolean = True
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkToLab.LinkClicked
        '商標
        If mydt.Rows.Count >= 1 Then
            pri_datatable_item_itemname_qty(mydt, "A01", "C01", "Qty")
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        MsgBox_fw("【注意!!!】" & strNewLine & _
                         "商品縮圖最大顯示範圍為500筆，" & strNewLine & _
                        "請縮小查詢條件以顯示商品縮圖。")
    End Sub

    Private Sub LinkLabel_OD_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_OD.LinkClicked
        ' PuC708 B opens FrmOption; any other value opens frmItemSizeSort. Both are modal and
        ' owned by this form.
        If PuC708 = "B" Then
            Dim mfrmOption100 As New FrmOption()
            mfrmOption100.Owner = Me
            Call mfrmOption100.ShowDialog()    '選項檔樹狀目錄建置
        Else
            Dim mfrmOption As New frmItemSizeSort()
            mfrmOption.Owner = Me
            Call mfrmOption.ShowDialog()    '選項檔樹狀目錄建置
        End If
    End Sub

    Private Sub frmItemQuest_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        Try
            ' F8 opens the tool window through Power_show; errors are reported through ShowMsg.
            If e.KeyCode = Keys.F8 Then  '開啟工具
                Call Power_show(Me, , "")
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try

    End Sub


End Class
