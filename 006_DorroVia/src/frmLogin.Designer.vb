<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UsernameTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.UsernameTextBox.Location = New System.Drawing.Point(12, 12) : Me.UsernameTextBox.Size = New System.Drawing.Size(150, 24)
        Me.UsernameTextBox.Name = "UsernameTextBox"
        Me.PasswordTextBox.Location = New System.Drawing.Point(168, 12) : Me.PasswordTextBox.Size = New System.Drawing.Size(150, 24)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.ButtonOK.Location = New System.Drawing.Point(12, 42) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "登入"
        Me.ButtonCancel.Location = New System.Drawing.Point(128, 42) : Me.ButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.ButtonCancel.Name = "ButtonCancel" : Me.ButtonCancel.Text = "取消"
        Me.ClientSize = New System.Drawing.Size(360, 100)
        Me.Controls.Add(Me.UsernameTextBox)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "登入"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
