<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainAsUp
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtUser = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPwd = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 12) : Me.Label1.Size = New System.Drawing.Size(150, 24)
        Me.Label1.Name = "Label1" : Me.Label1.Text = "企業帳號"
        Me.Controls.Add(Me.Label1)
        Me.TxtUser.Location = New System.Drawing.Point(168, 12) : Me.TxtUser.Size = New System.Drawing.Size(150, 24)
        Me.TxtUser.Name = "TxtUser"
        Me.Controls.Add(Me.TxtUser)
        Me.Label2.Location = New System.Drawing.Point(324, 12) : Me.Label2.Size = New System.Drawing.Size(150, 24)
        Me.Label2.Name = "Label2" : Me.Label2.Text = "密碼"
        Me.Controls.Add(Me.Label2)
        Me.TxtPwd.Location = New System.Drawing.Point(12, 42) : Me.TxtPwd.Size = New System.Drawing.Size(150, 24)
        Me.TxtPwd.Name = "TxtPwd"
        Me.Controls.Add(Me.TxtPwd)
        Me.cmdOK.Location = New System.Drawing.Point(168, 42) : Me.cmdOK.Size = New System.Drawing.Size(150, 24)
        Me.cmdOK.Name = "cmdOK" : Me.cmdOK.Text = "登入"
        Me.Controls.Add(Me.cmdOK)
        Me.cmdClose.Location = New System.Drawing.Point(324, 42) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(480, 160)
        Me.Name = "frmMainAsUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "試用版用戶登入"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtUser As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPwd As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
