Public Class frmBOMInput1
    Dim lReturn As Boolean = False
    Private Sub frmBOMInput1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal c1 As Object, Optional ByRef c2 As Object = Nothing, Optional ByVal c3 As Object = Nothing, Optional ByVal c4 As Object = Nothing) As Boolean
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
