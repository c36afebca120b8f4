<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMsgBox
    Inherits System.Windows.Forms.Form
    Friend WithEvents lblMsg As Label
    Friend WithEvents btn1 As Button
    Friend WithEvents btn2 As Button
    Private Sub InitializeComponent()
        lblMsg = New Label With {.Location = New Point(12, 12), .Size = New Size(396, 110), .Font = New Font("Microsoft JhengHei", 12.0!)}
        btn1 = New Button With {.Location = New Point(228, 130), .Size = New Size(88, 32), .DialogResult = DialogResult.OK}
        btn2 = New Button With {.Location = New Point(320, 130), .Size = New Size(88, 32), .DialogResult = DialogResult.Cancel}
        ClientSize = New Size(420, 174)
        Controls.AddRange({lblMsg, btn1, btn2})
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False : MinimizeBox = False : TopMost = True
        AcceptButton = btn1 : CancelButton = btn2
        Name = "frmMsgBox"
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
