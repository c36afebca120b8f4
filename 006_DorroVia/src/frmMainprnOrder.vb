Public Class frmMainprnOrder

    Private Sub frmMainprnOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("訂單明細")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
