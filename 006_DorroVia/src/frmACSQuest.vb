' Shows a modal picker of accounting subjects (TBA140, with category names joined from TBA139),
' lets the user filter it and hands the chosen row back to the caller. gHelp fills the table, sets
' up the grid and blocks on ShowDialog. While the dialog is open, Button1_Click and the two combo
' handlers re-query into the same mydt, which myRS binds to the grid. A double-click marks the
' current row and closes the form, and gHelp then copies that row into the caller's array. The
' form disposes itself afterwards, so each instance serves one gHelp call.
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo
Public Class frmACSQuest


    ''' <summary>
    ''' lReturn becomes True only through a cell double-click, so closing by Button2 or the window
    ''' box yields False.
    ''' </summary>
    Dim lReturn As Boolean = False, aReturn() As String, cRDayL, cRDayR As String
    Dim mydt As New DataTable
    ''' <summary>
    ''' Holds the SQL text that last filled the grid, so the caller gets the query matching what was
    ''' on screen at selection.
    ''' </summary>
    Dim mysRTSQL As String

    Public Function gHelp(ByVal cHname As String, ByVal rStr As String, ByRef aRet() As String, ByRef sRTSQL As String) As Boolean
        '2014/12/04 依科目類別帶出下拉科目選項
        Dim tRDayL As Date, tRDayR As Date
        Me.Text = cHname
        Call Cdays()

        Call Cdays()
        Try
            '20141010 增加會科範圍選項
            Dim mysSql As String

            mydt.Clear()

            Dim i As Integer
            mysSql = "  select a.A01,a.C01,'['+rtrim(b.A01)+']' + b.C01 as C02N,a.C02"
            mysSql = mysSql & " from TBA140 a left join TBA139 b on a.C02=b.A01"
            mysSql = mysSql & " where 1=1"
            mysSql = mysSql & " order by a.A01"
            mysRTSQL = mysSql

            AdoConn1.objCmd.CommandText = mysSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ' Setting the key requires unique A01 values in the loaded rows; a duplicate throws
            ' and ends in the Catch below.
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}

            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            Me.DataGridView1.Width = Me.Width - 25
            Me.DataGridView1.Height = Me.Height - Me.DataGridView1.Top - 35
            Me.DataGridView1.DataSource = myRS.DataSource
            Me.DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
            With Me.DataGridView1
                Dim deep As Short = CShort(RoundS(Me.DataGridView1.Width / 5))

                .Columns(0).HeaderText = fun_TWtoCN("科目代碼")
                .Columns(1).HeaderText = fun_TWtoCN("科目名稱")
                .Columns(2).HeaderText = fun_TWtoCN("分類名稱")
                .Columns(3).HeaderText = fun_TWtoCN("分類代碼")
                .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                ' The category code stays in the data and is still returned through aRet even
                ' though it is hidden here.
                .Columns(3).Visible = False

                For i = 0 To .ColumnCount - 1
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End With

            ' Blocks until the form closes; lReturn and myRS.Current reflect the user's last
            ' action at that point.
            Me.ShowDialog()
            If (lReturn) Then
                ' Slot 0 of aRet is left untouched and columns fill from slot 1: with UBound 4,
                ' slots 1 to 4 get A01, C01, C02N and C02.
                For i = 0 To UBound(aRet) - 1
                    aRet(i + 1) = myRS.Current(i) & ""
                Next
                sRTSQL = mysRTSQL
            End If
        Catch ex As Exception : ShowMsg(Me, ex, Err, "", False)
        Finally
            mydt.Dispose()
            ' The form is disposed whether or not an error occurred, so the instance cannot be
            ' shown again.
            Me.Dispose()
        End Try

        Return lReturn
    End Function

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' On an empty grid a double-click does nothing; a double-click on the header row (RowIndex
        ' -1) closes without a result.
        If (Me.DataGridView1.RowCount > 0) Then
            If e.RowIndex >= 0 Then
                myRS.Position = e.RowIndex
                lReturn = True
            End If
            Me.Close()
        End If
    End Sub

    Private Sub frmSummonsQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cSql As String = ""

        Me.Icon = MBastIn.AppFromIcon()
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & fw("會科查詢")
        SetFontSize(Me)

        If PubleTest = True Then
            Me.WindowState = FormWindowState.Maximized
        End If
        ComboC02.BackColor = UnLockColor
        ComboType.BackColor = UnLockColor
        TxtA01.BackColor = UnLockColor
        txtKW.BackColor = UnLockColor
        cSql = " Select A01 as cNo,rtrim(A01)+ '.' +C01 as cText from TBA139 order by 1"
        ComboLists(ComboC02, cSql, "4", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        '科目類別
        Dim ary(), ary2() As String
        ' ary2 holds the values tested in Button1_Click and ary the matching display texts.
        ReDim ary(2)
        ReDim ary2(2)
        ary2(0) = "" : ary(0) = pub_不區分
        ary2(1) = "4" : ary(1) = "統制會計科目"
        ary2(2) = "20" : ary(2) = "明細會計科目"
        ComboListsNotDB(ComboType, ary2, ary)
        ' Starting on the empty value means the first search applies no code-length filter.
        ComboType.SelectedValue = ""
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtA01", ImeMode.Disable)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim mysSql As String
        Dim mysSqlw As String
        mysSql = " select a.A01,a.C01,'['+rtrim(b.A01)+']' + b.C01 as C02N,a.C02"
        mysSqlw = " from TBA140 a left join TBA139 b on a.C02=b.A01"
        mysSqlw = mysSqlw & " where 1=1 "
        ' The value "4" keeps codes exactly four characters long, and any other non-empty value
        ' keeps longer ones: "1101" passes under "4", while "110101" passes only under "20".
        If (Trim(ComboType.SelectedValue) <> "") Then
            If (Trim(ComboType.SelectedValue) = "4") Then
                mysSqlw = mysSqlw & " and len(rtrim(a.A01))=4"
            Else
                mysSqlw = mysSqlw & " and len(rtrim(a.A01))>4"
            End If
        End If

        ' Single quotes are doubled so the selected category cannot break out of the string
        ' literal.
        If ComboC02.SelectedValue <> "" Then mysSqlw = mysSqlw & " and a.C02 ='" & Replace(CStr(ComboC02.SelectedValue), "'", "''") & "'"
        If (TxtA01.Text.Trim <> "") Then mysSqlw = mysSqlw & Ft_Like("and", "a.A01", Me.TxtA01.Text)
        ' The keyword condition is wrapped in parentheses so whatever Ft_Like produces is combined
        ' as one group.
        If (txtKW.Text.Trim <> "") Then mysSqlw = mysSqlw & Ft_Like("And(", "a.C01", Me.txtKW.Text) & ")"
        mysSqlw = mysSqlw & " order by a.A01"

        AdoConn1.objCmd.CommandText = mysSql & mysSqlw

        ' ExecuteScalar runs the query once to see whether any row matches; if none does, the
        ' message appears and the grid keeps its previous rows.
        If CStr(AdoConn1.objCmd.ExecuteScalar) Is Nothing Then
            MsgBox(LanguageText(1297, ""), , LanguageText(1298, "")) '"請查詢條件"
        Else
            mysRTSQL = mysSql & mysSqlw
            mydt.Clear()
            AdoConn1.objCmd.CommandText = mysSql & mysSqlw
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmACSQuest_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub ComboC02_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles ComboC02.SelectionChangeCommitted
        ' Committing a new category reruns the search at once, with the current text boxes applied
        ' as well.
        Me.Button1_Click(Me.Button1, System.EventArgs.Empty)
    End Sub

    Private Sub ComboType_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles ComboType.SelectionChangeCommitted
        Me.Button1_Click(Me.Button1, System.EventArgs.Empty)
    End Sub
End Class
