Public Class frmDailySalePOSAreaC
    Dim lReturn As Boolean = False
    Private Sub frmDailySalePOSAreaC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub
End Class
