Public Class prnSendAddress
    Public auto_index As String = ""

    Private Sub prnSendAddress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("寄件地址列印")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
