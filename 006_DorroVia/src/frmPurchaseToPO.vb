Public Class frmPurchaseToPO
    Public pubA01 As String = ""

    Private Sub frmPurchaseToPO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("轉採購單")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
