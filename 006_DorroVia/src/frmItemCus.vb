Public Class frmItemCus
    Dim lReturn As Boolean = False
    Private Sub frmItemCus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' Called by frmItemCus2 once the two items are picked.
    ''' </summary>
    Public Sub bin_data(ByVal iFlag As Integer, ByRef msg As String)
        lReturn = True
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
