Public Class frmItemRecPur
    Dim lReturn As Boolean = False
    Private Sub frmItemRecPur_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp1(ByRef dt As DataTable, ByVal cC02 As String, ByVal cName As String, ByVal cWh As String, ByRef s1 As String, ByRef s2 As String, ByRef cNo As String, ByRef cDay As String) As Boolean
        If dt Is Nothing Then dt = New DataTable
        DataGridView1.DataSource = dt
        s1 = cC02 : s2 = cName
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
