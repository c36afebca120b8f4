Public Class frmCusomerQuest
    Dim lReturn As Boolean = False
    Private Sub frmCusomerQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cHname As Object, ByVal cnStr As Object, ByRef cFname As Object, ByRef rColLen As Object, ByRef aRet As Object, ByRef aSelFlag As Object, Optional ByVal a7 As Object = Nothing, Optional ByVal a8 As Object = Nothing, Optional ByVal a9 As Object = Nothing, Optional ByVal a10 As Object = Nothing, Optional ByVal a11 As Object = Nothing, Optional ByVal a12 As Object = Nothing) As Boolean
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
