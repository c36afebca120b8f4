Public Class frmCardAdd2
    Dim lReturn As Boolean = False
    Private Sub frmCardAdd2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function g_Help(ByVal cCardNo As String) As Boolean
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
