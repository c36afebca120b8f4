Public Class frmBank
    Dim lReturn As Boolean = False
    Dim mydt As New DataTable
    Private Sub frmBank_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByRef aRet() As String) As Boolean
        Text = fw("銀行")
        Try
            ShowData("select * from TBA166 order by A01")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
        ShowDialog()
        If lReturn Then GetRow(aRet)
        Return lReturn
    End Function

    Private Sub ShowData(ByVal tSql As String)
        mydt = New DataTable
        AdoConn1.objCmd.CommandText = tSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)
        DataGridView1.DataSource = mydt
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        lReturn = True
        Close()
    End Sub

    ''' <summary>
    ''' aRet(1..n) gets column 0..n-1 of the picked row; index 0 stays unused.
    ''' </summary>
    Private Sub GetRow(ByRef aRet() As String)
        ReDim aRet(DataGridView1.ColumnCount)
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            aRet(i + 1) = DataGridView1.CurrentRow.Cells(i).Value & ""
        Next
    End Sub
End Class
