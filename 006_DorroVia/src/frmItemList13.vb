''' <summary>
''' Lists, per warehouse, the purchase orders in tbb022 that still have outstanding detail lines,
''' counted inside a date window chosen on the form. The window comes from one of two mutually
''' exclusive modes, switched by ckDate. When checked, Combomonth filters on a.C01 by months back.
''' When unchecked, Combomonth1 filters on a.C21 by today, up to yesterday, or no limit. ShowGrid
''' rebuilds the query and grid whenever either combo or ckDate changes. Grid clicks open detail
''' forms, and after the query form closes the grid is refreshed.
''' </summary>
Public Class frmItemList13
    Dim cPrnNum As String             '   用來控制所要印出筆數
    Dim nMaxLine As Integer = 46
    Dim bolTLCler = True   '是否清空
    Dim prWhID As String
    Dim strClass As String

    ''' <summary>
    ''' Disposes the form as soon as it closes, so an instance shown through gHelp cannot be
    ''' reopened afterwards.
    ''' </summary>
    Private Sub prnItemList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Blocks until the modal form is closed and then returns True; if ShowDialog throws, the error
    ''' text is shown and False is returned.
    ''' </summary>
    Public Function gHelp() As Boolean
        Try
            Me.ShowDialog()
            Return True
        Catch ex As Exception
            MsgBox(Err.Description)
            Return False
        End Try
    End Function

    Private Sub prnItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)
        LinkLabmsg.Text = ""
        Me.Text = Fun_frmAuto.fw("採購未到貨(單據筆數)")
        ' Both combos are filled from fixed value/text pairs, not the database; an empty value
        ' means no limit in both ShowGrid and the cell-click handler.
        Dim CbVal() As String = New String(2) {}
        Dim CbText() As String = New String(2) {}
        CbVal(0) = "3" : CbText(0) = "3 個月"
        CbVal(1) = "12" : CbText(1) = "1 年"
        CbVal(2) = "" : CbText(2) = "全部"
        ComboListsNotDB(Combomonth, CbVal, CbText)
        CbVal = New String(2) {} : CbText = New String(2) {}
        CbVal(0) = "1" : CbText(0) = "今日"
        CbVal(1) = "2" : CbText(1) = "超過"
        CbVal(2) = "" : CbText(2) = "不區分"
        ComboListsNotDB(Combomonth1, CbVal, CbText)
        ' Uses the same section and keys that ShowGrid later passes with True, so the combo
        ' selections and ckDate state are kept between uses of the form.
        ini_rw("frmItemList13", "Combomonth", Combomonth.SelectedValue, False, True)
        ini_rw("frmItemList13", "Combomonth1", Combomonth1.SelectedValue, False, True)
        ini_rw("frmItemList13", "ckDate", ckDate.Checked, False, True)
        ' Combomonth1 is stacked on Combomonth, so the visibility toggles below show exactly one
        ' range selector in that spot.
        Combomonth1.Location = Combomonth.Location
        If ckDate.Checked Then
            Me.Text = Fun_frmAuto.fw("採購未到貨")
            ckDate.Text = Fun_frmAuto.fw("採購未到貨時間")
            ckDate.ForeColor = Color.DarkBlue
            Combomonth.Visible = True
            Combomonth1.Visible = False
        Else
            ckDate.Text = Fun_frmAuto.fw("預計進貨日")
            ckDate.ForeColor = Color.Black
            Combomonth.Visible = False
            Combomonth1.Visible = True
        End If
        ' Passing True lets ShowGrid retry once with the month filter cleared if the first load
        ' returns no rows.
        ShowGrid(True)
        If DataGridView1.Rows.Count >= 1 Then
            ' Only clears LinkLabmsg, which Load has already emptied.
            sub_預計到貨()
            DataGridView1.Visible = True
        End If

        Combomonth.BackColor = UnLockColor
        ms_ttf(Me, "微軟正黑體")
    End Sub

    ''' <summary>
    ''' Works out DayFirst and DayEnd from the active mode, saves the selections, then queries and
    ''' formats the grid; reload enables the empty-result fallback in Finally.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal reload As Boolean = False)
        Dim i As Short = 0
        Dim strSQL As String = ""
        Dim dtData As New DataTable
        Dim DayFirst As String
        Dim DayEnd As String = Cdays()
        If ckDate.Checked Then
            If Combomonth.SelectedValue <> "" Then
                ' The selected month count is negated, so "12" gives the date twelve months before
                ' Cdays(); month_between then receives the same count and may overwrite both range
                ' ends.
                DayFirst = FormatDay(DateAdd(DateInterval.Month, -Combomonth.SelectedValue, CDate(Cdays())), "yyyy/MM/dd")
                month_between(Cdays(), CInt(CDBL_X(Combomonth.SelectedValue)), DayFirst, DayEnd, True)
            Else
                ' DayEnd keeps its Cdays() value here, but the month filter below is skipped when
                ' Combomonth is empty, so neither bound is used.
                DayFirst = "2000/01/01"
            End If
            ini_rw("frmItemList13", "Combomonth", Combomonth.SelectedValue, True, True)
            ini_rw("frmItemList13", "ckDate", ckDate.Checked, True, True)
        Else
            ' "1" limits to today only, and "2" ends one day before Cdays(), which leaves today's
            ' rows out; any other value spans the whole fixed range.
            If Combomonth1.SelectedValue = "1" Then
                DayFirst = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                DayEnd = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            ElseIf Combomonth1.SelectedValue = "2" Then
                DayFirst = "2000/01/01"
                DayEnd = FormatDay(DateAdd(DateInterval.Day, -1, CDate(Cdays())), "yyyy/MM/dd")
            Else
                DayFirst = "2000/01/01"
                DayEnd = "2099/12/31"
            End If
            ini_rw("frmItemList13", "Combomonth1", Combomonth1.SelectedValue, True, True)
            ini_rw("frmItemList13", "ckDate", ckDate.Checked, True, True)
        End If

        Try
            ' Column 0 is the warehouse code and column 2 is the constant 0; the grid code below
            ' relies on the column order 0 to 4.
            strSQL = " select a.C09 as A01,b.C01 as 據點,0 as 訂單未出,count(a.A01) as 採購未到,"
            strSQL = strSQL & String.Format("{0} as Quest", SqlInsert(Fun_frmAuto.fw("查看"), False))

            strSQL = strSQL & " from tbb022 a left join TBA106 b on a.C09=b.A01 "

            ' An order qualifies only when its C06 is not 'Y' and at least one tbb023 line for it
            ' has C06 below C03; the count per warehouse becomes column 3.
            strSQL = strSQL & " where a.c06 <> 'Y' and (select count(c.a01) from tbb023 c where c.a01=a.a01 and c.c06 < c.C03) > 0 "

            ' With PuC109 = "B" only PuWarehouse is queried, and column 1 is hidden later because
            ' it would hold a single value.
            If PuC109 = "B" Then
                strSQL = strSQL & String.Format(" and a.C09='" & Replace(PuWarehouse, "'", "''") & "'")
            End If
            If Trim(PuWarehouse_InWhId_sql) <> "" Then
                strSQL = strSQL & " and a.C09 in (" & PuWarehouse_InWhId_sql & ")"
            End If

            ' The date column depends on the mode: C01 in month mode, and then only when a month
            ' count is chosen, otherwise C21 with the range that is always set.
            If ckDate.Checked Then
                If Combomonth.SelectedValue <> "" Then
                    strSQL = strSQL & " and a.C01  between '" & DayFirst & "' and  '" & DayEnd & "'"
                End If
            Else
                strSQL = strSQL & " and a.C21  between '" & DayFirst & "' and  '" & DayEnd & "'"

            End If
            strSQL = strSQL & " group by a.C09,b.C01 "

            strSQL = strSQL & " order by a.C09"

            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtData)
            DataGridView1.DataSource = dtData

            With DataGridView1
                .RowHeadersWidth = 25

                ' Header texts are assigned by index, so changing the SELECT order means updating
                ' these lines and the index checks below.
                .Columns(1).HeaderText = "據點"
                .Columns(2).HeaderText = "訂單未出"
                .Columns(3).HeaderText = "採購未到"
                .Columns(4).HeaderText = "資訊"
                fw_gridhand(DataGridView1)
                For i = 0 To .ColumnCount - 1
                    .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    If i = 2 OrElse i = 3 Then
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                Next

                If PuC109 = "B" Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If
                ' Column 2 is always hidden; column 3 shows only when PuC704 is "A", and column 4
                ' is always shown as the clickable link cell.
                .Columns(2).Visible = False
                If PuC704 = "A" Then
                    .Columns(3).Visible = True
                Else
                    .Columns(3).Visible = False
                End If
                .Columns(4).Visible = True

            End With
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The nested call passes no reload argument, so the fallback runs at most once;
            ' Combomonth is reset to its empty "all" value even when the empty result came from
            ' Combomonth1 mode.
            If reload Then
                If dtData.Rows.Count = 0 Then
                    Combomonth.SelectedValue = ""
                    ShowGrid()
                End If
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Uses the current row, not e.RowIndex; nothing happens when that row's warehouse cell (column
    ''' 0) is blank.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Select Case e.ColumnIndex
            ' Opens prnPurDiff modally with this form as owner and passes it no row data.
            Case 3
                If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim = "" Then
                Else
                    Dim prn As New prnPurDiff
                    prn.Owner = Me
                    prn.ShowDialog()
                End If
            Case 4
                If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim = "" Then
                    Exit Sub
                End If
                Dim DayFirst As String = ""
                Dim DayEnd As String = ""
                ' The same date range as ShowGrid is rebuilt here, except that month mode with no
                ' month count passes the wide fixed range as both bounds instead of ending at
                ' Cdays().
                Dim strwareh As String = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value & "")
                If ckDate.Checked Then
                    If Combomonth.SelectedValue <> "" Then
                        DayFirst = FormatDay(DateAdd(DateInterval.Month, -Combomonth.SelectedValue, CDate(Cdays())), "yyyy/MM/dd")
                        month_between(Cdays(), CInt(CDBL_X(Combomonth.SelectedValue)), DayFirst, DayEnd, True)
                    Else
                        DayFirst = "2000/01/01"
                        DayEnd = "2099/12/31"
                    End If
                Else
                    If Combomonth1.SelectedValue = "1" Then
                        DayFirst = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                        DayEnd = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                    ElseIf Combomonth1.SelectedValue = "2" Then
                        DayFirst = "2000/01/01"
                        DayEnd = FormatDay(DateAdd(DateInterval.Day, -1, CDate(Cdays())), "yyyy/MM/dd")
                    Else
                        DayFirst = "2000/01/01"
                        DayEnd = "2099/12/31"
                    End If

                End If

                Dim coltxt() As String
                Dim colval() As Double
                Dim coltxt1() As String
                Dim coltxt2() As String
                Dim strHelp As String = ""
                Dim sqlx1 As String = ""
                Dim strX As String = ""
                ' The range travels as one "first|last" string, for example DayFirst and DayEnd
                ' joined by a bar, along with the warehouse, the form name and the mode flag.
                strX = DayFirst & "|" & DayEnd
                strHelp = LanguageText("1298", "")
                sqlx1 = fun_FormSQL(Me, coltxt, colval, coltxt1, coltxt2, False, "", False)
                frmPurchaseQuest.gHelp(strHelp, sqlx1, coltxt, colval, coltxt1, coltxt2, "A", strwareh, Me.Name, strX, ckDate.Checked)
                ' Re-queries after the modal query form closes, so counts changed there appear in
                ' the grid.
                ShowGrid()
        End Select
    End Sub


    Private Sub Combomonth_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combomonth.SelectionChangeCommitted
        ShowGrid()
    End Sub
    Private Sub sub_預計到貨()

        LinkLabmsg.Text = ""
    End Sub

    ''' <summary>
    ''' Shows frmItemList10 through its gHelp, then closes and disposes it once that call returns.
    ''' </summary>
    Private Sub LinkLabmsg_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabmsg.LinkClicked
        Dim f3 As New frmItemList10
        Call f3.gHelp("")
        f3.Close()
        f3.Dispose()
    End Sub

    ''' <summary>
    ''' Repeats the mode setup from Load for the new check state, then reloads the grid without the
    ''' empty-result fallback.
    ''' </summary>
    Private Sub ckDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckDate.Click
        If ckDate.Checked Then
            Me.Text = Fun_frmAuto.fw("採購未到貨")
            ckDate.Text = Fun_frmAuto.fw("採購未到貨時間")
            ckDate.ForeColor = Color.DarkBlue
            Combomonth.Visible = True
            Combomonth1.Visible = False
        Else
            ckDate.Text = Fun_frmAuto.fw("預計進貨日")
            ckDate.ForeColor = Color.Black
            Combomonth.Visible = False
            Combomonth1.Visible = True
            Combomonth1.Location = Combomonth.Location
        End If
        ShowGrid()
    End Sub

    ''' <summary>
    ''' Each committed change in either combo requeries immediately with the new range.
    ''' </summary>
    Private Sub Combomonth1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combomonth1.SelectionChangeCommitted
        ShowGrid()
    End Sub

End Class
