''' <summary>
''' An account menu: on load it titles the form and, when someone is logged in, applies funFrom權限表
''' to it; each button opens its screen modally, owned by this form, and disposes of it when it
''' closes.
''' </summary>
Public Class frmUser

    Private Sub frmUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("帳號設定")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        If (PubLoginID.Trim <> "") Then funFrom權限表(Me)
    End Sub

    ''' <summary>
    ''' The account screens: the login's warehouses, the multi-store options and the user's own data.
    ''' </summary>
    Private Sub cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserWH.Click, cmdUserStoreOption2.Click, cmdPersonalInformation.Click
        ' Dispatch goes by the sender's control name, so a renamed cmdUserWH would fall into Case
        ' Else.
        Select Case CType(sender, Control).Name
            Case "cmdUserWH"
                Dim f As New frmUserWH
                f.Owner = Me
                ' frmUserWH is opened through its gHelp with the login ID rather than through
                ' ShowDialog.
                f.gHelp(PubLoginID, "")
                f.Dispose()
            Case Else
                Dim wsP As Form
                If CType(sender, Control).Name = "cmdUserStoreOption2" Then wsP = New frmUserStoreOption2 Else wsP = New frmPersonalInformation
                wsP.Owner = Me
                wsP.ShowDialog()
                wsP.Dispose()
        End Select
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
