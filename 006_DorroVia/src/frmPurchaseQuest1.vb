' Provides a modal lookup dialog for purchase-request records in TBB165. It lists records from two
' months before to two months after the current day for one warehouse, and lets the user re-query
' by date range, warehouse, type and keyword. gHelp sets up the shared state, fills mydt (bound
' through myRS to the grid), and then blocks on ShowDialog. A double-click on a row sets lReturn
' and closes the form. gHelp then copies that row, the last successful filter values and the last
' listing SQL into its ByRef outputs.
Imports System.Windows.Forms
Imports System.Globalization
Public Class frmPurchaseQuest1
    ''' <summary>
    ''' Becomes True only when a data row is double-clicked. gHelp tests it after the dialog closes
    ''' to decide whether to fill its outputs.
    ''' </summary>
    Dim lReturn As Boolean = False
    Dim aReturn As String()
    ''' <summary>
    ''' Hold the date range and keyword of the last search that returned rows. gHelp hands them back
    ''' through aSelFlag.
    ''' </summary>
    Dim cRDayL, cRDayR As String '回傳日期,
    Dim strKW, cRStore As String, P單據起日 As String = "", P單據迄日 As String = ""  '回傳據點,
    Dim P單據筆數 As Integer = 0
    Dim cRWh, strC12, strC06 As String
    Dim mydt As New DataTable
    Dim col As Integer = 0
    ''' <summary>
    ''' myHand is the full column list for the listing. myHandTop selects a single value and is used
    ''' to check whether a search has any hit before the grid is refilled.
    ''' </summary>
    Dim myHand, myHandTop As String '=query用,
    ''' <summary>
    ''' Last listing query actually executed, returned to the caller through refTSQL.
    ''' </summary>
    Dim myrefSQL As String
    Function gHelp(ByVal cHname As String, ByVal rStr As String, _
                 ByVal cFname() As String, ByVal rColLen() As Double, ByRef aRet() As String, _
                 ByRef aSelFlag() As String, _
                 ByVal rStore As String, ByVal rWh As String, ByRef refTSQL As String) As Boolean
        Text = cHname
        ' Stored before ShowDialog because the Load handler, which runs inside ShowDialog, reads
        ' them to preselect the store and warehouse combos.
        cRStore = rStore
        cRWh = rWh
        Try

            mydt.Clear()
            Dim intIdx As Integer
            Dim tSql As String = ""
            Dim cRDayLL As String = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, Fun_Days.Cdays), "yyyy/MM/dd")
            Dim cRDayRR As String = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, Fun_Days.Cdays), "yyyy/MM/dd")
            ' Index 0 is left unused, so UBound is 4. The header loop below runs intIdx 0 to 3 and
            ' assigns cFname(1) to cFname(4) to grid columns 0 to 3.
            ReDim cFname(4)
            ReDim aRet(4)
            ReDim aSelFlag(4)
            cFname(1) = Fun_frmAuto.fw("申購單號")
            cFname(2) = Fun_frmAuto.fw("日期")
            cFname(3) = Fun_frmAuto.fw("區分")
            cFname(4) = Fun_frmAuto.fw("申購說明" & Space(20))
            myHandTop = " top 1 a.A01 "
            ' The join to TBB166 can produce one row per line item of a request. DISTINCT
            ' collapses these to one row per request.
            myHand = "distinct a.A01,a.C01,"
            ' Converts the type code to a display label: 'A' gets one label and every other value
            ' gets the second.
            myHand &= Ft_IIF("a.C05='A'", "'請款單'", "'零用金申請單'") & " as C05"
            myHand &= ",a.C03"
            tSql = String.Format(" select {0} ", myHand)
            tSql &= " from ((((TBB165 a left join TBA006 b on a.C02 = b.A01)" '採購廠商
            tSql &= " left join TBA106 e on a.C09=e.A01) left join TBA007 f on a.C08 =f.A01) " '採購人員
            tSql &= " left join TBB166 g on a.A01=g.A01)" '採購單號
            tSql &= " where a.C01 between " & SqlInsert(cRDayLL, False) & " and " & SqlInsert(cRDayRR, False) & ""
            ' Single quotes are doubled so the warehouse code stays inside its SQL string literal.
            tSql &= " and a.C04='" & Replace(cRWh, "'", "''") & "'"
            tSql &= " order by a.C01,a.A01"
            myrefSQL = tSql
            AdoConn1.objCmd.CommandText = tSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ' The key requires A01 to be unique among the loaded rows. A duplicate raises an
            ' exception, which the Catch block reports.
            mydt.PrimaryKey = New DataColumn() {mydt.Columns.Item("A01")} '與排序相容
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            DataGridView1.Width = Width - 10
            DataGridView1.Height = Height - DataGridView1.Top - 35
            DataGridView1.DataSource = myRS.DataSource
            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
            With DataGridView1
                .RowHeadersWidth = 25
                Dim cellWidth As Short = CShort(RoundS(DataGridView1.Width / UBound(cFname), 0))
                Dim intctr As Integer
                For intIdx = 0 To UBound(cFname) - 1
                    .Columns(intIdx).HeaderText = cFname(intIdx + 1)
                    Select Case intIdx + 1
                        Case 3
                            .Columns(intIdx).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                        Case 4
                    End Select
                    .Columns(intIdx).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(intIdx).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Next
            End With
            Pub_Free_Sellp(AdoConn1)

            ' Blocks until the form closes. Load and all search and sort handlers run during this
            ' call.
            ShowDialog()

            If lReturn = True Then
                ' Copies grid columns 0 to 3 of the current row into aRet(1) to aRet(4), which
                ' hold request number, date, type label and description. aRet(0) is not assigned.
                For intIdx = 0 To UBound(aRet) - 1
                    aRet(intIdx + 1) = myRS.Current(intIdx) & ""
                Next
                ' These values come from the last search that found rows, or from the initial
                ' values if no search succeeded.
                aSelFlag(0) = cRDayL
                aSelFlag(1) = cRDayR
                aSelFlag(2) = strKW
                aSelFlag(3) = cRWh
                refTSQL = myrefSQL
            End If
        Catch ex As Exception
            ' On any failure the function returns lReturn unchanged, which is False unless a row
            ' was already chosen.
            ShowMsg(Me, ex, Err, "")
        End Try
        Return lReturn
    End Function

    Private Sub frmItemReceivedQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        ' Uses the same window as gHelp's initial query, so the text boxes match the rows first
        ' shown.
        TxtC01L.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, Fun_Days.Cdays), "yyyy/MM/dd")
        TxtC01R.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, Fun_Days.Cdays), "yyyy/MM/dd")
        cRDayL = TxtC01L.Text
        cRDayR = TxtC01R.Text
        strKW = txtKW.Text

        TxtC01L.BackColor = SelectColor
        TxtC01R.BackColor = SelectColor
        txtKW.BackColor = UnLockColor
        ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004")
        ComboA02.SelectedValue = cRStore
        Dim nfi As New CultureInfo("zh-HK")
        TxtC01L.Culture = nfi 'Load:requret

        Dim cNo(2), cText(2) As String
        cNo(0) = ""
        cText(0) = "不區分"
        cNo(1) = "A"
        cText(1) = "其他支出"
        cNo(2) = "B"
        cText(2) = "零用金申請單"
        ComboListsNotDB(ComboC05, cNo, cText)
        ComboC05.SelectedValue = ""

        ReDim cNo(0), cText(0)
        cNo(0) = ""
        cText(0) = pub_全據點
        ComboLists(ComboC04, fun_ComboTSQL.fun_ComboWarehouseTSQL(""), "", cNo, cText)
        ComboC04.SelectedValue = cRWh
        ' When PuC109 is "B", the warehouse filter is hidden. Otherwise, whether it can be changed
        ' depends on PuWarehouseNoLock.
        If PuC109 = "B" Then
            ComboC04.Visible = False
            LabC18.Visible = False
        End If
        If PuC109 <> "B" Then ComboC04.Enabled = PuWarehouseNoLock
        ComboC04.BackColor = UnLockColor
        ComboC05.BackColor = UnLockColor
        ImeSet(Me)

        Read_DataCount("TBB165", P單據起日, P單據迄日, P單據筆數, Me, mydt)
        DataGridView1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False 'FALSE
    End Sub
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
    End Sub
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' With no rows nothing happens. With rows, the form closes even if the click was on the
        ' header (RowIndex -1), and in that case lReturn stays False and the caller gets no
        ' selection.
        If DataGridView1.RowCount > 0 Then
            If mydt.Rows.Count > 0 Then
                If e.RowIndex >= 0 Then '沒選
                    ' Moving myRS makes this row myRS.Current, which gHelp reads after ShowDialog
                    ' returns.
                    myRS.Position = e.RowIndex

                    lReturn = True
                End If
            End If
            Me.Close()

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A keyword that fails chk_PW_W stops the search before any query runs. According to the
        ' message, this means fewer than two characters.
        If chk_PW_W(txtKW) = False Then '長度過短
            MsgBox_fw("輸入關鍵字不得小於2個字")
            Exit Sub
        End If
        Dim tsql2 As String = ""
        ' Runs the query with only a top-1 column first. If ExecuteScalar returns Nothing, the
        ' message is shown and the grid and saved filters keep their previous contents.
        tsql2 = String.Format(" select {0} ", myHandTop)
        Dim refSQL As String = " from ((((TBB165 a left join TBA006 b on a.C02 = b.A01)" '採購廠商
        refSQL &= " left join TBA106 e on a.C04=e.A01) left join TBA007 f on a.C08 =f.A01) " '採購人員
        refSQL &= " left join TBB166 g on a.A01=g.A01)" '採購單號
        refSQL &= " where a.C01 between " & SqlInsert(TxtC01L.Text, False) & " and " & SqlInsert(TxtC01R.Text, False) & ""
        ' An empty selection means all warehouses, so no condition is added.
        If Trim(ComboC04.SelectedValue) <> "" Then
            refSQL &= " and a.C04='" & Replace(CStr(ComboC04.SelectedValue), "'", "''") & "'"
        End If
        If Trim(ComboC05.SelectedValue) <> "" Then
            refSQL &= " and a.C05='" & ComboC05.SelectedValue & "'"
        End If
        txtKW.Text = txtKW.Text.Trim '去除空白
        ' The keyword may match the request description, the request number, or the item code or
        ' name on any line in TBB166. The OR terms are wrapped in one parenthesis so they combine
        ' with the earlier AND conditions.
        If txtKW.Text.Trim <> "" Then
            refSQL &= Ft_Like(" and (", "a.C03", txtKW.Text) '品名
            refSQL &= Ft_Like("or", "a.A01", txtKW.Text) '單號
            refSQL &= Ft_Like("or", "g.C01", txtKW.Text) '品號
            refSQL &= Ft_Like("or", "g.C02", txtKW.Text) '品名
            refSQL &= ") "
        End If
        refSQL &= " order by a.C01,a.A01"
        AdoConn1.objCmd.CommandText = tsql2 & refSQL
        Dim myStr As String = AdoConn1.objCmd.ExecuteScalar
        If myStr Is Nothing Then
            MsgBox_fw(LanguageText(1297, ""), , LanguageText(1298, ""))
            Exit Sub
        End If
        ' Filter values are saved only after a hit is confirmed, so gHelp always returns the
        ' filters that produced the rows shown.
        cRDayL = TxtC01L.Text
        cRDayR = TxtC01R.Text
        strKW = txtKW.Text
        cRWh = ComboC04.SelectedValue
        mydt.Clear()

        tsql2 = String.Format(" select {0} ", myHand)
        Me.myrefSQL = tsql2 & refSQL
        AdoConn1.objCmd.CommandText = tsql2 & refSQL
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)
        myRS.DataSource = mydt
        myRS.ResetBindings(False)
        Read_DataCount("TBB165", P單據起日, P單據迄日, P單據筆數, Me, mydt, True)
        Pub_Free_Sellp(AdoConn1)

    End Sub

    Private Sub TxtC01L_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01L.DoubleClick
        TxtC01L.Text = ShowHelp.SelectDate(TxtC01L.Text)
    End Sub
    Private Sub TxtC01R_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = ShowHelp.SelectDate(TxtC01R.Text)
    End Sub

    Private Sub txtKW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Pressing Enter in the keyword box runs the same search as the button.
            Button1_Click(Button1, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub txtKW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKW.TextChanged
        ' An empty keyword restores the plus or minus two-month window. Any keyword widens the
        ' range to twelve months back through a fixed far-future end date, so keyword searches
        ' cover older and future requests.
        If txtKW.Text.Trim = "" Then
            TxtC01L.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, Fun_Days.Cdays), "yyyy/MM/dd")
            TxtC01R.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, Fun_Days.Cdays), "yyyy/MM/dd")
        Else
            TxtC01L.Text = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -12, Fun_Days.Cdays), "yyyy/MM/dd")
            TxtC01R.Text = "2099/12/31"
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If DataGridView1.RowCount > 0 Then

            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                Dim xcol As Integer = e.ColumnIndex

            End If
        End If


    End Sub

    ''' <summary>
    ''' col starts at 0, so the first click on column 0 sorts descending. A second click on the same
    ''' column sorts descending and resets col to -1, and the next click sorts ascending again.
    ''' Clicking a different column sorts it ascending and remembers it.
    ''' </summary>
    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        'db can't use this
        If col = e.ColumnIndex Then
            ' 如果已經按過一次了，現在又在進行第二次 
            ' e.ColumnIndex 是按下的欄位編號，格式為 0,1,2,3,4,.... 
            ' 將編號設入 col 
            'sort 設為 true 代表我們即將改變排序的順序 
            mydt.DefaultView.Sort = mydt.Columns.Item(e.ColumnIndex).ColumnName & " DESC"
            col = -1
        Else
            mydt.DefaultView.Sort = mydt.Columns.Item(e.ColumnIndex).ColumnName & " ASC"
            col = e.ColumnIndex
        End If
        ' ToTable creates a new sorted table and assigns it to mydt, replacing the previous
        ' reference.
        mydt = mydt.DefaultView.ToTable()
    End Sub

End Class
