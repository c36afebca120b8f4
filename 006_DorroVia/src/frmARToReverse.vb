Public Class frmARToReverse
    Dim lReturn As Boolean = False
    Private Sub frmARToReverse_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cA01 As String, ByVal c2 As String, ByVal c3 As String) As Boolean
        TxtA01.Text = cA01
        ShowDialog()
        Return lReturn
    End Function

    Public Function gHelp_Show(ByVal cC02 As String, ByVal c2 As String) As Boolean
        TxtA01.Text = cC02
        ShowDialog()
        Return lReturn
    End Function

    Public Function gHelp_inA01(ByVal cA01 As String, ByVal le1 As Boolean, ByVal le2 As Boolean, ByVal le3 As Boolean, ByVal le4 As Boolean) As Boolean
        TxtA01.Text = cA01
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
