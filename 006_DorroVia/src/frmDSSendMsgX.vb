Public Class frmDSSendMsgX
    Dim lReturn As Boolean = False
    Private Sub frmDSSendMsgX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal aTel As Object, ByVal cTitle As String, ByVal dt As DataTable, ByVal leShow As Boolean, ByVal leAuto As Boolean, ByVal iOther As Integer) As Boolean
        DataGridView1.DataSource = dt
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
