' Stand-in for the vendor's shop of paid modules: it lists the modules the given server offers
' and sells nothing.
Public Class frmSQLModeSHOP
    Dim mydt As New DataTable

    Public Function gHelp(ByRef DB As ClassMSDB) As Boolean
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("付費功能")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Try
            DB.objCmd.CommandText = "select 模組代碼,模組名稱,試用日數,月租定價,買斷費用 from cardhome.dbo.EZ系統模組 order by 模組代碼"
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(mydt)
            DataGridView1.DataSource = mydt
            Me.ShowDialog()
            Return True
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
            Return False
        End Try
    End Function

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
