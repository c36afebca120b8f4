''' <summary>
''' Browse list of TBB159 rows, optionally limited to one A01. The query button opens
''' frmBankTranSactionQuest and reloads the grid with the A01 that dialog returns. gHelp reports
''' whether a row was double-clicked, but hands back no row.
''' </summary>
Public Class frmBankTranSaction
    Dim lReturn As Boolean = False
    Dim mydt As New DataTable
    Private Sub frmBankTranSaction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(Optional ByVal cA01 As String = "") As Boolean
        Text = fw("銀行往來")
        Try
            ' An empty cA01 lists every row; otherwise SqlInsert turns cA01 into the literal
            ' compared with A01.
            pub_QuestFill(mydt, DataGridView1, "select * from TBB159" & IIf(cA01 = "", "", " where A01=" & SqlInsert(cA01, False)))
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
        ShowDialog()
        Return lReturn
    End Function

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Header clicks (RowIndex -1) are ignored.
        If e.RowIndex < 0 Then Exit Sub
        lReturn = True
        Close()
    End Sub

    Private Sub ButtonQuest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuest.Click
        Dim aRet() As String = Nothing, aSelFlag() As String = Nothing
        ' The second element of aRet is taken as the A01. If the query dialog is cancelled, the
        ' grid keeps its rows.
        If frmBankTranSactionQuest.gHelp(Text, aRet, aSelFlag) Then pub_QuestFill(mydt, DataGridView1, "select * from TBB159 where A01=" & SqlInsert(aRet(1), False))
    End Sub
End Class
