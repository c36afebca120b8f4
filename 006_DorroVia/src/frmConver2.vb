Public Class frmConver2
    Private Sub frmConver2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        ButtonS1.Appearance = Appearance.Button : ButtonS2.Appearance = Appearance.Button : ButtonS3.Appearance = Appearance.Button
    End Sub

    Private Sub ButtonS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS1.CheckedChanged, ButtonS2.CheckedChanged, ButtonS3.CheckedChanged
        If CType(sender, RadioButton).Checked Then DIMSUB(Me, CType(sender, RadioButton))
    End Sub
End Class
