Public Class frmItemSupplier
    Dim lReturn As Boolean = False
    Private Sub frmItemSupplier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByRef iStart As Long, ByRef cText As String) As Boolean
        TxtC01.Text = cText
        ShowDialog()
        If lReturn Then cText = TxtC01.Text.Trim
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
