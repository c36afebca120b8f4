''' <summary>
''' A confirmation dialog: gHelp shows the given table in the grid and waits; only ButtonOK sets
''' lReturn before closing, so cSure is "Y" and the result True only then, otherwise "N" and False.
''' </summary>
Public Class frmItemList5
    Dim lReturn As Boolean = False
    Private Sub frmItemList5_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal dt As DataTable, ByRef cSure As String) As Boolean
        DataGridView1.DataSource = dt
        ShowDialog()
        cSure = IIf(lReturn, "Y", "N")
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
