<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetValue
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Labelname = New System.Windows.Forms.Label()
        Me.TxtValue = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Labelname.Location = New System.Drawing.Point(12, 12) : Me.Labelname.Size = New System.Drawing.Size(150, 24)
        Me.Labelname.Name = "Labelname"
        Me.Controls.Add(Me.Labelname)
        Me.TxtValue.Location = New System.Drawing.Point(168, 12) : Me.TxtValue.Size = New System.Drawing.Size(150, 24)
        Me.TxtValue.Name = "TxtValue"
        Me.Controls.Add(Me.TxtValue)
        Me.cmdOK.Location = New System.Drawing.Point(324, 12) : Me.cmdOK.Size = New System.Drawing.Size(150, 24)
        Me.cmdOK.Name = "cmdOK" : Me.cmdOK.Text = "確定"
        Me.Controls.Add(Me.cmdOK)
        Me.cmdClose.Location = New System.Drawing.Point(12, 42) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(480, 120)
        Me.Name = "frmSetValue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Labelname As System.Windows.Forms.Label
    Friend WithEvents TxtValue As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
