' Lets the user set, for each export format, which fields go into which Excel column and with what
' alignment, saves that mapping, and runs the export. A caller opens the form through gHelp or
' gHelpref_dt. Both store the format group key myA01, plus either a filter string or a copied data
' table, before showing the form modally. On load and whenever the format combo changes,
' GetComboData fills mydt1 and mydt2 from TBA133 and TBA134 and binds them to the two grids, and
' the add buttons append rows built from the field combos. SaveData rewrites the mapping rows and
' the TBA132 header in one transaction, and btnOut calls it before handing off to one of the
' fun_ExcelInData routines. ComboType picks the grid: "A" means DataGridView1 and mydt1, any other
' value means DataGridView2 and mydt2.
Imports System
Imports System.Text

Imports System.Data
Imports System.Data.SqlClient

Imports System.Windows.Forms
Public Class afrmTExcel1

    Dim cPrnNum As String

    ''' <summary>
    ''' Backing table of DataGridView1. GetComboData fills it from TBA133, ShowGrid appends to it,
    ''' and SaveData writes it back when ComboType is "A". Its column positions 0 to 7 (DL, A01,
    ''' A02, A03, C01, C01Name, C02, C04) come from that select, and ShowGrid indexes them by
    ''' number.
    ''' </summary>
    Dim mydt1 As New DataTable
    ''' <summary>
    ''' Same role for DataGridView2: loaded from TBA134 and saved when ComboType is not "A".
    ''' </summary>
    Dim mydt2 As New DataTable

    ''' <summary>
    ''' Counter used to number the A03 of rows added to the first grid. GetComboData resets it to
    ''' the loaded row count, so with 3 loaded rows the next added row gets A03 = 4. SaveData
    ''' ignores it and renumbers from 1.
    ''' </summary>
    Dim intG1 As Integer = 1
    ''' <summary>
    ''' Same counter for rows that ShowGrid1 adds to mydt2.
    ''' </summary>
    Dim intG2 As Integer = 1

    ''' <summary>
    ''' Format group key. Every query in the form filters on A01 = this value, and it also chooses
    ''' the type list, the export routine and the help topic.
    ''' </summary>
    Dim myA01 As String = ""
    ''' <summary>
    ''' Passed unchanged to fun_ExcelInData or fun_ExcelInData_Npoi for the export; only gHelp sets
    ''' it.
    ''' </summary>
    Dim mywhereIn單號 As String = ""
    ''' <summary>
    ''' Source table for the TBA037_OUT and prnItemOrderMoth exports; only gHelpref_dt sets it.
    ''' </summary>
    Dim myOutdt As New DataTable

    ''' <summary>
    ''' Opens the form modally for the given format group. A blank key skips the dialog but still
    ''' returns True. False comes only from an exception raised while storing the values or running
    ''' the dialog.
    ''' </summary>
    Public Function gHelp(ByVal bydefA01 As String, ByVal by_whereIn單號 As String) As Boolean
        Try
            myA01 = bydefA01
            mywhereIn單號 = by_whereIn單號
            If myA01.Trim = "" Then
            Else
                Me.ShowDialog()
            End If
        Catch ex As Exception
            gHelp = False
            Exit Function
        End Try
        gHelp = True
    End Function

    ''' <summary>
    ''' Variant for exports that start from an in-memory table. refOutdt is copied, so later changes
    ''' by the caller do not reach the export, and a Nothing table throws and makes the function
    ''' return False. As with gHelp, a blank key returns True without showing anything.
    ''' </summary>
    Public Function gHelpref_dt(ByVal bydefA01 As String, ByVal refOutdt As DataTable) As Boolean
        Try
            myA01 = bydefA01
            myOutdt = refOutdt.Copy
            If myA01.Trim = "" Then
            Else
                Me.ShowDialog()
            End If
        Catch ex As Exception
            gHelpref_dt = False
            Exit Function
        End Try
        gHelpref_dt = True
    End Function

    ''' <summary>
    ''' Fills the three lookup combos from TBA132, TBA131M and TBA131L, builds the fixed type and
    ''' alignment lists, then calls GetComboData. That call must come after ComboA01 is filled,
    ''' because its queries read ComboA01.SelectedValue.
    ''' </summary>
    Private Sub afrmTExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strArrValues_Name() As String
        Dim strArrValues() As String

        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & fw("自訂Excel匯出")
        SetFontSize(Me)

        ComboLists(ComboA01, " select rtrim(A02) as cNo, C01 as cText from TBA132 where A01=" & SqlInsert(myA01) & " order by 1 ")
        ComboLists(ComboA02M, " select rtrim(A02) as cNo, rtrim(C01) as cText from TBA131M where A01=" & SqlInsert(myA01) & " order by C03 ")
        ComboLists(ComboA02L, " select rtrim(A02) as cNo, rtrim(C01) as cText from TBA131L where A01=" & SqlInsert(myA01) & " order by C03 ")

        ' Groups that export from a passed-in table get a single type "A" and the type selector is
        ' hidden, so they always use the first grid. TBB009_OUT and every other key get "A" and
        ' "B", with different captions.
        Select Case myA01
            Case "TBA037_OUT", "prnItemOrderMoth"
                ReDim strArrValues_Name(0)
                ReDim strArrValues(0)
                strArrValues_Name(0) = "A"
                strArrValues(0) = fw("基本格式")
                Label8.Visible = False
                ComboType.Visible = False
            Case "TBB009_OUT"
                ReDim strArrValues_Name(1)
                ReDim strArrValues(1)
                strArrValues_Name(0) = "A"
                strArrValues(0) = fw("銷售資料")
                strArrValues_Name(1) = "B"
                strArrValues(1) = fw("銷售資料(含明細)")
            Case Else
                ReDim strArrValues_Name(1)
                ReDim strArrValues(1)
                strArrValues_Name(0) = "A"
                strArrValues(0) = fw("訂單資料")
                strArrValues_Name(1) = "B"
                strArrValues(1) = fw("訂單資料(含明細)")
        End Select
        ComboListsNotDB(ComboType, strArrValues_Name, strArrValues)

        ' The same L/C/R alignment list feeds both C04 and C04D, and "L" is the value ShowGrid and
        ' ShowGrid1 put into new rows.
        ReDim strArrValues_Name(2)
        ReDim strArrValues(2)
        strArrValues_Name(0) = "L"
        strArrValues(0) = fw("靠左")
        strArrValues_Name(1) = "C"
        strArrValues(1) = fw("置中")
        strArrValues_Name(2) = "R"
        strArrValues(2) = fw("靠右")
        ComboListsNotDB(C04, strArrValues_Name, strArrValues)
        ComboListsNotDB(C04D, strArrValues_Name, strArrValues)

        GetComboData()

        ' The header inputs are coloured and enabled here; the save and export handlers enable
        ' them again in their Finally blocks.
        TxtC04.BackColor = UnLockColor
        ComboA01.BackColor = UnLockColor
        ComboA02M.BackColor = UnLockColor
        ComboA02L.BackColor = UnLockColor
        ComboType.BackColor = UnLockColor

        ComboA01.Enabled = True
        ComboA02M.Enabled = True
        ComboA02L.Enabled = True
        ComboType.Enabled = True
    End Sub

#Region "Grid"

    ''' <summary>
    ''' Clicking column 0 of a data row deletes that row from mydt1. RemoveAt uses the grid row
    ''' index as the table position, which holds because GetComboData makes every column
    ''' NotSortable. The deletion reaches the database only through SaveData, which deletes and
    ''' reinserts the whole set.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim intdl As Integer
        Dim s As String

        ' Header clicks come in with e.RowIndex = -1 and must not reach RemoveAt.
        If DataGridView1.RowCount > 0 Then
            If e.RowIndex = -1 Then : Exit Sub : End If
            intdl = e.ColumnIndex
        Else
            intdl = -1
            Exit Sub
        End If

        Select Case intdl
            Case 0 '刪除
                mydt1.Rows.RemoveAt(e.RowIndex)
                DataGridView1.DataSource = mydt1
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Ends edit mode when leaving a column at index 4 or higher; CellEnter never opens columns 0
    ''' to 3 for editing.
    ''' </summary>
    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If e.ColumnIndex < 4 Then
            Exit Sub
        End If
        DataGridView1.BeginEdit(False)
    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
    End Sub
    ''' <summary>
    ''' Columns at index 4 or higher enter edit mode as soon as they are entered, with the content
    ''' selected, so the user can type or pick without an extra click.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If e.ColumnIndex < 4 Then
            Exit Sub
        End If
        DataGridView1.BeginEdit(True)
    End Sub

    ''' <summary>
    ''' The empty handler stops the DataGridView from showing its default dialog when a cell value
    ''' cannot be parsed or displayed.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
    End Sub

    ''' <summary>
    ''' Commits each change as soon as the cell turns dirty. A pick in a combo box cell is then
    ''' written to mydt1 at once, instead of waiting for the cell to lose focus.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' Closes any open edit when cell content such as a button or combo box is clicked.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If DataGridView1.RowCount > 0 Then
            If DataGridView1.CurrentCell.RowIndex < 0 Then : Exit Sub : End If
            DataGridView1.EndEdit()
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Same delete-on-column-0 rule as DataGridView1, applied to mydt2.
    ''' </summary>
    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Dim intdl As Integer
        Dim s As String

        If DataGridView2.RowCount > 0 Then
            If e.RowIndex = -1 Then : Exit Sub : End If
            intdl = e.ColumnIndex
        Else
            intdl = -1
            Exit Sub
        End If

        Select Case intdl
            Case 0 '刪除
                mydt2.Rows.RemoveAt(e.RowIndex)
                DataGridView2.DataSource = mydt2
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Besides ending edit mode on editable columns, resets the cell and selection colours that
    ''' CellEnter set to UnLockColor, so only the current editable cell stays highlighted.
    ''' </summary>
    Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellLeave
        If e.RowIndex = -1 Then : Exit Sub : End If

        If e.ColumnIndex < 4 Then
        Else
            DataGridView2.BeginEdit(False)
        End If
        DataGridView2.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = System.Drawing.Color.White

    End Sub

    Private Sub DataGridView2_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
    End Sub
    ''' <summary>
    ''' Highlights editable cells (index 4 and up) with UnLockColor and opens them for editing; for
    ''' columns 0 to 3 the selection colour goes back to white.
    ''' </summary>
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        If e.ColumnIndex >= 4 Then
            DataGridView2.DefaultCellStyle.SelectionBackColor = UnLockColor

            DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
            DataGridView2.BeginEdit(True)
        Else
            DataGridView2.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        End If
    End Sub

    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError
    End Sub

    ''' <summary>
    ''' Same immediate commit as DataGridView1, so combo picks reach mydt2 at once.
    ''' </summary>
    Private Sub DataGridView2_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.CurrentCellDirtyStateChanged
        DataGridView2.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If DataGridView2.RowCount > 0 Then
            If DataGridView2.CurrentCell.RowIndex < 0 Then : Exit Sub : End If
            DataGridView1.EndEdit()
        End If
    End Sub


    ''' <summary>
    ''' Appends a field row to the first grid for the current format, then selects its C02 cell so
    ''' the user can type the column letter. With no format names the handler stops first, because
    ''' the new row takes its A02 from ComboA01.
    ''' </summary>
    Private Sub BtnAddM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddM.Click

        If ComboA01.Items.Count = 0 Then
            MsgBox_fw("請先新增格式名稱資料", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        ShowGrid()

        ' Selecting by column name can throw, for example when the grid has no "C02" column; the
        ' empty catch keeps the added row either way.
        Try
            DataGridView1.ClearSelection()
            DataGridView1.Item("C02", DataGridView1.Rows.Count - 1).Selected = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds a new mydt1 row in select column order: the DL marker, the group key, the format A02
    ''' from ComboA01, A03 = intG1 + 1, the field code and name from ComboA02M, an empty Excel
    ''' column letter, and alignment "L". intG1 is raised after use, so rows added one after another
    ''' get consecutive numbers.
    ''' </summary>
    Private Sub ShowGrid()
        Dim s As New StringBuilder
        Dim myDt As New DataTable

        Dim dr As DataRow

        dr = mydt1.NewRow
        dr(0) = "DL"
        dr(1) = myA01
        dr(2) = ComboA01.SelectedValue
        dr(3) = intG1 + 1
        dr(4) = ComboA02M.SelectedValue
        dr(5) = ComboA02M.Text
        dr(6) = ""
        dr(7) = "L"
        intG1 += 1
        mydt1.Rows.Add(dr)
        DataGridView1.DataSource = mydt1
        DataGridView1.ReadOnly = False
        ' The whole grid was just made editable, so grid columns 4 and 5 are locked again after
        ' each added row.
        DataGridView1.Columns(4).ReadOnly() = True
        DataGridView1.Columns(5).ReadOnly() = True
    End Sub

    ''' <summary>
    ''' Same as ShowGrid for the detail grid, taking the field from ComboA02L and numbering with
    ''' intG2.
    ''' </summary>
    Private Sub ShowGrid1()
        Dim s As New StringBuilder
        Dim myDt As New DataTable

        Dim dr As DataRow

        dr = mydt2.NewRow
        dr(0) = "DL"
        dr(1) = myA01
        dr(2) = ComboA01.SelectedValue
        dr(3) = intG2 + 1
        dr(4) = ComboA02L.SelectedValue
        dr(5) = ComboA02L.Text
        dr(6) = ""
        dr(7) = "L"
        intG2 += 1
        mydt2.Rows.Add(dr)
        DataGridView2.DataSource = mydt2
        DataGridView2.ReadOnly = False
        DataGridView2.Columns(4).ReadOnly() = True
        DataGridView2.Columns(5).ReadOnly() = True
    End Sub

    ''' <summary>
    ''' Reloads both grids and the header settings for the newly chosen format.
    ''' </summary>
    Private Sub ComboA01_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboA01.SelectionChangeCommitted
        GetComboData()
    End Sub

    ''' <summary>
    ''' Reloads everything that depends on the chosen format. Two queries fill mydt1 and mydt2
    ''' through the shared AdoConn1 command and adapter. They join the mapping rows to TBA131M or
    ''' TBA131L for each field's display name and order by Excel column letter C02. The method then
    ''' styles the grids, relabels the save and export buttons with the format name, and reads the
    ''' TBA132 header for start row and type. With no format selected, SelectedValue &amp; "" turns
    ''' Nothing into an empty string before SqlInsert.
    ''' </summary>
    Public Sub GetComboData()
        Dim s As New StringBuilder
        Dim myDt As New DataTable
        Dim myErr As String = ""

        Dim intRow As Integer

        s.Clear()
        s.AppendLine("select 'DL' as DL,a.A01,a.A02,a.A03,a.C01,b.C01 as C01Name,a.C02,a.C04")
        s.AppendLine("from (TBA133 as a inner join TBA131M as b on a.A01=b.A01 and a.C01=b.A02)")
        s.AppendLine(String.Format("where a.A01={0}", SqlInsert(myA01)))
        s.AppendLine(String.Format("and a.A02={0}", SqlInsert(ComboA01.SelectedValue & "")))
        s.AppendLine("order by a.C02")
        ' Each table is cleared before Fill; otherwise the new rows would be added to those of the
        ' previous format.
        mydt1.Clear()
        AdoConn1.objCmd.CommandText = s.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt1)

        s.Clear()
        s.AppendLine("select 'DL' as DL,a.A01,a.A02,a.A03,a.C01,b.C01 as C01Name,a.C02,a.C04")
        s.AppendLine("from (TBA134 as a inner join TBA131L as b on a.A01=b.A01 and a.C01=b.A02)")
        s.AppendLine(String.Format("where a.A01={0}", SqlInsert(myA01)))
        s.AppendLine(String.Format("and a.A02={0}", SqlInsert(ComboA01.SelectedValue & "")))
        s.AppendLine("order by a.C02")
        mydt2.Clear()
        AdoConn1.objCmd.CommandText = s.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)

        DataGridView1.DataSource = mydt1
        DataGridView2.DataSource = mydt2

        ' The counters restart from the loaded row count, so ShowGrid numbers new rows from count
        ' + 1.
        intG1 = mydt1.Rows.Count
        intG2 = mydt2.Rows.Count
        DataGridView1.ReadOnly = False
        DataGridView2.ReadOnly = False
        DataGridView1.Columns(2).ReadOnly() = True
        DataGridView2.Columns(2).ReadOnly() = True

        With DataGridView1
            If .Tag = "" Then : Call fw_gridhand(DataGridView1) : End If

            .RowHeadersWidth = 25
            .Columns("DL").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("A01").Visible = False
            .Columns("A02").Visible = False
            .Columns("A03").Visible = False
            .Columns("C01").Visible = False
            .Columns("C01Name").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("C02").DefaultCellStyle.SelectionBackColor = UnLockColor
            .Columns("C02").DefaultCellStyle.BackColor = UnLockColor
            .Columns("C02").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("C04").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            ' Sorting is turned off on every column so grid row indexes stay equal to table
            ' positions. The CellClick delete and SaveData's top-to-bottom numbering both rely on
            ' this.
            For intRow = 0 To .ColumnCount - 1
                .Columns(intRow).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With

        With DataGridView2
            If .Tag = "" Then : Call fw_gridhand(DataGridView2) : End If

            .RowHeadersWidth = 25
            ' The second grid's columns are found by D-suffixed names (DLD, A01D, C02D and so on),
            ' not by the select's column names.
            .Columns("DLD").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("A01D").Visible = False
            .Columns("A02D").Visible = False
            .Columns("A03D").Visible = False
            .Columns("C01D").Visible = False
            .Columns("C01DName").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("C02D").DefaultCellStyle.SelectionBackColor = UnLockColor
            .Columns("C02D").DefaultCellStyle.BackColor = UnLockColor
            .Columns("C02D").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("C04D").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            For intRow = 0 To .ColumnCount - 1
                .Columns(intRow).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With

        DataGridView1.ReadOnly = False
        DataGridView1.Columns("C01Name").ReadOnly = True

        DataGridView2.ReadOnly = False
        DataGridView2.Columns("C01DName").ReadOnly = True


        Button2.Text = ComboA01.Text & strNewLine & fw("確認設定")
        btnOut.Text = ComboA01.Text & strNewLine & fw("匯出")

        s.Clear()
        s.AppendLine("select *")
        s.AppendLine("from TBA132")
        s.AppendLine(String.Format("where A01={0}", SqlInsert(myA01)))
        s.AppendLine(String.Format("and A02={0}", SqlInsert(ComboA01.SelectedValue & "")))
        myDt.Clear()
        myDt = AdoConn1.GetDataTable(AdoConn1, s.ToString, myErr)

        ' With no header row for this format, the start row falls back to 1 and the type to "A". A
        ' header row with an empty C05 also means type "A".
        If myDt.Rows.Count <= 0 Then
            TxtC04.Text = "1"
            ComboType.SelectedValue = "A"
        Else
            If Trim(myDt.Rows(0)("C05") & "") = "" Then
                ComboType.SelectedValue = "A"
            Else
                ComboType.SelectedValue = myDt.Rows(0)("C05") & ""
            End If
            TxtC04.Text = Trim(myDt.Rows(0)("C04") & "")
        End If

        ' Only one group box shows at a time. The type decides which grid the user sees and which
        ' one SaveData writes.
        If ComboType.SelectedValue = "A" Then
            GroupBox1.Visible = True
            GroupBox2.Visible = False
        Else
            GroupBox1.Visible = False
            GroupBox2.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' Detail counterpart of BtnAddM_Click: adds a row to DataGridView2 and selects its C02D cell.
    ''' </summary>
    Private Sub BtnAddD_Click(sender As Object, e As EventArgs) Handles BtnAddD.Click
        If ComboA01.Items.Count = 0 Then
            MsgBox_fw("請先新增格式名稱資料", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        ShowGrid1()
        Try
            DataGridView2.ClearSelection()
            DataGridView2.Item("C02D", DataGridView2.Rows.Count - 1).Selected = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks the start row, then saves with the buttons disabled so a second click cannot start an
    ''' overlapping save. TxtC04 must be numeric, and CINT_X of it must not be 0. The Finally block
    ''' restores every button and combo whether SaveData succeeds, fails or throws.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ComboA01.Items.Count = 0 Then
            MsgBox_fw("請先新增格式名稱資料", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        If IsNumeric(TxtC04.Text) = False Then
            MsgBox_fw("起始行數需為數字", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        If CINT_X(TxtC04.Text) = 0 Then
            MsgBox_fw("Excel開始列印橫列需大於0", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        sub_FormLoadMose(True)

        Me.btnOut.Enabled = False
        Me.Button2.Enabled = False

        Me.BtnAddM.Enabled = False
        Me.BtnAddD.Enabled = False

        ' The catch is empty because SaveData shows its own error message and returns False.
        Try
            If SaveData() = True Then
                MsgBox_fw("設定成功", MsgBoxStyle.OkOnly, "")
            End If
        Catch ex As Exception
        Finally
            Me.btnOut.Enabled = True
            Me.Button2.Enabled = True

            Me.BtnAddM.Enabled = True
            Me.BtnAddD.Enabled = True

            ComboA01.Enabled = True
            ComboA02M.Enabled = True
            ComboA02L.Enabled = True

            ComboType.Enabled = True

            sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the saved column mapping of the current format with the rows of the grid that
    ''' ComboType selects, and updates the header, all in one transaction on AdoConn1.Cn. It deletes
    ''' every existing row for the format in TBA133 (type "A") or TBA134 (other types), then inserts
    ''' one row per grid row. Last, it updates TBA132 C04 and C05. Any failure, including a bad
    ''' Excel column letter, rolls back everything, shows the message and returns False. The table
    ''' of the other type is never touched.
    ''' </summary>
    Public Function SaveData() As Boolean
        Dim s As New StringBuilder
        Dim strA02 As String
        Dim intNum As Integer = 1
        Dim strErrMsg As String = ""
        Dim strC02 As String
        Try

            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            If ComboType.SelectedValue = "A" Then
                s.Clear()
                s.AppendLine("Delete from TBA133")
                s.AppendLine(String.Format("where A01={0}", SqlInsert(myA01)))
                s.AppendLine(String.Format("and A02={0}", SqlInsert(ComboA01.SelectedValue)))
                AdoConn1.objCmd.CommandText = s.ToString
                AdoConn1.objCmd.ExecuteNonQuery()

                For Each dr As DataRow In mydt1.Rows
                    s.Clear()

                    ' Each column letter is trimmed and upper-cased before the check, so "ab " is
                    ' checked and stored as "AB". Err.Raise(1) after setting Err.Description
                    ' throws an exception with that text, which the outer catch shows after
                    ' rolling back.
                    strC02 = Trim(dr("C02") & "").ToUpper
                    If pri_chackCol(strC02, strErrMsg) = False Then
                        Err.Description = "欄位:" & Trim(dr("C01") & "") & vbCrLf2 & strErrMsg
                        Err.Raise(1)
                    End If

                    s.AppendLine("insert into TBA133 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07) values(")
                    s.AppendLine(String.Format("{0},", SqlInsert(dr("A01"))))
                    s.AppendLine(String.Format("{0},", SqlInsert(dr("A02"))))
                    ' A03 comes from intNum, not from the grid row's A03, so deleted rows leave no
                    ' gaps: rows numbered 1, 3, 4 after a deletion are stored as 1, 2, 3.
                    s.AppendLine(String.Format("{0},", SqlInsert(intNum, True)))
                    s.AppendLine(String.Format("{0},", SqlInsert(dr("C01"))))
                    s.AppendLine(String.Format("{0},", SqlInsert(Trim(dr("C02")).ToUpper)))
                    ' C03, C05, C06 and C07 are written as 0, empty, empty and 0 on every insert.
                    s.AppendLine("0,")
                    s.AppendLine(String.Format("{0},", SqlInsert(dr("C04"))))
                    s.AppendLine("'',")
                    s.AppendLine("'',")
                    s.AppendLine("0)")
                    AdoConn1.objCmd.CommandText = s.ToString
                    AdoConn1.objCmd.ExecuteNonQuery()

                    intNum += 1
                Next

            Else
                s.Clear()
                s.AppendLine("Delete from TBA134")
                s.AppendLine(String.Format("where A01={0}", SqlInsert(myA01)))
                s.AppendLine(String.Format("and A02={0}", SqlInsert(ComboA01.SelectedValue)))
                AdoConn1.objCmd.CommandText = s.ToString
                AdoConn1.objCmd.ExecuteNonQuery()

                For Each dr As DataRow In mydt2.Rows
                    s.Clear()

                    ' Detail rows get the same column-letter check, and a failure rolls back the
                    ' same way.
                    strC02 = Trim(dr("C02") & "").ToUpper
                    If pri_chackCol(strC02, strErrMsg) = False Then
                        Err.Description = "欄位:" & Trim(dr("C01") & "") & vbCrLf2 & strErrMsg
                        Err.Raise(1)
                    End If

                    s.AppendLine("insert into TBA134 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07) values(")
                    s.AppendLine(String.Format("{0},", SqlInsert(dr("A01"))))
                    s.AppendLine(String.Format("{0},", SqlInsert(dr("A02"))))
                    s.AppendLine(String.Format("{0},", SqlInsert(intNum, True)))
                    s.AppendLine(String.Format("{0},", SqlInsert(dr("C01"))))
                    s.AppendLine(String.Format("{0},", SqlInsert(Trim(dr("C02")).ToUpper)))
                    s.AppendLine("0,")
                    s.AppendLine(String.Format("{0},", SqlInsert(dr("C04"))))
                    s.AppendLine("'',")
                    s.AppendLine("'',")
                    s.AppendLine("0)")
                    AdoConn1.objCmd.CommandText = s.ToString
                    AdoConn1.objCmd.ExecuteNonQuery()

                    intNum += 1
                Next
            End If


            ' The header update runs after either branch and inside the same transaction, so the
            ' start row and type change only if the mapping rows were saved too.
            s.Clear()
            s.AppendLine("Update TBA132 set")
            s.AppendLine(String.Format("C04={0},", SqlInsert(TxtC04.Text, True)))
            s.AppendLine(String.Format("C05={0}", SqlInsert(ComboType.SelectedValue)))
            s.AppendLine(String.Format("where A01={0}", SqlInsert(myA01)))
            s.AppendLine(String.Format("and A02={0}", SqlInsert(ComboA01.SelectedValue)))
            AdoConn1.objCmd.CommandText = s.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            AdoConn1.objCmd.Transaction.Commit()
        Catch myerr As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(myerr.Message, MsgBoxStyle.OkOnly, "")
            SaveData = False
            Exit Function
        End Try

        SaveData = True
    End Function

    ''' <summary>
    ''' Accepts an Excel column letter of one or two characters whose first and last characters both
    ''' fall in "A" To "Z". So "A", "Z" and "AB" pass, while "", "A1", "ABC" and "1" fail. For a
    ''' single character, Left and Right return the same character. On failure it returns False and
    ''' copies the message into errMessage. Callers upper-case the input first, so lower-case
    ''' letters are not rejected.
    ''' </summary>
    Private Function pri_chackCol(ByVal byCol As String, ByRef errMessage As String) As Boolean
        Try
            If byCol.Length > 2 Or byCol.Length <= 0 Then
                Err.Description = "Excel欄位，請輸入" & vbCrLf2 & "A~ZZ"
                Err.Raise(1)
            Else
                Dim myx As String = Microsoft.VisualBasic.Left(byCol, 1)
                Dim myy As String = Microsoft.VisualBasic.Right(byCol, 1)
                Select Case myx
                    Case "A" To "Z"
                    Case Else
                        Err.Description = "Excel欄位，請輸入" & vbCrLf2 & "A~ZZ"
                        Err.Raise(1)
                End Select

                Select Case myy
                    Case "A" To "Z"
                    Case Else
                        Err.Description = "Excel欄位，請輸入" & vbCrLf2 & "A~ZZ"
                        Err.Raise(1)
                End Select
            End If
        Catch ex As Exception
            ' Err.Description here still holds the text set just before Err.Raise.
            errMessage = Err.Description
            pri_chackCol = False
            Exit Function
        End Try
        pri_chackCol = True
    End Function

    ''' <summary>
    ''' Disposes the form as soon as it closes, so an instance that has been shown cannot be shown
    ''' again.
    ''' </summary>
    Private Sub afrmTExcel_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Switches the visible grid with the type. The choice is written to TBA132.C05 only when
    ''' SaveData runs.
    ''' </summary>
    Private Sub ComboType_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboType.SelectionChangeCommitted
        If ComboType.SelectedValue = "A" Then
            GroupBox1.Visible = True
            GroupBox2.Visible = False
        Else
            GroupBox1.Visible = False
            GroupBox2.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Opens the format-name editor for the current group, then rebuilds ComboA01 from TBA132 so
    ''' added or removed names appear. DataSource is cleared before the reload, and the first name
    ''' is selected when any exist. GetComboData runs in both cases, so the grids and header follow
    ''' the new list.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked

        Dim f As New afrmTExcel1Input
        f.gHelp(myA01)
        f.Close()
        f.Dispose()

        ComboA01.DataSource = Nothing
        ComboLists(ComboA01, " select rtrim(A02) as cNo, C01 as cText from TBA132 where A01=" & SqlInsert(myA01) & " order by 1 ")
        If ComboA01.Items.Count > 0 Then
            ComboA01.SelectedIndex = 0
            GetComboData()
        Else
            GetComboData()
        End If

    End Sub

    ''' <summary>
    ''' Keeps both group boxes stacked at the same spot and stretched to the form height. With a
    ''' form height of 600 and GroupBox1.Top at 100, each box becomes 450 high. Each grid fills its
    ''' box minus its own top offset and 10.
    ''' </summary>
    Private Sub afrmTExcel1_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        GroupBox1.Height = Me.Height - GroupBox1.Top - 50
        GroupBox2.Height = Me.Height - GroupBox1.Top - 50
        GroupBox2.Top = GroupBox1.Top
        GroupBox2.Left = GroupBox1.Left

        DataGridView1.Height = GroupBox1.Height - DataGridView1.Top - 10
        DataGridView2.Height = GroupBox2.Height - DataGridView2.Top - 10
    End Sub
    ''' <summary>
    ''' Checks the input, saves, locates the template and runs the export that matches myA01. Every
    ''' check sits inside the Try, so an Exit Sub still passes through Finally, which re-enables the
    ''' controls and clears lblSend2. SaveData runs first so the export reads the mapping as shown
    ''' on screen; if the save fails, the export stops.
    ''' </summary>
    Private Sub btnOut_Click(sender As Object, e As EventArgs) Handles btnOut.Click
        sub_FormLoadMose(True)
        Dim strErrMsg As String = ""

        Me.btnOut.Enabled = False
        Me.Button2.Enabled = False

        Me.BtnAddM.Enabled = False
        Me.BtnAddD.Enabled = False

        sub_FormLoadMose(True)

        Show_Label(Me.lblSend2, "請稍後匯出中...", True)

        Try
            If ComboA01.Items.Count = 0 Then
                MsgBox_fw("請先新增格式名稱資料", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

            If IsNumeric(TxtC04.Text) = False Then
                MsgBox_fw("起始行數需為數字", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

            If CINT_X(TxtC04.Text) <= 0 Then
                MsgBox_fw("起始行數需大於0", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

            ' An export needs at least one mapped field in the grid that matches the chosen type.
            If ComboType.SelectedValue = "A" Then
                If DataGridView1.RowCount = 0 Then
                    MsgBox_fw("請先設定匯出欄位", MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If

            Else
                If DataGridView2.RowCount = 0 Then
                    MsgBox_fw("請先設定匯出欄位", MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If

            End If

            If SaveData() = False Then
                Exit Sub
            End If

            Dim whereIn單號 As String = mywhereIn單號
            Dim showMsg As String = ""
            Dim OutErrMsg As String = ""
            Dim isEmail As Boolean = False
            Dim myChkdt As New DataTable

            Dim mySql As String
            Dim errstr As String = ""

            Dim myExcelFile As String = ""

            ' TBA132.C02 of the format holds the template file name, looked up under
            ' Apppath\Image. A missing header row or a missing file stops the export with a
            ' message.
            mySql = "select A01,C02 from TBA132"
            mySql += String.Format(" where A01={0}", SqlInsert(myA01))
            mySql += String.Format(" and A02={0}", SqlInsert(ComboA01.SelectedValue & ""))
            myChkdt = AdoConn1.GetDataTable(AdoConn1, mySql, errstr)
            If errstr.Trim <> "" Then
                Err.Description = errstr
                Err.Raise(1)
            End If

            Dim filepath As String = ""
            If myChkdt.Rows.Count <= 0 Then
                Err.Description = "請先設定格式.。"
                Err.Raise(1)
            Else
                myExcelFile = Trim(myChkdt.Rows(0)("C02"))
                filepath = Apppath & "\Image\" & myExcelFile
                If My.Computer.FileSystem.FileExists(filepath) = False Then
                    Err.Description = "Excel 格式不存在."
                    Err.Raise(1)
                End If
            End If

            ' TBA037_OUT and prnItemOrderMoth export myOutdt, passed in through gHelpref_dt; the
            ' others pass mywhereIn單號. For TBB009_OUT, the last three characters of the template
            ' name choose the routine. "form.xls" ends in "xls" and goes to fun_ExcelInData_Npoi,
            ' while "form.xlsx" ends in "lsx" and goes to fun_ExcelInData.
            Select Case myA01
                Case "TBA037_OUT", "prnItemOrderMoth"
                    If fun_ExcelInData_dtOut(myA01, ComboA01.SelectedValue, myOutdt, True, showMsg, OutErrMsg, isEmail, Me.lblSend2, errstr) = False Then
                        Err.Description = errstr
                        Err.Raise(1)
                    End If
                Case "TBB009_OUT"
                    If Microsoft.VisualBasic.Right(myExcelFile, 3).ToLower = "xls".ToLower Then
                        If fun_ExcelInData_Npoi(myA01, ComboA01.SelectedValue, whereIn單號, True, showMsg, OutErrMsg, isEmail, errstr) = False Then
                            Err.Description = errstr
                            Err.Raise(1)
                        End If

                    Else
                        If fun_ExcelInData(myA01, ComboA01.SelectedValue, whereIn單號, True, showMsg, OutErrMsg, isEmail, errstr) = False Then
                            Err.Description = errstr
                            Err.Raise(1)
                        End If

                    End If
                Case Else
                    If fun_ExcelInData(myA01, ComboA01.SelectedValue, whereIn單號, True, showMsg, OutErrMsg, isEmail, errstr) = False Then
                        Err.Description = errstr
                        Err.Raise(1)
                    End If
            End Select

        Catch ex As Exception
            ' Errors raised above carry their text in Err.Description, which is what this message
            ' shows.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            sub_FormLoadMose(False)

            ComboA01.Enabled = True
            ComboA02M.Enabled = True
            ComboA02L.Enabled = True

            ComboType.Enabled = True

            Me.btnOut.Enabled = True
            Me.Button2.Enabled = True

            Me.BtnAddM.Enabled = True
            Me.BtnAddD.Enabled = True

            sub_FormLoadMose(False)
            Show_Label(Me.lblSend2, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the help topic for the current group. TBB009L_OUT has a topic here, and any key not
    ''' listed opens nothing.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Select Case myA01
            Case "TBA037_OUT"
                frmHelp.gHelp("N22")
            Case "TBB009L_OUT"
                frmHelp.gHelp("N21")
            Case "TBB009_OUT"
                frmHelp.gHelp("R-03")
            Case "prnItemOrderMoth"
                frmHelp.gHelp("R-04")
        End Select
    End Sub
    ''' <summary>
    ''' Closing raises FormClosed, which disposes the form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
