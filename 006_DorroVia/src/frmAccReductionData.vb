Public Class frmAccReductionData
    Dim lReturn As Boolean = False
    Public MSG1 As String = ""
    Public show_msg1 As Boolean = False
    Private Sub frmAccReductionData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        Label1.Text = MSG1
    End Sub
End Class
