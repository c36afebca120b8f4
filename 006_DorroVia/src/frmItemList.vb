''' <summary>
''' Dialog that lists, per location, how many orders are still unshipped or how many purchase orders
''' are still awaiting delivery, with links into the detail forms for each row.
''' </summary>
Public Class frmItemList
    Dim cPrnNum As String
    Dim nMaxLine As Integer = 46   '46
    Dim bolTLCler = True
    Dim prWhID As String
    ''' <summary>
    ''' Mode code set by gHelp before any query runs; "1" selects the order query and column layout,
    ''' and any other value selects the purchase one. ShowGrid and the title text both branch on it.
    ''' </summary>
    Dim strClass As String

    Private Sub prnItemList_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Entry point callers use instead of Show. It sets the mode, fills the period combo, queries
    ''' once, and opens the form modally only when rows exist. Otherwise it shrinks the form, shows
    ''' a message and closes. It returns True on both paths.
    ''' </summary>
    Public Function gHelp(strCLS As String) As Boolean
        strClass = strCLS
        If strClass = "1" Then
            Me.Text = fw("訂單未出貨(單據筆數)")
            lblMonth.Text = fw("訂單未出時間")
        Else
            Me.Text = fw("採購未到貨(單據筆數)")
            lblMonth.Text = fw("採購未到貨時間")
        End If
        ' Parallel value/display arrays of three entries each. The empty value stands for "all"
        ' and makes ShowGrid skip the date condition entirely.
        Dim lst_value(2) As String, lst_values(2) As String
        lst_value(0) = "3" : lst_values(0) = "3 個月"
        lst_value(1) = "12" : lst_values(1) = "1 年"
        lst_value(2) = "" : lst_values(2) = "全部"
        ComboListsNotDB(Combomonth, lst_value, lst_values)
        Combomonth.SelectedValue = "3"
        ' reload=True lets ShowGrid retry once without the date filter when the default
        ' three-month window returns no rows. The row check below therefore tests the widened
        ' result.
        ShowGrid(True)
        If DataGridView1.Rows.Count >= 1 Then
            sub_預計到貨()
            DataGridView1.Visible = True
            ' ShowDialog blocks, so gHelp returns only after the user closes the form.
            Me.ShowDialog()
        Else
            DataGridView1.Visible = False
            ' Removes the hidden grid's width so the empty form is not left mostly blank before it
            ' closes.
            Me.Width = Me.Width - DataGridView1.Width
            If strClass = "1" Then
                MsgBox_fw("訂單皆已出貨", MsgBoxStyle.OkOnly, "")
            Else
                MsgBox_fw("採購單皆已到貨", MsgBoxStyle.OkOnly, "")
            End If
            Me.Close()
        End If
        Return True
    End Function

    Private Sub prnItemList_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Name & "]", "") & Me.Text
        SetFontSize(Me)
        Combomonth.BackColor = UnLockColor
        ms_ttf(Me, "微軟正黑體")
    End Sub

    ''' <summary>
    ''' Builds the query for the current mode and fills a fresh DataTable each call. It then rebinds
    ''' the grid and reapplies the layout. Columns are addressed by index 0-4, matching the select
    ''' list order A01, 據點, 訂單未出, 採購未到, Quest.
    ''' </summary>
    Private Sub ShowGrid(Optional reload As Boolean = False)
        Dim i As Int16 = 0
        Dim strSQL As String = "", prd1 As String, prd2 As String = Fun_Days.Cdays
        Dim dt_E1 As New DataTable
        ' With "3" selected, prd1 starts as the date three months before Cdays in yyyy/MM/dd form.
        ' It is then passed with prd2 (initially Cdays) to month_between. When "all" is selected,
        ' the between clause is never added, so prd1 is not used in the query.
        If Combomonth.SelectedValue <> "" Then
            prd1 = FormatDay(DateAdd(DateInterval.Month, -Combomonth.SelectedValue, Cdays), "yyyy/MM/dd")
            month_between(Cdays, CInt(CDBL_X(Combomonth.SelectedValue)), prd1, prd2, True)
        Else
            prd1 = "2000/01/01"
        End If
        Try
            ' Order mode counts TBB009L rows with C45='1' per location C63. The inner join drops
            ' rows whose C63 has no TBA106 entry.
            If strClass = "1" Then
                strSQL = " select a.C63 as A01,b.C01 as 據點 ,count(a.A01) as 訂單未出,0 as 採購未到,"
                strSQL = strSQL & String.Format("{0} as Quest", SqlInsert(fw("查看"), False))
                strSQL = strSQL & " from TBB009L a "
                strSQL = strSQL & " inner join TBA106 b on a.C63=b.A01"
                strSQL = strSQL & " where a.C45='1'"
                If PuC109 = "B" Then strSQL = strSQL & " and a.C63='10010'"
                If Combomonth.SelectedValue <> "" Then
                    strSQL = strSQL & " and a.C01  between '" & prd1 & "' and  '" & prd2 & "'"
                End If
                strSQL = strSQL & " group by a.C63,b.C01 "
                strSQL = strSQL & " order by a.C63"

            Else
                strSQL = " select a.C09 as A01,b.C01 as 據點,0 as 訂單未出,count(a.A01) as 採購未到,"
                strSQL = strSQL & String.Format("{0} as Quest", SqlInsert(fw("查看"), False))
                ' The left join keeps purchase headers whose C09 has no TBA106 match, so 據點 can be
                ' null here. A header is counted only when c06 is not 'Y' and at least one tbb023
                ' line has C06 below C03.
                strSQL = strSQL & " from tbb022 a left join TBA106 b on a.C09=b.A01 "
                strSQL = strSQL & " where a.c06 <> 'Y' and (select count(c.a01) from tbb023 c where c.a01=a.a01 and c.c06 < c.C03) > 0 "
                If PuC109 = "B" Then strSQL = strSQL & " and a.C09='10010'"
                ' Adds a location list restriction only when that string is non-blank.
                If Trim(PuWarehouse_InWhId_sql) <> "" Then
                    strSQL = strSQL & " and a.C09 in (" & PuWarehouse_InWhId_sql & ")"
                End If
                If Combomonth.SelectedValue <> "" Then
                    strSQL = strSQL & " and a.C01  between '" & prd1 & "' and  '" & prd2 & "'"
                End If
                strSQL = strSQL & " group by a.C09,b.C01 "
                strSQL = strSQL & " order by a.C09"
            End If
            ' Reuses the shared command and adapter on AdoConn1 rather than creating new ones.
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt_E1)
            DataGridView1.DataSource = dt_E1
            With DataGridView1
                .RowHeadersWidth = 25
                .Columns(1).HeaderText = "據點"
                .Columns(2).HeaderText = "訂單未出"
                .Columns(3).HeaderText = "採購未到"
                .Columns(4).HeaderText = "資訊"
                fw_gridhand(DataGridView1)
                ' Every column is autosized and made unsortable. Only the two count columns, 2 and
                ' 3, get the numeric format and centering.
                While i <= .ColumnCount - 1
                    .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    If i = 2 Or i = 3 Then
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                    i += 1
                End While
                ' In "B" mode both queries are pinned to location 10010, so the location column is
                ' hidden.
                If PuC109 = "B" Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If
                ' Order mode can show only the order count, gated by PuC26. The other mode can
                ' show the purchase count, gated by PuC704, plus the Quest link column.
                If strClass = "1" Then
                    If PuC26 = "A" Then
                        .Columns(2).Visible = True
                    Else
                        .Columns(2).Visible = False
                    End If
                    .Columns(3).Visible = False
                    .Columns(4).Visible = False
                Else
                    .Columns(2).Visible = False
                    If PuC704 = "A" Then
                        .Columns(3).Visible = True
                    Else
                        .Columns(3).Visible = False
                    End If
                    .Columns(4).Visible = True
                End If
            End With
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Finally runs even after a failed query. The recursive call passes no reload flag, so
            ' the fallback to "all" happens at most once per gHelp call.
            If reload And dt_E1.Rows.Count = 0 Then
                Combomonth.SelectedValue = ""
                ShowGrid()
            End If
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Column indexes match the layout fixed in ShowGrid. Each branch acts only when the
        ' clicked row has a non-blank A01 in cell 0.
        Select Case e.ColumnIndex
            Case 2
                If DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim <> "" Then
                    Dim oFrm = New frmCustOrderIn2
                    oFrm.Owner = Me
                    oFrm.ShowDialog()
                    ' LabelRE is checked after the owned dialog closes. A value of "1" triggers a
                    ' requery, and it is reset to "0" so the next click starts clean.
                    If LabelRE.Text = "1" Then
                        ShowGrid()
                        LabelRE.Text = "0"
                    End If
                End If
            Case 3
                If DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim <> "" Then
                    Dim oFrm = New prnPurDiff
                    oFrm.Owner = Me
                    oFrm.ShowDialog()
                End If
            Case 4 'Quest
                If DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim <> "" Then
                    ' Recomputes the same period as ShowGrid, but here prd2 is set to Cdays
                    ' explicitly for "all". The range is passed on as "prd1|prd2" in tType,
                    ' together with the row's location.
                    Dim prd1 As String = "", prd2 As String = ""
                    Dim prWH As String = Trim(DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index).Cells(0).Value & "")
                    If Combomonth.SelectedValue <> "" Then
                        prd1 = FormatDay(DateAdd(DateInterval.Month, -Combomonth.SelectedValue, Cdays), "yyyy/MM/dd")
                        month_between(Cdays, CInt(CDBL_X(Combomonth.SelectedValue)), prd1, prd2, True)
                    Else
                        prd1 = "2000/01/01"
                        prd2 = Cdays
                    End If
                    Dim C0 As String() = Nothing, Dbl0 As Double() = Nothing
                    Dim c_Header As String() = Nothing
                    Dim c_Footer As String() = Nothing
                    Dim prid As String = "", Ws_exp As String = "", tType As String = ""
                    tType = prd1 & "|" & prd2
                    prid = MBastIn.LanguageText("1298", "")
                    Ws_exp = fun_FormSQL(Me, C0, Dbl0, c_Header, c_Footer, False, "", False)
                    frmPurchaseQuest.gHelp(prid, Ws_exp, C0, Dbl0, c_Header, c_Footer, "A", prWH, Me.Name, tType, True)
                    ' Requeries after the query form returns so the counts reflect any changes.
                    ShowGrid()
                End If
        End Select
    End Sub

    Private Sub Combomonth_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Combomonth.SelectionChangeCommitted
        ' A user-committed period change queries without reload, so an empty result stays empty
        ' here.
        ShowGrid()
    End Sub

    Private Sub sub_預計到貨()
        LinkLabmsg.Text = ""
    End Sub

    Private Sub LinkLabmsg_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabmsg.LinkClicked
        ' Runs frmItemList10 through its gHelp, then closes and disposes that instance right away.
        Dim oObj = New frmItemList10 : oObj.gHelp("") : oObj.Close() : oObj.Dispose()
    End Sub

End Class
