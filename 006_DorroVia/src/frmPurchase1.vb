Public Class frmPurchase1

    Private Sub frmPurchase1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("請購單")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    Protected Overrides Sub ShowData(ByVal strA01 As String)
        Try
            Dim mydt As New DataTable
            With AdoConn1.objCmd
                .CommandText = "select * from TBB165 where (?='' or A01=?) order by A01"
                .Parameters.Clear()
                .Parameters.AddWithValue("p1", strA01)
                .Parameters.AddWithValue("p2", strA01)
            End With
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            DataGridView1.DataSource = mydt
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        Finally
            AdoConn1.objCmd.Parameters.Clear()
        End Try
    End Sub

End Class
