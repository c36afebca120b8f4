' Stand-in for the trial user's log-in to the vendor's sign-in service: it checks the server
' connection and logs no one in where that server is absent.
Public Class frmMainAsUp

    Private Sub frmMainAsUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("試用版用戶登入")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        TxtUser.Text = PubMSCompUser
        TxtPwd.PasswordChar = "*"c
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim Msdb2 As ClassMSDB = Nothing
        Dim error_str As String = ""
        If OpenDB(Msdb2, error_str) = False Then
            MsgBox_fw(error_str, MsgBoxStyle.OkOnly, "")
        Else
            Msdb2.Close()
            MsgBox_fw(fw("【系統無法與EzTooL伺服器連線】"), MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
