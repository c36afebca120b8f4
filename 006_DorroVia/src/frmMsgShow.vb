Public Class frmMsgShow

    ''' <summary>
    ''' The caller fills TxtA01 with the system ID and LabelErrmsg with the message; the ID stays
    ''' selectable so the user can copy it.
    ''' </summary>
    Private Sub frmMsgShow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("EzTooL訊息")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        TxtA01.ReadOnly = True
        LabelErrmsg.AutoSize = True
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
