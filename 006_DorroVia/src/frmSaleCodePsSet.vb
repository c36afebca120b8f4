''' <summary>
''' Sets the window's title (備註設定), icon and font size when it loads.
''' </summary>
Public Class frmSaleCodePsSet

    Private Sub frmSaleCodePsSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("備註設定")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
