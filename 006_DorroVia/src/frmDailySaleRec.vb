Public Class frmDailySaleRec
    Dim lReturn As Boolean = False
    Private Sub frmDailySaleRec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal dt As DataTable, ByVal cFlag As Object, Optional ByVal cC37 As String = "", Optional ByVal lePos As Boolean = False, Optional ByVal cForm As String = "", Optional ByVal leCheck As Boolean = False) As Boolean
        DataGridView1.DataSource = dt
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
