Public Class frmCostFeedbackItem4
    Dim lReturn As Boolean = False
    Private Sub frmCostFeedbackItem4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal dt As DataTable, ByVal cA01 As String, ByVal iFlag As Short, ByVal cC01 As String, ByVal cFlag As String) As Boolean
        DataGridView1.DataSource = dt
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
