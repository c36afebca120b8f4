Public Class frmMsgIn
    Public SQLstring_main As String = ""
    Public C01 As String = ""
    Public A01 As String = ""

    Private Sub frmMsgIn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("簡訊發送")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
