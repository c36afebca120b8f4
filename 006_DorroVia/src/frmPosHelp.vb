Public Class frmPosHelp

    Private Sub frmPosHelp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("查詢")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>
    ''' The POS lookups of ShowHelp.GetHelp: shows the rows of a2 (the SQL it built) under the titles a3(1..), titled a1; on 確定
    ''' a5(1..) get the picked row's columns, which GetHelp joins into its answer.
    ''' </summary>
    Public Overloads Function gHelp(ByVal a1 As String, ByVal a2 As String, ByVal a3() As String, ByVal a4() As String, ByRef a5() As String, Optional ByVal a6 As Object = Nothing,
                                    Optional ByVal a7 As Object = Nothing, Optional ByVal a8 As Object = Nothing, Optional ByVal a9 As Object = Nothing, Optional ByVal a10 As Object = Nothing) As Boolean
        Dim dt As DataTable = frmPickList.ShowQuery(Me, DataGridView1, a2, a3)
        If Not MyBase.gHelp(dt) Then Return False
        Return frmPickList.PickToArray(DataGridView1, a5)
    End Function
End Class
