''' <summary>
''' Sets the form's caption, icon and font size on load; titletype prefixes the caption with the
''' form's name.
''' </summary>
Public Class frmMsgInCard

    Private Sub frmMsgInCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("卡片簡訊")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
