Public Class prnSendAddress1

    Private Sub prnSendAddress1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("寄件地址列印")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
