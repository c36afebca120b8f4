Public Class frmCostFeedbackItem
    Dim lReturn As Boolean = False
    Private Sub frmCostFeedbackItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByRef dt As Object, ByVal cA01 As String, Optional ByVal iFlag As Short = 0) As Boolean
        DataGridView1.DataSource = dt
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
