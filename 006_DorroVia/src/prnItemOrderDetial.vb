Public Class prnItemOrderDetial
    Public hw1 As String = ""
    Public prtxtPhoto1 As String = ""
    Public prtxtPhoto2 As String = ""
    Public prtxtPhoto3 As String = ""

    Private Sub prnItemOrderDetial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("商品訂單明細")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
