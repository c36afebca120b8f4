Public Class frmAdvanceRecQuest
    Dim lReturn As Boolean = False
    Private Sub frmAdvanceRecQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cTitle As String, ByRef aField() As String, ByRef aRet() As String, ByRef aSend() As String, ByVal cStore As Object, ByVal cFilter As String, ByRef cSearch As String) As Boolean
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
