' Shows and edits one product's sales pricing: its price per location, the customer-identity
' discounts that apply to it, and the settings that switch those features on or off. A caller
' first invokes gHelp, which fills the header from its arguments and loads the combo lists. It
' then calls SHOWDATA, which rebuilds the settings combos through setcombo and fills the grid for
' the selected tab. ShowGrid and ShowGrid0 refill the shared tables mydt2 and mydt3 in place.
' gHelp's zero-price check and the log snapshot in SHOWDATA read those same tables. The permission
' flags edit1 and pub_del1 decide which panels stay enabled or visible.
Partial Public Class frmItemWHALL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 顯示在 frmItem 使用
    ''' </summary>
    ''' <param name="byItem">商品編號</param>
    Public Function gHelp(byItem As String, byItemName As String, byItemMoney As String, Optional byItemMoney_staff As String = "", Optional byItem_kind As String = "") As Boolean
        ' TxtA01 must be set before SHOWDATA runs, because every grid query below reads the
        ' product key from this box rather than from byItem.
        Panel2.Visible = False
        TxtA01.Text = byItem

        TxtC01.Text = byItemName
        ' The zero-price test near the end reads this formatted text back through CDBL_X, so it
        ' sees the value as FormatRound rendered it.
        TxtMoney.Text = FormatRound(byItemMoney, False, False)

        ' The category list is loaded from TBA013 only on the first call for this form instance.
        ' Each item's value is A01 and its text is the trimmed code plus the name, ordered by C02
        ' then A01.
        If Me.ComboC04.Items.Count = 0 Then
            ComboLists(Me.ComboC04, "Select A01 as cNo,rtrim(A01)+' '+C01 as cText From TBA013 order by C02,A01", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        End If

        ' The two arrays are parallel: arrData holds stored values and arrText holds the captions
        ' at the same index. Each ReDim without Preserve empties them before the next list is
        ' built.
        Dim arrData() As String
        Dim arrText() As String
        ReDim arrData(1)
        ReDim arrText(1)
        arrData(0) = "A"
        arrText(0) = "折數"
        arrData(1) = "B"
        arrText(1) = "特價"
        ComboListsNotDB(DataGridViewTextBoxColumn6, arrData, arrText)

        ReDim arrData(2)
        ReDim arrText(2)
        arrData(0) = ""
        arrText(0) = "不區分"
        arrData(1) = "N"
        arrText(1) = "未用完"
        arrData(2) = "Y"
        arrText(2) = "已用完"
        ComboListsNotDB(Me.ComboTrack, arrData, arrText)
        ' The usage filter defaults to "N", so only entries not yet used up show until the user
        ' changes it.
        ComboTrack.SelectedValue = "N"

        ReDim arrData(2)
        ReDim arrText(2)
        arrData(0) = ""
        arrText(0) = "不區分"
        arrData(1) = "N"
        arrText(1) = "未過期"
        arrData(2) = "Y"
        arrText(2) = "已過期"
        ComboListsNotDB(Me.ComboTrack1, arrData, arrText)
        ComboTrack1.SelectedValue = "N"

        Dim mySql As String = ""
        Dim myDt As DataTable
        ' With no staff price passed in, the staff price C06 and category C04 are read from TBA011
        ' by product code, with quotes doubled (O'K becomes 'O''K'). Only the first row is used.
        ' If Fun_GetData returns False, both fields keep their previous contents.
        If byItemMoney_staff = "" Then
            mySql = "select C06,C04 from TBA011 where A01='" & byItem.Trim.Replace("'", "''") & "'"
            myDt = New DataTable
            If Fun_GetData(AdoConn1, mySql, myDt, False) Then

                TxtMoney_STAFF.Text = FormatRound(myDt.Rows(0)("C06").ToString.Trim, False, False)
                ComboC04.SelectedValue = myDt.Rows(0)("C04").ToString.Trim
            End If
        Else
            ' A caller that already knows the staff price and category skips the lookup, and its
            ' values are used exactly as given.
            TxtMoney_STAFF.Text = FormatRound(byItemMoney_staff, False, False)
            ComboC04.SelectedValue = byItem_kind
        End If

        ' Both flags are True, so setcombo and ShowGridX run before the loader for the current
        ' tab.
        SHOWDATA(Me.TabControl4.SelectedIndex, True, True)

        ' allow1 stays True only when the product price is zero and every row of mydt2 has a zero
        ' C01. For example, price 0 with location prices 0 and 0 gives True, and a location price
        ' of 120 gives False. A product price of 100 gives False without scanning the rows. mydt2
        ' is read as it stands after SHOWDATA.
        allow1 = True
        If CDBL_X(TxtMoney.Text) = 0 Then
            For i As Integer = 0 To mydt2.Rows.Count - 1
                If CDBL_X(mydt2.Rows(i)(Me.ColC01).ToString.Trim) <> 0 Then
                    allow1 = False
                    Exit For
                End If
            Next
        Else
            allow1 = False
        End If
        ' The checks below branch on edit1 and pub_del1 as they stand after this call, which uses
        ' frmItem's form id.
        EZ_POWER(frmItem.myFromID, True, edit1, pub_del1, True, Nothing, Nothing, Nothing, Nothing, True)
        ' Without edit permission, all six settings panels are disabled, although they stay
        ' visible.
        If edit1 = False Then
            Panel1_1.Enabled = False
            Panel1_3.Enabled = False
            Panel1_2.Enabled = False
            Panel1_21.Enabled = False

            Panel1_4.Enabled = False
            Panel1_5.Enabled = False
        End If

        ' pub_del1 alone decides whether the customer-identity price panel is shown. When it is
        ' hidden, the tab caption tells the user to press F8 instead.
        If pub_del1 = False Then
            TabPage12.Text = fw("無權限-按F8")
            Me.Panel1_1.Visible = False
        Else
            TabPage12.Text = fw("顧客身份售價")
            Me.Panel1_1.Visible = True
        End If
        ' No path returns False; failures inside the called routines are reported by them rather
        ' than through this result.
        Return True
    End Function

    Private Sub frmSaleCode_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim myDt As New DataTable
        ' The Finally block calls sub_FormLoadMose(False), so the loading state is reset even when
        ' setup throws.
        sub_FormLoadMose(True)
        '圖示
        Me.Icon = MBastIn.AppFromIcon()
        '設定抬頭
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & "商品銷售策略"
        '設定語系
        SetFontSize(Me)
        ' The form's right edge is aligned with the owner's right edge. For an owner at X 100 and
        ' width 800, a 500-wide form lands at X 400. It is level with the owner's top for
        ' frmItemMain and 50 pixels lower for any other owner.
        If Not Owner Is Nothing Then
            If Owner.Name = "frmItemMain" Then
                Me.Location = New Point(Owner.Location.X + (Owner.Width - Me.Width), Owner.Location.Y)
            Else
                Me.Location = New Point(Owner.Location.X + (Owner.Width - Me.Width), Owner.Location.Y + 50)
            End If
        End If
        Try

            ImeSet(Me, "TextBox", ImeMode.OnHalf, "", ImeMode.Disable)


            ' When EXEC1 comes back False, the seven global setting combos are disabled, so these
            ' shared settings cannot be changed from this form.
            EZ_POWER(FrmOption.myFromID, True, True, True, True, Nothing, Nothing, Nothing, Nothing, EXEC1)
            If EXEC1 = False Then
                Me.ComboC52.Enabled = False
                Me.ComboC715.Enabled = False
                Me.ComboC141.Enabled = False
                Me.ComboC712.Enabled = False
                Me.ComboC703.Enabled = False
                Me.ComboC791.Enabled = False
                Me.ComboC777.Enabled = False

            End If


            ' Locks reads edit1 at this moment, so the price boxes take their read-only state from
            ' whatever edit1 holds when the form loads.
            Locks()
            ' Four entries bind to the discount-type column: none, A, B and C.
            Dim arrData(3) As String
            Dim arrText(3) As String


            arrData(0) = ""
            arrText(0) = fw("無")
            arrData(1) = "A"
            arrText(1) = fw("特價")
            arrData(2) = "B"
            arrText(2) = fw("折價")
            arrData(3) = "C"
            arrText(3) = fw("折數")
            ComboListsNotDB(G2折扣類型, arrData, arrText)

            ' The discount basis column offers no discount (empty), unit price (A) or total price
            ' (C).
            ReDim arrData(2)
            ReDim arrText(2)
            arrData(0) = ""
            arrText(0) = fw("不折扣")
            arrData(1) = "A"
            arrText(1) = fw("單價")
            arrData(2) = "C"
            arrText(2) = fw("總價")
            ComboListsNotDB(G2折扣依據, arrData, arrText)


            ' The date range runs from three months before Cdays() up to Cdays(). DateAdd clamps
            ' the day to the last day of a shorter target month.
            TxtDay1_7.Text = FormatDay(DateAdd(DateInterval.Month, -3, Cdays()), "yyyy/MM/dd")
            TxtDay2_7.Text = Cdays()

            ReDim arrData(2)
            ReDim arrText(2)
            arrData(0) = ""
            arrText(0) = "不區分"
            arrData(1) = "N"
            arrText(1) = "未追蹤"
            arrData(2) = "Y"
            arrText(2) = "已追蹤"
            ComboListsNotDB(Me.ComboTrack7, arrData, arrText)

            ' Only ComboTrack gets a default value here; ComboTrack7 is bound without a selected
            ' value.
            ComboTrack.SelectedValue = "N"
            ComboTrack.Visible = True

            ' Unless PuC956 is "A", tab 2's caption is blanked and the C703 setting with its panel
            ' is hidden.
            If PuC956 <> "A" Then
                TabPage2.Text = ""
                Label703.Visible = False
                ComboC703.Visible = False
                Panel1_4.Visible = False
            End If
        Catch ex As Exception
            ' On any setup failure the message is shown and the form is hidden rather than closed,
            ' so the instance still exists.
            ShowMsg(Me, ex, Err, "", False)

            Me.Hide()
        Finally
            sub_FormLoadMose(False)

            myDt.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Each settings combo is bound, given its current global PuC value, and then its commit
    ''' handler is run so the dependent controls match. Option A on ComboC52 exists only when
    ''' Pub_USE_XYZ013 is True.
    ''' </summary>
    Private Sub setcombo()
        Dim arrData(1) As String
        Dim arrText(1) As String

        If Pub_USE_XYZ013 = True Then
            ReDim arrData(2)
            ReDim arrText(2)
            arrData(0) = "A"
            arrText(0) = "卡片折扣"
            arrData(1) = "B"
            arrText(1) = "啟用"
            arrData(2) = "Z"
            arrText(2) = "不啟用"
            ComboListsNotDB(ComboC52, arrData, arrText)
        Else
            ReDim arrData(1)
            ReDim arrText(1)
            arrData(0) = "B"
            arrText(0) = "啟用"
            arrData(1) = "Z"
            arrText(1) = "不啟用"
            ComboListsNotDB(ComboC52, arrData, arrText)
        End If

        ReDim arrData(1)
        ReDim arrText(1)
        arrData(0) = "A"
        arrText(0) = "啟用"
        arrData(1) = "B"
        arrText(1) = "不啟用"
        ComboListsNotDB(ComboC703, arrData, arrText)

        ' C715, C791 and C777 reuse the A/B list just built for C703, since the arrays are not
        ' reassigned in between.
        ComboListsNotDB(ComboC715, arrData, arrText)
        ComboListsNotDB(ComboC791, arrData, arrText)
        ComboListsNotDB(ComboC777, arrData, arrText)

        ' In this list B is listed first and means the sale counts toward performance.
        ReDim arrData(1)
        ReDim arrText(1)
        arrData(0) = "B"
        arrText(0) = "計算業績"
        arrData(1) = "A"
        arrText(1) = "不計算業績"
        ComboListsNotDB(ComboC712, arrData, arrText)

        ReDim arrData(1)
        ReDim arrText(1)
        arrData(0) = "A"
        arrText(0) = "不啟用"
        arrData(1) = "B"
        arrText(1) = "啟用"
        ComboListsNotDB(ComboC141, arrData, arrText)

        ComboC52.BackColor = UnLockColor
        ComboC52.SelectedValue = PuC52
        ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so each handler
        ' is called directly to apply the loaded value.
        ComboC52_SelectionChangeCommitted(ComboC52, System.EventArgs.Empty)

        ComboC715.BackColor = UnLockColor
        ComboC715.SelectedValue = PuC715
        ComboC715_SelectionChangeCommitted(ComboC715, System.EventArgs.Empty)

        ComboC703.BackColor = UnLockColor
        ComboC703.SelectedValue = PuC703
        ComboC703_SelectionChangeCommitted(ComboC703, System.EventArgs.Empty)

        ComboC141.BackColor = UnLockColor
        ComboC141.SelectedValue = PuC141
        ComboC141_SelectionChangeCommitted(ComboC141, System.EventArgs.Empty)

        ComboC791.BackColor = UnLockColor
        ComboC791.SelectedValue = PuC791
        ComboC791_SelectionChangeCommitted(ComboC791, System.EventArgs.Empty)

        ComboC777.BackColor = UnLockColor
        ComboC777.SelectedValue = PuC777
        ComboC777_SelectionChangeCommitted(ComboC777, System.EventArgs.Empty)

        ComboC712.BackColor = UnLockColor
        ' C712 is the only combo here whose handler is not invoked after loading.
        ComboC712.SelectedValue = PuC712

        ' A panel sits at Y 3 when its setting is on and at Y 30 otherwise. "On" is B for C52 and
        ' C141, and A for C715, C703 and C791.
        If ComboC52.SelectedValue = "B" Then
            Panel1_1.Location = New Point(Panel1_1.Location.X, 3)
        Else
            Panel1_1.Location = New Point(Panel1_1.Location.X, 30)
        End If
        If ComboC715.SelectedValue = "A" Then
            Panel1_2.Location = New Point(Panel1_2.Location.X, 3)
        Else
            Panel1_2.Location = New Point(Panel1_2.Location.X, 30)
        End If
        If ComboC141.SelectedValue = "B" Then
            Panel1_3.Location = New Point(Panel1_3.Location.X, 3)
        Else
            Panel1_3.Location = New Point(Panel1_3.Location.X, 30)
        End If
        If ComboC703.SelectedValue = "A" Then
            Panel1_4.Location = New Point(Panel1_4.Location.X, 3)
        Else
            Panel1_4.Location = New Point(Panel1_4.Location.X, 30)
        End If
        If ComboC791.SelectedValue = "A" Then
            Panel1_21.Location = New Point(Panel1_21.Location.X, 3)
        Else
            Panel1_21.Location = New Point(Panel1_21.Location.X, 30)
        End If
        If ComboC791.SelectedValue = "A" Then
            Panel1_5.Location = New Point(Panel1_5.Location.X, 3)
        Else
            Panel1_5.Location = New Point(Panel1_5.Location.X, 30)
        End If

    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' After closing, the form is disposed, so the same instance cannot be shown again.
    ''' </summary>
    Private Sub frmSaleCode_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        MyBase.Dispose()

    End Sub

    ''' <summary>
    ''' The first resize that is not a minimize only records a baseline. Later resizes adjust the
    ''' layout only when the width has moved more than 10 pixels from it. With a baseline of 800, a
    ''' width of 805 is ignored and 815 triggers SubAutoFromX.
    ''' </summary>
    Private Sub frmSaleCode_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
            Exit Sub
        End If

        If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
    End Sub

    ''' <summary>
    ''' TxtA01 stays an editable, tab-reachable key field, while the name and category are always
    ''' locked. The two price boxes are editable only when edit1 is True.
    ''' </summary>
    Private Sub Locks()

        TxtA01.BackColor = SelectColor
        TxtC01.BackColor = LockColor
        ComboC04.BackColor = LockColor
        If edit1 = True Then
            TxtMoney.BackColor = UnLockColor
            TxtMoney.ReadOnly = False
            TxtMoney_STAFF.BackColor = UnLockColor
            TxtMoney_STAFF.ReadOnly = False
        Else
            TxtMoney.BackColor = LockColor
            TxtMoney.ReadOnly = True
            TxtMoney.TabStop = False
            TxtMoney_STAFF.BackColor = LockColor
            TxtMoney_STAFF.ReadOnly = True
            TxtMoney_STAFF.TabStop = False
        End If

        TxtA01.TabStop = True
        TxtC01.TabStop = False
        ComboC04.TabStop = False

        TxtA01.ReadOnly = False
        TxtC01.ReadOnly = True
        ComboC04.Enabled = False
    End Sub

    ''' <summary>
    ''' first1 rebuilds the settings combos and first2 runs ShowGridX. tabindex then picks one
    ''' loader: 0 identities, 1 locations, 2, 3 (two grids), 4, or 5 with its date fields.
    ''' </summary>
    Private Sub SHOWDATA(tabindex As Integer, Optional first1 As Boolean = True, Optional first2 As Boolean = True)


        If first1 Then
            setcombo()
        End If
        If first2 Then
            ShowGridX()
        End If

        Select Case tabindex
            Case 0
                ShowGrid0()
            Case 1
                ShowGrid()
            Case 2
                ShowGrid2()
            Case 3
                ShowGridT()
                ShowGridT1()
            Case 4
                ShowgridC()
            Case 5

                TxtDay1_7.BackColor = Fun_Days.SelectColor
                TxtDay2_7.BackColor = Fun_Days.SelectColor


                labC60.Text = fw("編輯")

                ShowGrid7()


        End Select
        ' The snapshot follows TabControl4.SelectedIndex, not the tabindex argument. O_TB is
        ' rebuilt from mydt3 on tab 0 and from mydt2 on tab 1; other tabs leave it untouched.
        If Me.TabControl4.SelectedIndex = 0 Then
            O_TB.Clear()
            O_TB = OPEN_FORMLOG_TB(Me, Me.TabControl4.SelectedIndex.ToString, mydt3)

        ElseIf Me.TabControl4.SelectedIndex = 1 Then
            O_TB.Clear()
            O_TB = OPEN_FORMLOG_TB(Me, Me.TabControl4.SelectedIndex.ToString, mydt2)
        End If

    End Sub


    ''' <summary>
    ''' Builds one row for each location in TBA106 whose C08 is not 'Y'. Each row carries the
    ''' TBA011WH price when one exists, otherwise the product's C09. With two locations and only L1
    ''' priced at 90 over a C09 of 100, the rows are L1 90 and L2 100.
    ''' </summary>
    Private Sub ShowGrid()
        DataGridView1.ScrollBars = ScrollBars.None
        Dim Col2 As Short = 0
        Dim myDt As New DataTable
        Dim mySql As String = ""
        Try

            ' Clear keeps the same table object, which stays bound to DataGridView1 and is the
            ' table gHelp scans.
            mydt2.Clear()

            Select Case PubDBType
                ' Access gets a comma cross join and Ft_IIF_Isnull; every other database type uses
                ' LEFT JOIN ON 1=1 with isnull. Both forms give the same rows.
                Case "ACCESS"

                    mySql = " Select a.A01,a.A01N,a.A02,a.A02N,"
                    mySql = mySql & Ft_IIF_Isnull("b.C01", "a.C09") & " as C01,b.C05 "
                    mySql = mySql & " from (select x.A01,x.C01 as A01N, y.A01 as A02,y.C01 as A02N,x.C09,y.C12 from TBA011 x ,TBA106 y where x.A01=" & SqlInsert(TxtA01.Text, False) & " and y.C08<>'Y') a "
                    mySql = mySql & " left join TBA011WH  b on a.A01=b.A01 and a.A02=b.A02 "
                    mySql = mySql & " order by a.C12,a.A02 "

                Case Else

                    mySql = " Select a.A01,a.A01N,a.A02,a.A02N,"
                    mySql = mySql & " isnull(b.C01,a.C09) as C01 ,b.C05"
                    mySql = mySql & " from (select x.A01,x.C01 as A01N, y.A01 as A02,y.C01 as A02N,x.C09,y.C12 from TBA011 x left join TBA106 y on 1=1 where x.A01=" & SqlInsert(TxtA01.Text, False) & " and y.C08<>'Y') a "
                    mySql = mySql & " left join TBA011WH  b on a.A01=b.A01 and a.A02=b.A02 "
                    mySql = mySql & " order by a.C12,a.A02 "

            End Select

            ' The last-editor label is looked up under the key "13WH" for this product code.
            Me.LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "13WH", TxtA01.Text.Trim, "")

            ' The query runs on AdoConn1's shared command and adapter, replacing whatever
            ' CommandText they held.
            AdoConn1.objCmd.CommandText = mySql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt2)


            DataGridView1.DataSource = mydt2

            With DataGridView1

                .Columns(ColA01).HeaderText = "商品代碼"
                .Columns(ColA01N).HeaderText = "商品名稱"
                .Columns(ColA02).HeaderText = "據點"
                .Columns(COlA02N).HeaderText = "據點"
                .Columns(ColC01).HeaderText = "據點售價"

                ' The URL header hints at double-clicking only when at least one row has a
                ' non-blank C05.
                Dim allow_url As Boolean = False
                For i As Integer = 0 To mydt2.Rows.Count - 1
                    If mydt2.Rows(i)(Me.ColC05).ToString.Trim <> "" Then
                        allow_url = True
                        Exit For
                    End If
                Next
                If allow_url Then
                    .Columns(ColC05).HeaderText = "網址 (點擊2下)"
                Else
                    .Columns(ColC05).HeaderText = "網址"
                End If

                ' The product code, product name and location code columns are hidden, leaving the
                ' location name, price and URL visible.
                fw_gridhand(DataGridView1)
                .Columns(ColA01).Visible = False
                .Columns(ColA01N).Visible = False
                .Columns(ColA02).Visible = False
                .RowHeadersWidth = 25
                For Col2 = 0 To .ColumnCount - 1
                    Select Case Col2
                        ' The price column is shown in UnLockColor with the numeric grid format,
                        ' which marks it as the editable field.
                        Case ColC01
                            .Columns(Col2).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Columns(Col2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                            .Columns(Col2).DefaultCellStyle.BackColor = UnLockColor
                            .Columns(Col2).DefaultCellStyle.SelectionBackColor = UnLockColor
                            .Columns(Col2).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(Col2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case ColC05
                            .Columns(Col2).DefaultCellStyle.BackColor = UnLockColor
                            .Columns(Col2).DefaultCellStyle.SelectionBackColor = UnLockColor
                            .Columns(Col2).Width = 200
                        Case Else
                            .Columns(Col2).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Columns(Col2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    End Select

                Next

            End With

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            myDt.Dispose()
            ' Scrollbars are switched off before the fill and restored here, even after an error.
            DataGridView1.ScrollBars = ScrollBars.Both
        End Try

    End Sub


    ''' <summary>
    ''' Lists identity discounts set for this product itself (b.A03 'B', keyed by product code)
    ''' together with those set for its category (b.A03 'A', keyed by the product's C04). CK is
    ''' always 0 when loaded.
    ''' </summary>
    Private Sub ShowGrid0()
        Dim Col2 As Short = 0
        Dim myDt As New DataTable
        Dim mySql As String = ""
        Try

            mydt3.Clear()
            mySql = " select 0 as CK,c.A01 as 身份代碼,c.C01 as 身份名稱,'" & fw("單一商品") & "' as 折扣範圍,RTRIM(a.A01) as 代碼,a.C01 as 名稱, b.C03 as 折扣類型,b.c01 as 值,b.A03 " & _
                     "from (TBA011 a inner join TBA011Pr b on a.A01 = b.A02 ) inner join TBA011PrTy c on b.A01=c.A01 " & _
                     "where a.A01= '" & TxtA01.Text.Trim.Replace("'", "''") & "' and b.A03='B' " & _
                     "union all " & _
                     "select 0 as CK, c.A01 as 身份代碼,c.C01 as 身份名稱, '" & fw("商品類別") & "' as 折扣範圍,RTRIM(a.A01) as 代碼,a.C01 as 名稱, b.C03 as 折扣類型,b.c01 as 值,b.A03 " & _
                     "from (TBA013 a inner join TBA011Pr b on a.A01 = b.A02) inner join TBA011PrTy c on b.A01=c.A01 where a.A01 in " & _
                     "(select x.C04 from TBA011 x where x.A01='" & TxtA01.Text.Trim.Replace("'", "''") & "') and b.A03='A'"


            ' The rows go into mydt3 in place, so the grid binding and the tab-0 snapshot keep
            ' pointing at the same table.
            AdoConn1.objCmd.CommandText = mySql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt3)


            DataGridView0.DataSource = mydt3

            With DataGridView0
                fw_gridhand(DataGridView0)
                .RowHeadersWidth = 25
                For Col2 = 0 To .ColumnCount - 1

                    ' Columns are styled by position, so 6 is the discount type and 7 is the
                    ' value. Reordering the SELECT list would shift these styles onto other
                    ' columns.
                    Select Case Col2
                        Case 6
                            .Columns(Col2).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Columns(Col2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                            .Columns(Col2).DefaultCellStyle.BackColor = UnLockColor
                            .Columns(Col2).DefaultCellStyle.SelectionBackColor = UnLockColor
                        Case 7
                            .Columns(Col2).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Columns(Col2).Width = 100
                            .Columns(Col2).DefaultCellStyle.BackColor = UnLockColor
                            .Columns(Col2).DefaultCellStyle.SelectionBackColor = UnLockColor
                            .Columns(Col2).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(Col2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case Else
                            .Columns(Col2).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Columns(Col2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    End Select

                Next

            End With

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            myDt.Dispose()
            DataGridView0.ScrollBars = ScrollBars.Both
        End Try
    End Sub


End Class
