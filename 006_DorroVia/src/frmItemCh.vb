Public Class frmItemCh
    Dim lReturn As Boolean = False
    Private Sub frmItemCh_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal c1 As Object, Optional ByVal le1 As Boolean = False, Optional ByVal le2 As Boolean = False, Optional ByVal c2 As String = "", Optional ByVal c3 As String = "") As Boolean
        TxtC01.Text = c1 & ""
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
