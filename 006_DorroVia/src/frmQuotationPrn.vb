Public Class frmQuotationPrn

    Private Sub frmQuotationPrn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("報價單列印")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
