Public Class frmBarcodeSet
    Dim lReturn As Boolean = False
    Public my產品代碼 As String = ""
    Private Sub frmBarcodeSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub
End Class
