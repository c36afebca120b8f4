<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmaddressSelect
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.TxtC31 = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.TxtC15.Location = New System.Drawing.Point(12, 12) : Me.TxtC15.Size = New System.Drawing.Size(150, 24)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC31.Location = New System.Drawing.Point(168, 12) : Me.TxtC31.Size = New System.Drawing.Size(150, 24)
        Me.TxtC31.Name = "TxtC31"
        Me.ButtonOK.Location = New System.Drawing.Point(324, 12) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.TxtC15)
        Me.Controls.Add(Me.TxtC31)
        Me.Controls.Add(Me.ButtonOK)
        Me.Name = "frmaddressSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "地址"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtC15 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC31 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
