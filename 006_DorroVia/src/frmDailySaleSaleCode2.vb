Public Class frmDailySaleSaleCode2
    Dim lReturn As Boolean = False
    Public reflash1 As Boolean = False
    Private Sub frmDailySaleSaleCode2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByRef aRet() As String, ByRef aRetX() As String, ByVal cMcode As String, Optional ByVal c1 As String = "", Optional ByVal c2 As String = "", Optional ByVal le1 As Boolean = False, Optional ByVal le2 As Boolean = False, Optional ByVal c3 As String = "", Optional ByVal c4 As String = "", Optional ByVal cForm As String = "") As Boolean
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
