''' <summary>
''' Lets the user pick one row of TBA140, in A01 order, from a modal grid. gHelp loads the grid and
''' waits on ShowDialog. Double-clicking a data row sets lReturn and closes the form; header clicks
''' (row index -1) are ignored. gHelp then copies the chosen row into aRet and returns True. If the
''' query fails, a message is shown and the empty dialog still opens.
''' </summary>
Public Class frmACCodeSEL2
    Dim lReturn As Boolean = False
    Dim mydt As New DataTable
    Private Sub frmACCodeSEL2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByRef aRet() As String, ByVal cFlag As String) As Boolean
        Text = fw("會計科目")
        Try
            pub_QuestFill(mydt, DataGridView1, "select * from TBA140 order by A01")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
        ShowDialog()
        If lReturn Then pub_QuestRow(DataGridView1, aRet)
        Return lReturn
    End Function

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        lReturn = True
        Close()
    End Sub
End Class
