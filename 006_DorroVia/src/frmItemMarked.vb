Public Class frmItemMarked
    Dim lReturn As Boolean = False
    Private Sub frmItemMarked_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cC01 As String, ByVal cA01 As String) As Boolean
        TxtC01.Text = cC01 : TxtA01.Text = cA01
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
