''' <summary>
''' Shows a modal login window: gHelp opens it and returns lReturn, which ButtonOK_Click sets by
''' counting TBA002 rows whose A01 and C02 match the trimmed user name and password.
''' </summary>
Public Class frmLogin
    ''' <summary>
    ''' Stays False unless OK finds a match, so Cancel or closing the window makes gHelp return
    ''' False.
    ''' </summary>
    Dim lReturn As Boolean = False
    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        PasswordTextBox.UseSystemPasswordChar = True
    End Sub

    ''' <summary>
    ''' True once a user of TBA002 has logged in; PubLoginID then holds the user.
    ''' </summary>
    Public Function gHelp() As Boolean
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Try
            AdoConn1.objCmd.CommandText = "select count(*) from TBA002 where A01=? and C02=?"
            ' AdoConn1.objCmd is a shared command, so it may still hold parameters from earlier
            ' queries.
            AdoConn1.objCmd.Parameters.Clear()
            ' The "?" placeholders are positional: the name must be added before the password.
            AdoConn1.objCmd.Parameters.AddWithValue("?", UsernameTextBox.Text.Trim)
            AdoConn1.objCmd.Parameters.AddWithValue("?", PasswordTextBox.Text.Trim)
            lReturn = CInt(AdoConn1.objCmd.ExecuteScalar()) > 0
            AdoConn1.objCmd.Parameters.Clear()
            If lReturn Then
                ' Set before Close so the user is in place when ShowDialog returns in gHelp.
                PubLoginID = UsernameTextBox.Text.Trim
                Close()
            Else
                MsgBox_fw(fw("帳號或密碼錯誤。"), MsgBoxStyle.OkOnly, "")
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Close()
    End Sub
End Class
