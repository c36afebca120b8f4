Public Class frmInvoceData
    Dim lReturn As Boolean = False
    Private Sub frmInvoceData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cA01 As String, ByVal cFlag As String, ByVal cTitle As String, ByVal le1 As Boolean, ByVal le2 As Boolean, ByVal cNote As String, ByVal cFile As String, ByVal c8 As String) As Boolean
        Text = cTitle : TxtC01.Text = cNote
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
