''' <summary>What the order/document search dialogs share: the rows of fun_FormQuestSQL in DataGridView1, 查詢 (Button1) runs it again,
''' a double click picks a row (GetRow gives its columns).</summary>
Public Class frmQuestList
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Protected lReturn As Boolean = False
    Protected mydt As New DataTable

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ShowData(fun_FormQuestSQL(Me, False))
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Protected Overridable Sub ShowData(ByVal tSql As String)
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
    Protected Overridable Sub GetRow(ByRef aRet() As String)
        ReDim aRet(DataGridView1.ColumnCount)
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            aRet(i + 1) = DataGridView1.CurrentRow.Cells(i).Value & ""
        Next
    End Sub
End Class
