Public Class frmCostFeedbackQuest5
    Dim lReturn As Boolean = False
    Private Sub frmCostFeedbackQuest5_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cHname As String, ByRef cKind As Object, ByRef aRet() As String, ByRef aSelFlag() As String, ByVal cFlag As String, ByRef cWhere As String) As Boolean
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
