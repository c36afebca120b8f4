Public Class frmPDFIntall
    ''' <summary>
    ''' True when opened to remind the user; the hint is then shown once more on load.
    ''' </summary>
    Public show_msg1 As Boolean = False
    Dim strURL As String = "http://downloads.example/files/"

    Private Sub frmPDFIntall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("安裝PDF閱讀程式")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Label1.AutoSize = True
        If show_msg1 Then MsgBox_fw(Label1.Text, MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        GetWeb(strURL)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
