''' <summary>
''' Shows a system-announcement form that sets its title, icon and fonts on load, opens the address
''' in Label13 from a link, and closes from a button, disposing itself once closed.
''' </summary>
Public Class frmweb1
    Private Sub frmweb1_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub frmweb1_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The bracketed form name is prefixed to the title only when Fun_Days.titletype is true.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & "系統公告"

        Me.Icon = MBastIn.AppFromIcon()
        SetFontSize(Me)
        Fun_Days.ms_ttf(Me, "微軟正黑體")
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Blank or whitespace-only text skips the GetWeb call.
        If Label13.Text.Trim <> "" Then Fun_Days.GetWeb(Label13.Text, False)
    End Sub
    Private Sub ButTest1_Click(sender As System.Object, e As System.EventArgs) Handles ButTest1.Click
        Me.Close()
    End Sub
End Class
