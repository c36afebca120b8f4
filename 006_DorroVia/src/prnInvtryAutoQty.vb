Public Class prnInvtryAutoQty
    Dim lReturn As Boolean = False

    Private Sub prnInvtryAutoQty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("自動補貨量")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    Private Sub ShowData(ByVal strA01 As String)
        Dim mydt As New DataTable
        mydt.Columns.Add("A01")
        If strA01 <> "" Then mydt.Rows.Add(strA01)
        DataGridView1.DataSource = mydt
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        lReturn = True
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
