' Stand-in for the change of the company account's password, which lives on the vendor's server:
' it checks the input and the server connection, and changes nothing where that server is absent.
Public Class frmPassword
    ''' <summary>
    ''' False hides the close button, so the user has to change the password first.
    ''' </summary>
    Public show_close As Boolean = True

    Private Sub frmPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("變更密碼")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        ControlBox = show_close
        cmdClose.Visible = show_close
        TxtOld.PasswordChar = "*"c : TxtNew.PasswordChar = "*"c : TxtNew2.PasswordChar = "*"c
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If TxtNew.Text.Trim = "" OrElse TxtNew.Text <> TxtNew2.Text Then
            MsgBox_fw(fw("新密碼與確認新密碼不同"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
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
