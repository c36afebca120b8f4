Public Class frmPhraseAll2

    Private Sub frmPhraseAll2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("片語選取")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

End Class
