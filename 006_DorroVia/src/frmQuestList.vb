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
        pub_QuestFill(mydt, DataGridView1, tSql)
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
        pub_QuestRow(DataGridView1, aRet)
    End Sub
End Class
