Public Class frmItemSelectAll
    Dim lReturn As Boolean = False
    Private Sub frmItemSelectAll_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByRef aRet() As String, ByVal cFlag As String, ByVal cKind As String, ByVal cStore As Object, ByRef cKey As String, ByVal cWh As Object, Optional ByVal leAll As Boolean = False, Optional ByVal cWhere As String = "", Optional ByVal frmHd As Form = Nothing, Optional ByVal dt As DataTable = Nothing, Optional ByVal leHide As Boolean = False, Optional ByVal cSql As Object = "", Optional ByVal leAllWh As Boolean = False) As Boolean
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
