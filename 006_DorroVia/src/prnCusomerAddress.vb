Public Class prnCusomerAddress
    Public SQLstring_main As String = ""

    Private Sub prnCusomerAddress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("顧客地址列印")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
