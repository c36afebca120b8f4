Public Class frmStand

    Private Sub frmStand_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("選擇架位")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
