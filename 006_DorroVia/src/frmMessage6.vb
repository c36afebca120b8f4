Public Class frmMessage6

    Private Sub frmMessage6_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("訊息")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
