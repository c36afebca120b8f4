Public Class prnPurDiff
    Public hw1 As String = ""
    Public prtxtPhoto1 As String = ""
    Public prtxtPhoto2 As String = ""
    Public prtxtPhoto3 As String = ""

    Private Sub prnPurDiff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("採購差異表")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
