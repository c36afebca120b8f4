Public Class frmDataBackUp
    Dim lReturn As Boolean = False
    Public MSG1 As String = ""
    Private Sub frmDataBackUp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        Label1.Text = MSG1
    End Sub
End Class
