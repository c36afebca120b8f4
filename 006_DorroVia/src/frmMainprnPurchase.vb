Public Class frmMainprnPurchase

    Private Sub frmMainprnPurchase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("採購明細")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
