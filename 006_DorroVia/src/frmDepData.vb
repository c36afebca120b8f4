''' <summary>
''' Shows a copy of a caller's DataTable in a grid for editing and hands the edited copy back. gHelp
''' copies the table into mydt, shows the form modally, disposes it, then writes mydt back through
''' the ByRef argument and returns the lReturn flag. Clicking a cell in column 0 deletes that row
''' after confirmation, and Button1 passes mydt to another form before the grid is rebound.
''' </summary>
Public Class frmDepData

    Dim mydt As New DataTable
    Private lReturn As Boolean = False
    Private Property myRS As Object
    Public Function gHelp(ByRef Dt As DataTable) As Boolean
        Try
            lReturn = False
            mydt = Dt.Copy()
            Me.ShowDialog()
        Catch ex As Exception
        Finally
            Me.Dispose()
        End Try
        ' This runs after the Finally block, so the caller's table is replaced even when the
        ' dialog threw, because the Catch swallows the exception.
        Dt = mydt.Copy
        Return lReturn
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmWorkQuest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mydt As New DataTable
        Me.Icon = MBastIn.AppFromIcon()
        Fun_frmAuto.SetFontSize(Me)
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        ms_ttf(Me, "微軟正黑體")
        ShowGrid()
    End Sub
    Private Sub ShowGrid()
        DataGridView1.DataSource = mydt
        DataGridView1.Refresh()
        With DataGridView1
            Dim DW As Integer = Int((.Width - 55) / 7)
            .RowHeadersWidth = 25
            ' The table must have at least three columns, or Columns(2) throws here.
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            For xx = 0 To .ColumnCount - 1
                .Columns(xx).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Only column 2 is formatted as a right-aligned number, and it is the one column
                ' made editable below.
                If xx = 2 Then
                    .Columns(xx).DefaultCellStyle.Format = PubNumericGrid
                    .Columns(xx).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            Next

            .Columns(2).ReadOnly = False


        End With

    End Sub

    Private Sub DLClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If (e.ColumnIndex = 0) AndAlso DataGridView1.RowCount > 0 AndAlso DataGridView1.CurrentCell.RowIndex >= 0 Then
            If MsgBox_fw("確定要刪除?", MsgBoxStyle.YesNo, "") = vbNo Then Exit Sub
            ' The grid row index is used directly as the table row index. This holds because
            ' sorting is disabled on every column.
            mydt.Rows.RemoveAt(DataGridView1.CurrentCell.RowIndex)

        End If
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim frm = New frmPurchaseToDep
        frm.gHelp(mydt)
        frm.Close()
        frm.Dispose()
        ' Rebinding shows mydt as it stands after the other form has used it.
        ShowGrid()
    End Sub
End Class
