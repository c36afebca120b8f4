Public Class frmCardOutOptionQuest
    Dim lReturn As Boolean = False
    Private Sub frmCardOutOptionQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>The cards on sale (rStr, the caller's SQL) under the titles cFname(1..); on 確定 aRet(1..) get the picked card's columns, 1 its code.</summary>
    Public Function gHelp(ByVal cHname As String, ByVal rStr As String, ByVal cFname() As String, ByVal rColLen() As Double, ByRef aRet() As String, ByRef aSelFlag() As String, ByVal cFlag As String, ByVal le1 As Boolean, ByVal cC04 As String) As Boolean
        lReturn = False
        Text = cHname & ""
        frmPickList.ShowQuery(Me, DataGridView1, rStr, cFname)
        ShowDialog()
        Return lReturn AndAlso frmPickList.PickToArray(DataGridView1, aRet)
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
