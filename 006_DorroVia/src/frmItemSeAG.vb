Public Class frmItemSeAG
    Dim lReturn As Boolean = False
    Private Sub frmItemSeAG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByRef aRet As Object, ByVal cFlag As String, ByVal cKind As String, ByVal cStore As Object, Optional ByRef cKey As String = "", Optional ByVal cWh As Object = "", Optional ByVal leAll As Boolean = False, Optional ByVal cWhere As String = "", Optional ByVal frmHd As Form = Nothing, Optional ByVal dt As DataTable = Nothing, Optional ByVal leHide As Boolean = False, Optional ByVal cC63 As Object = "") As Boolean
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
