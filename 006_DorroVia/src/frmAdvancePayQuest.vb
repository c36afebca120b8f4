Public Class frmAdvancePayQuest
    Dim lReturn As Boolean = False
    Private Sub frmAdvancePayQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cForm As String, ByVal cTitle() As String, ByRef aKey() As String, ByRef aSend() As String, ByVal cStore As Object, ByVal cForm2 As String) As Boolean
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
