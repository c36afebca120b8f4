Public Class frmItemNewAdd
    Dim lReturn As Boolean = False
    Public aRets() As String
    Private Sub frmItemNewAdd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cTitle As String, ByVal cFname() As String, ByVal rColLen() As Double, ByVal aWhere() As String, ByVal aFind() As String) As Boolean
        DataGridView1.DataSource = Nothing
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
