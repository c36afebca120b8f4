Public Class frmCostFeedback3
    Dim lReturn As Boolean = False
    Private Sub frmCostFeedback3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cFlag As String, ByVal cTitle As String, ByVal le1 As Boolean, ByVal le2 As Boolean, ByVal i1 As Integer) As Boolean
        Text = cTitle
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
