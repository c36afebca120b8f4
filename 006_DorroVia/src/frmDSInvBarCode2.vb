Public Class frmDSInvBarCode2
    Dim lReturn As Boolean = False
    Private Sub frmDSInvBarCode2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cWh As String, ByRef cCarrier As String, ByRef cKind As String, ByRef cNo As String) As Boolean
        TxtA01.Text = cCarrier
        ShowDialog()
        If lReturn Then cCarrier = TxtA01.Text.Trim
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
